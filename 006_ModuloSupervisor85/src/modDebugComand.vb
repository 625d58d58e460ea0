''' <summary>
''' Runs debug commands typed as text against the supervisores table. fnExecComando stores the whole
''' command in lower case in the module field stComando, then dispatches on its first
''' space-separated word to remove, add or list supervisors. fnRemoveSupervisor reads stComando, so
''' it depends on being reached through fnExecComando.
''' </summary>
Module modDebugComand
    Dim stComando As String
    ''' <summary>
    ''' The three known words return True even when their handler does nothing; an unknown or empty
    ''' first word ends with the default False, and a Nothing command throws in ToLower and is
    ''' caught as False.
    ''' </summary>
    Public Function fnExecComando(ByVal comando As String) As Boolean
        Try
            stComando = comando.ToLower
            Dim spt() As String = Split(comando, " ")
            Select Case spt(0).ToLower
                Case "remove"
                    fnRemoveSupervisor()
                    Return True
                Case "adiciona"
                    fnAdicionaSupervisor()
                    Return True
                Case "supervisores"
                    frmPrincipal.TextBox1.Text = ""
                    frmPrincipal.TextBox1.Text = fnPegaSupervisores()
                    Return True
            End Select
        Catch
            Return False
        End Try
    End Function

    Public Function fnRemoveSupervisor() As Boolean
        ' Only this exact lowered text deletes rows, and it deletes all of them.
        If stComando = "remove todos" Then
            fnExecutaOledbSql("delete from supervisores", ConexaoGeral)
        End If
    End Function

    Private Function fnPegaSupervisores() As String
        Dim cnn As New OleDb.OleDbConnection, rsAp As OleDb.OleDbCommand, rdr As OleDb.OleDbDataReader
        Try
            Dim lsDados As String = ""
            cnn.ConnectionString = ConexaoGeral
            cnn.Open()
            rsAp = New OleDb.OleDbCommand("select SupervisorID,NomeSupervisor,Porta from supervisores", cnn)
            rdr = rsAp.ExecuteReader
            While rdr.Read
                ' Each row becomes name, tab, ID, tab, port, CRLF; columns are read by position in
                ' the select list.
                lsDados += rdr(1).ToString + vbTab + rdr(0).ToString + vbTab + rdr(2).ToString + vbCrLf
            End While
            fnPegaSupervisores = lsDados
            rdr.Close()
            cnn.Close()
        Catch
        Finally
            ' rdr is still Nothing when Open or ExecuteReader fails, so the check avoids a second
            ' exception in Finally.
            If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()
            cnn.Close()
        End Try
        cnn = Nothing
        rsAp = Nothing
    End Function
    Private Function fnAdicionaSupervisor()
        Dim xIP As String = "127.0.0.1"
        xIP = InputBox("Digite o IP do servidor(SqlServer) ou digite o caminho do arquivo de dados(access), ex. c:\gravador\gravador.mdb", "Desconectar", "")
        If xIP = "" Then Exit Function
        ' Input containing "mdb" in any case, such as "C:\Gravador\Dados.MDB", is opened as an
        ' Access file; other text such as "servidor01" becomes the SQL Server instance
        ' "servidor01\sqlexpress".
        If xIP.ToLower.Contains("mdb") Then
            Dim conexao As String = ConexaoGeral
            conexao = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & xIP & "; Jet OLEDB:Database Password=<DB_PASSWORD>"
            fnExecutaOledbSql("Insert into supervisores(NomeSupervisor,Porta,SupervisorID,HoraAtualizado)values('127.0.0.1','3388','local','" & Now.ToString("dd/MM/yyyy HH:mm:ss") & "');", conexao)
        Else
            Dim conexao As String = ConexaoGeral
            conexao = "Provider=sqloledb;Data Source=" & xIP & "\sqlexpress;Initial Catalog=gravador;User ID=gravador;Password=<DB_PASSWORD>;"
            fnExecutaOledbSql("Insert into supervisores(NomeSupervisor,Porta,SupervisorID,HoraAtualizado)values('127.0.0.1','3388','local','" & Now.ToString("dd/MM/yyyy HH:mm:ss") & "');", conexao)
        End If

    End Function

    Private Function fnAdicionaSupervisor(ByVal ipgravador As String, ByVal ip As String, ByVal porta As String, ByVal host As String)
        Dim xIP As String = ipgravador
        ' The prompt result replaces ipgravador, so this overload takes the same path as the one
        ' above.
        xIP = InputBox("Digite o IP do servidor(SqlServer) ou digite o caminho do arquivo de dados(access), ex. c:\gravador\gravador.mdb", "Desconectar", "")
        If xIP = "" Then Exit Function
        If xIP.ToLower.Contains("mdb") Then
            Dim conexao As String = ConexaoGeral
            conexao = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & xIP & "; Jet OLEDB:Database Password=<DB_PASSWORD>"
            fnExecutaOledbSql("Insert into supervisores(NomeSupervisor,Porta,SupervisorID,HoraAtualizado)values('127.0.0.1','3388','local','" & Now.ToString("dd/MM/yyyy HH:mm:ss") & "');", conexao)
        Else
            Dim conexao As String = ConexaoGeral
            conexao = "Provider=sqloledb;Data Source=" & xIP & "\sqlexpress;Initial Catalog=gravador;User ID=gravador;Password=<DB_PASSWORD>;"
            fnExecutaOledbSql("Insert into supervisores(NomeSupervisor,Porta,SupervisorID,HoraAtualizado)values('127.0.0.1','3388','local','" & Now.ToString("dd/MM/yyyy HH:mm:ss") & "');", conexao)
        End If

    End Function
End Module
