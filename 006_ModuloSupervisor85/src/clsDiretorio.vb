''' <summary>
''' Turns the recording files of one directory into clsLigacao records. ProcessaArquivos lists the
''' files that match a pattern, passes each full path to fnObtemLigacao and keeps the results,
''' optionally filtered by a channel range. fnObtemLigacao strips the path and picks a name layout
''' from the letters in the file name through ObtemVersaoNomeArquivo. It then delegates to
''' fnObtemLigacaoV2, V3 or V4fx, which fill each field through the matching clsLigacaoProc class.
''' The loop checks the shared cancelar flag after each file so a search can stop early.
''' </summary>
Public Class clsDiretorio

    ''' <summary>
    ''' Holds the record currently being examined by ProcessaArquivos, which overwrites it for every
    ''' file.
    ''' </summary>
    Private ligacao As New clsLigacao
#Region "Processa Arquivos"
    Public Function ProcessaArquivos(ByVal diretorio As String, ByVal filtro As String, ByVal CanalMin As Integer, ByVal canalMax As Integer) As List(Of clsLigacao)

        ' An empty or missing pattern lists every file.
        If String.IsNullOrEmpty(filtro) Then filtro = "*.*"


        Dim lstLigacoes As New List(Of clsLigacao)
        Dim showDir As New System.IO.DirectoryInfo(diretorio)
        ' A missing directory yields an empty list rather than an exception.
        If Not showDir.Exists Then Return lstLigacoes
        Dim lstFiles As System.IO.FileInfo() = showDir.GetFiles(filtro)

        For Each fil As System.IO.FileInfo In lstFiles
            ligacao = New clsLigacao
            ligacao = fnObtemLigacao(fil.FullName)

            Try
                ' The range filter applies only when both limits are non-zero. A Nothing record
                ' throws when Canal is read, and the Catch skips that file. With CanalMin 10 and
                ' canalMax 20, a file on channel 15 is kept and one on channel 25 is dropped.
                If Not CanalMin = 0 And Not canalMax = 0 Then
                    'Se o canal esta entre o minimo e o maximo solicitado
                    If CInt(ligacao.Canal) >= CanalMin And CInt(ligacao.Canal) <= canalMax Then
                        'Adiciona a result
                        lstLigacoes.Add(ligacao)
                    End If
                ElseIf ligacao IsNot Nothing Then
                    lstLigacoes.Add(ligacao)
                End If
                ligacao = Nothing
            Catch
            End Try
            If cancelar Then Exit For
            ' Lets pending window messages run between files so the form stays responsive during
            ' long scans.
            Application.DoEvents()
        Next

        Return lstLigacoes
    End Function

    Public Function fnObtemLigacao(ByVal arquivo As String) As clsLigacao

        Dim tmplig As New clsLigacao
        Dim lgc As clsLigacao

        Dim arquivosimples As String = fnObtemNomeArquivoSimples(arquivo)

        ' Version 1, version 5 and any other value leave lgc as Nothing, so the caller receives no
        ' record for that file.
        Select Case ObtemVersaoNomeArquivo(arquivosimples)

            Case 1
            Case 2
                ' Only V2 gets the full path for the duration, because it opens the media file; V3
                ' and V4fx receive just the file name.
                lgc = fnObtemLigacaoV2(arquivosimples, arquivo)
            Case 3
                lgc = fnObtemLigacaoV3(arquivosimples, arquivo)
            Case 4
                lgc = fnObtemLigacaoV4fx(arquivosimples, arquivo)
            Case 5
                lgc = Nothing
        End Select

        Return lgc


    End Function

    Public Function fnObtemLigacaoV1(ByVal arquivo As String, Optional ByVal arquivoCompleto As String = "") As clsLigacao

    End Function

    Public Function fnObtemLigacaoV2(ByVal arquivo As String, Optional ByVal arquivoCompleto As String = "") As clsLigacao

        Dim lig As New clsLigacao
        Dim lgcProc As New clsLigacaoProcV2

        lig.Tipo = lgcProc.fnObtemV2_TipoDirecaoLigacao(arquivo)
        lig.Bina = lgcProc.fnObtemV2_NumeroTelefone(arquivo)
        lig.Data = lgcProc.fnObtemV2_Data(arquivo)
        lig.Canal = lgcProc.fnObtemV2_Canal(arquivo)
        lig.Hora = lgcProc.fnObtemV2_Tempo(arquivo)
        lig.Ramal = lgcProc.fnObtemV2_Ramal(arquivo)
        lig.Duração = lgcProc.fnObtemV2_DuracaoLigacao(arquivoCompleto)
        lig.Arquivo = arquivoCompleto

        Return lig

    End Function

    Public Function fnObtemLigacaoV3(ByVal arquivo As String, Optional ByVal arquivoCompleto As String = "") As clsLigacao

        Dim lig As New clsLigacao
        Dim lgcProc As New clsLigacaoProcV3

        lig.Tipo = lgcProc.fnObtemV3_TipoDirecaoLigacao(arquivo)
        lig.Bina = lgcProc.fnObtemV3_NumeroTelefone(arquivo)
        lig.Data = lgcProc.fnObtemV3_Data(arquivo)
        lig.Canal = lgcProc.fnObtemV3_Canal(arquivo)
        lig.Hora = lgcProc.fnObtemV3_Tempo(arquivo)
        lig.Ramal = lgcProc.fnObtemV3_Ramal(arquivo)
        lig.Duração = lgcProc.fnObtemV3_DuracaoLigacao(arquivo)
        lig.Arquivo = arquivoCompleto

        Return lig

    End Function

    Public Function fnObtemLigacaoV4fx(ByVal arquivo As String, Optional ByVal arquivoCompleto As String = "") As clsLigacao

        Dim lig As New clsLigacao
        Dim lgcProc As New clsLigacaoProcV4fx

        lig.Tipo = lgcProc.fnObtemV4_TipoDirecaoLigacao(arquivo)
        lig.Bina = lgcProc.fnObtemV4_NumeroTelefone(arquivo)
        lig.Data = lgcProc.fnObtemV4_Data(arquivo)
        lig.Canal = lgcProc.fnObtemV4_Canal(arquivo)
        lig.Hora = lgcProc.fnObtemV4_Tempo(arquivo)
        lig.Ramal = lgcProc.fnObtemV4_Ramal(arquivo)
        lig.Duração = lgcProc.fnObtemV4_DuracaoLigacao(arquivo)
        lig.Arquivo = arquivoCompleto

        Return lig

    End Function

    Public Function fnObtemNomeArquivoSimples(ByVal arquivoNomeCompleto As String) As String

        ' A path without a backslash or slash is returned whole, because LastIndexOf gives -1 and
        ' -1 + 1 = 0.
        Return arquivoNomeCompleto.Substring(Math.Max(arquivoNomeCompleto.LastIndexOf("\"), arquivoNomeCompleto.LastIndexOf("/")) + 1)

    End Function


    Private Function ObtemVersaoNomeArquivo(ByVal arquivoSimples As String) As Integer

        ' The checks run in order and the first match wins: any S gives 4, X together with D gives
        ' 3, X alone gives 2 and an underscore gives 1. Contains is case-sensitive, so a lowercase
        ' x does not count.
        If arquivoSimples.Contains("S") Then
            Return 4
        ElseIf arquivoSimples.Contains("X") And arquivoSimples.Contains("D") Then
            Return 3
        ElseIf arquivoSimples.Contains("X") Then
            Return 2
        ElseIf arquivoSimples.Contains("_") Then
            Return 1
        ElseIf Not arquivoSimples.ToLower.Contains("wav") Or Not arquivoSimples.ToLower.Contains("mp3") Or Not arquivoSimples.ToLower.Contains("rec") Then
            Return 5
        End If

    End Function

#End Region
End Class
