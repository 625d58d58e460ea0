''' <summary>
''' Runs a recording search over a base folder that holds one subfolder per day, named yyyy_MM_dd.
''' In its single-day mode, execPesquisar scans one day's folder. In interval mode, it asks
''' obtemListaDeDiretorios for the day folders from the start date on, feeds each one to
''' clsDiretorio.ProcessaArquivos and merges the results with somaLista. The file-name criterion and
''' the optional channel range are passed unchanged to every folder, and the shared cancelar flag
''' stops the folder loop early.
''' </summary>
Public Class clsGeraListaGravacoes

    Private Function obtemListaDeDiretorios(ByVal CaminhoDeLigacoes As String, ByVal dataInicio As String, ByVal dataFim As String) As List(Of String)


        Dim dtI As DateTime = DateTime.Parse(dataInicio)
        Dim dtF As DateTime = DateTime.Parse(dataFim)

        Dim ListaDeDiretorios As New List(Of String)
        Dim dirInfo As New System.IO.DirectoryInfo(CaminhoDeLigacoes)
        Dim arrDirectories() As System.IO.DirectoryInfo = dirInfo.GetDirectories
        Dim ldirDt As Integer
        Dim lDTI As Integer
        For Each dir As System.IO.DirectoryInfo In arrDirectories
            If dir.Name.Length = 10 Then ' Pula os diretorios de vidoes
                ldirDt = 0

                lDTI = CInt(dtI.ToString("yyyyMMdd"))


                ' Removing the underscores turns yyyy_MM_dd into the integer yyyyMMdd, so plain
                ' integer comparison orders the days. A 10-character name that is not all digits
                ' and underscores makes CInt throw to the caller.
                ldirDt = CInt(dir.Name.Replace("_", ""))

                If ldirDt >= lDTI Then
                    ListaDeDiretorios.Add(dir.FullName)
                End If


                ' The end day's folder is added before this check, so the range includes it;
                ' folders enumerated after it are not examined.
                If dir.FullName.Contains(dtF.ToString("yyyy_MM_dd")) Then
                    Exit For
                End If
            End If

        Next

        Return ListaDeDiretorios
    End Function

    Private Function somaLista(ByVal listaDeLigacoes As List(Of clsLigacao), ByVal novaLista As List(Of clsLigacao)) As List(Of clsLigacao)
        If Not listaDeLigacoes Is Nothing Then
            For Each item As clsLigacao In novaLista
                If Not item Is Nothing Then
                    listaDeLigacoes.Add(item)
                End If
            Next
        Else
            listaDeLigacoes = New List(Of clsLigacao)

            For Each item As clsLigacao In novaLista
                If Not item Is Nothing Then
                    listaDeLigacoes.Add(item)
                End If
            Next
        End If

        Return listaDeLigacoes
    End Function

    Public Function execPesquisar(ByVal ProcessadorDeArquivos As clsDiretorio, ByVal PesquisarComIntervalo As Boolean, ByVal dtInicio As String, ByVal dtFim As String, ByVal CanalMinimo As Integer, ByVal CanalMaximo As String, ByVal Criterio As String, ByVal CaminhoLigacoes As String) As List(Of clsLigacao)

        Dim dateCanal As DateTime = DateTime.Parse(dtInicio)
        Dim CanalMin As Integer = 0
        Dim CanalMax As Integer = 0

        ''Verifica que tipo de pesquisa deve ser feita
        ''Por INTERVALO
        If PesquisarComIntervalo = True Then

            'Verifica se devem ser considerados os canais de entrada e saida
            CanalMin = CanalMinimo
            ' CanalMaximo arrives as text and must convert to an integer, or CInt throws.
            CanalMax = CInt(CanalMaximo)

        End If

        If Not String.IsNullOrEmpty(Criterio) Then
            ' Wraps the criterion in wildcards for GetFiles, so "123" matches any name containing
            ' 123. An empty criterion stays empty, and ProcessaArquivos then uses *.*.
            Criterio = String.Format("*{0}*", Criterio)
        End If


        Dim listaDeResultados As New List(Of clsLigacao)
        If PesquisarComIntervalo = True Then
            Dim listaDeDir As List(Of String)
            listaDeDir = obtemListaDeDiretorios(CaminhoLigacoes, dtInicio, dtFim)

            For Each itemDir As String In listaDeDir
                'Processa o filtro para aquele diretorio
                Dim Resultado As New List(Of clsLigacao)

                Resultado = ProcessadorDeArquivos.ProcessaArquivos(itemDir, Criterio, CanalMin, CanalMax)

                ' listaDeResultados is never Nothing here, so somaLista appends into it in place
                ' and its return value is not needed.
                somaLista(listaDeResultados, Resultado)

                Application.DoEvents()
                If cancelar Then
                    Exit For
                End If

            Next
        Else 'Caso contrario so roda o listado do dia mesmo

            ' Outside interval mode only the start date's folder is read, and both channel limits
            ' stay 0, which turns off the channel filter.
            listaDeResultados = ProcessadorDeArquivos.ProcessaArquivos(CaminhoLigacoes & "\" & dateCanal.ToString("yyyy_MM_dd"), Criterio, CanalMin, CanalMax)
        End If

        If Not listaDeResultados Is Nothing Then
            Return listaDeResultados
        Else
            Return New List(Of clsLigacao)
        End If
    End Function


End Class
