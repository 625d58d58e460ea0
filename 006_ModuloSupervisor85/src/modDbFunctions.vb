Imports System.Data.OleDb
Imports System.IO

Module modDbFunctions

    ''' <summary>
    ''' Writes pas, as quoted text, into the layout column of every row in config. fnPegaQtdCanais
    ''' reads this column back as the channel count. Errors are logged, not raised.
    ''' </summary>
    Public Sub sbConfiguraPas(ByVal pas As Long)
        Dim cmj As New OleDbCommand
        Dim objConnection As OleDbConnection = Nothing
        Dim dr As OleDbDataReader
        Try

            ' instancia um objeto conexao usando a stringconnection passada no construtor
            objConnection = New OleDbConnection(ConexaoGeral)

            ' abre uma conexao
            objConnection.Open()

            'Cria um comando referente a uma conexao
            cmj.Connection = objConnection
            'seta o texto do comando sql pra conexao
            cmj.CommandText = "update config set layout='" & pas & "'"

            'Data reader para receber os dados do select
            dr = cmj.ExecuteReader(CommandBehavior.CloseConnection)
            dr.Close()


        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            If objConnection IsNot Nothing Then objConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the first row's Layout. It returns 0 when config is empty, when the value is outside
    ''' Int16 range, or on any error.
    ''' </summary>
    Function fnPegaQtdCanais() As Long
        Try

            Dim cmj As New OleDbCommand
            Dim objConnection As OleDbConnection = Nothing
            Dim dr As OleDbDataReader
            Dim qtdCanais As Long

            Dim sSql As String = "Select Layout from Config "

            ' instancia um objeto conexao usando a stringconnection passada no construtor
            objConnection = New OleDbConnection(ConexaoGeral)

            ' abre uma conexao
            objConnection.Open()

            'Cria um comando referente a uma conexao
            cmj.Connection = objConnection
            'seta o texto do comando sql pra conexao
            cmj.CommandText = sSql

            'Data reader para receber os dados do select
            dr = cmj.ExecuteReader(CommandBehavior.CloseConnection)

            If dr.HasRows Then
                dr.Read()
                qtdCanais = Convert.ToInt16(dr(0).ToString)
            End If

            dr.Close()
            objConnection.Close()

            Return qtdCanais
        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The pattern is wrapped in % on both sides, so "ana" also matches "mariana". The first row
    ''' returned wins. It returns 0 when there is no match or on error.
    ''' </summary>
    Function fnObtemIDUsuario(ByVal usuario As String) As Integer
        Try

            Dim cmj As New OleDbCommand

            Dim dr As OleDbDataReader
            Dim sSql As String = "Select id from usuarios where usuario like ?"
            Dim intID As Integer

            ' instancia um objeto conexao usando a stringconnection passada no construtor
            Dim objConnection As OleDbConnection = New OleDbConnection(ConexaoGeral)

            ' abre uma conexao
            objConnection.Open()

            'Cria um comando referente a uma conexao
            cmj.Connection = objConnection
            'seta o texto do comando sql pra conexao
            cmj.CommandText = sSql
            cmj.Parameters.AddWithValue("?", "%" & usuario & "%")

            'Data reader para receber os dados do select
            dr = cmj.ExecuteReader(CommandBehavior.CloseConnection)

            If dr.HasRows Then
                dr.Read()
                intID = Convert.ToInt32(dr.Item(0).ToString)
            End If

            dr.Close()
            objConnection.Close()

            Return intID

        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' funcao is placed in the SQL as a column name, so it must name a column of usuarios. The
    ''' result is True only when that column reads as "True" for usuarioLogado. Errors propagate to
    ''' the caller.
    ''' </summary>
    Function fnVerificaPermissao(ByVal funcao As String) As Boolean
        Dim cmj As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim sSql As String = "Select " & funcao & " from usuarios where usuario = ?"


        ' instancia um objeto conexao usando a stringconnection passada no construtor
        Dim objConnection As OleDbConnection = New OleDbConnection(ConexaoGeral)

        ' abre uma conexao
        objConnection.Open()

        'Cria um comando referente a uma conexao
        cmj.Connection = objConnection
        'seta o texto do comando sql pra conexao
        cmj.CommandText = sSql
        ' A Nothing user becomes "", which matches no row, so the result is False.
        cmj.Parameters.AddWithValue("?", If(usuarioLogado, ""))

        'Data reader para receber os dados do select
        dr = cmj.ExecuteReader(CommandBehavior.CloseConnection)

        If dr.HasRows Then
            dr.Read()

            If dr(0).ToString = "True" Then
                fnVerificaPermissao = True
            End If
        End If

        dr.Close()
        objConnection.Close()

    End Function

    ''' <summary>
    ''' Same rule as fnVerificaPermissao, but checks the user passed in rather than the logged-in
    ''' one.
    ''' </summary>
    Function fnVerificaPermissaoUsuario(ByVal funcao As String, ByVal usuario As String) As Boolean
        Debug.Print("fnVerificaPermissaoUsuario")
        Dim cmj As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim sSql As String = "Select " & funcao & " from usuarios where usuario = ?"


        ' instancia um objeto conexao usando a stringconnection passada no construtor
        Dim objConnection As OleDbConnection = New OleDbConnection(ConexaoGeral)

        ' abre uma conexao
        objConnection.Open()

        'Cria um comando referente a uma conexao
        cmj.Connection = objConnection
        'seta o texto do comando sql pra conexao
        cmj.CommandText = sSql
        cmj.Parameters.AddWithValue("?", If(usuario, ""))

        'Data reader para receber os dados do select
        dr = cmj.ExecuteReader(CommandBehavior.CloseConnection)

        If dr.HasRows Then
            dr.Read()

            If dr(0).ToString = "True" Then
                fnVerificaPermissaoUsuario = True
            End If
        End If

        dr.Close()
        objConnection.Close()

    End Function

    ''' <summary>
    ''' Open runs outside the Try, so a connection failure throws to the caller. Failures after
    ''' opening are logged and return False.
    ''' </summary>
    Function fnExecutaOledbSql(ByVal strSql As String, ByVal strConexao As String) As Boolean
        Debug.Print("fnExecutaOledbSql")
        Dim objConnection As OleDbConnection
        Dim objCommand As New OleDbCommand

        ' instancia um objeto conexao usando a stringconnection passada no construtor
        objConnection = New OleDbConnection(strConexao)

        ' abre uma conexao
        objConnection.Open()


        Try
            'Cria um comando referente a uma conexao
            objCommand.Connection = objConnection
            'seta o texto do comando sql pra conexao
            objCommand.CommandText = strSql

            'Data reader para receber os dados do select
            Dim dr As OleDbDataReader
            dr = objCommand.ExecuteReader(CommandBehavior.CloseConnection)
            dr.Close()

            objConnection.Close()
            Return True


        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            Try

                objConnection.Close()
            Catch

            End Try
            Return False
        End Try

    End Function

    ''' <summary>
    ''' With comDatas, each line reads "dd/MM/yyyy HH:mm:ss;identificador;texto". Any write failure
    ''' returns False and is never thrown.
    ''' </summary>
    Function fnSalvaLog(ByVal texto As String, ByVal caminho As String, ByVal append As Boolean, ByVal comDatas As Boolean, Optional ByVal identificador As String = "SI") As Boolean
        Try
            ' An empty identificador falls back to the application's product name.
            If identificador = "" Then
                identificador = Application.ProductName
            End If

        Catch
        End Try

        Try

            Dim objStream As New StreamWriter(caminho, append) ' True para Append

            If comDatas Then
                objStream.WriteLine(Format(Now, "dd/MM/yyyy HH:mm:ss") + ";" + identificador + ";" + texto)
                objStream.Close()
                Return True
            Else
                objStream.WriteLine(texto)
                objStream.Close()
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the usuarios schema change against the current data file.
    ''' </summary>
    Public Function fnAtualizaDB() As Boolean
        sbAlteraTabelaUsuarios(ArquivoDeDados)
    End Function

    ''' <summary>
    ''' Adds the nome and baixar_ligacoes columns to usuarios. Access needs the COLUMN keyword and
    ''' SQL Server does not. Errors are swallowed, so a repeat run where the columns already exist
    ''' shows nothing.
    ''' </summary>
    Public Sub sbAlteraTabelaUsuarios(ByVal caminho As String)
        Debug.Print("sbAlteraTabelaUsuarios")
        Dim cmj As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim objConnection As OleDbConnection = Nothing

        Try
            ' instancia um objeto conexao usando a stringconnection passada no construtor
            objConnection = New OleDbConnection(ConexaoGeral)

            ' abre uma conexao
            objConnection.Open()
            'Cria um comando referente a uma conexao
            cmj.Connection = objConnection
            'seta o texto do comando sql pra conexao
            If Preferencias.TipoDatabase = tipoBanco.MSAccess Then
                cmj.CommandText = "Alter table usuarios add column nome varchar(250),baixar_ligacoes bit;"
            Else
                cmj.CommandText = "Alter table usuarios add nome varchar(250) NULL,baixar_ligacoes bit;"
            End If

            'Data reader para receber os dados do select
            dr = cmj.ExecuteReader(CommandBehavior.CloseConnection)
            dr.Close()

        Catch ex As Exception
            If objConnection IsNot Nothing Then objConnection.Close()

        End Try
    End Sub

    Public Function fnAuditaOperacao(ByVal operação As String) As Boolean

        Try
            Dim usuCodigo As String
            Dim usuLogin As String
            Dim audIP As String
            Dim strSql As String
            Dim audDataHoraSerial As String

            ' yyyyMMdd digits are inserted unquoted, so audDataHoraSerial must be a numeric
            ' column.
            audDataHoraSerial = Now.ToString("yyyyMMdd")
            usuLogin = "#" & Date.Now.ToString("yyyy-mm-dd HH:mm:ss") & "#"

            strSql = "Insert into tbAuditoria("
            strSql = strSql & "audIP,"
            strSql = strSql & "audDataHoraSerial,"
            strSql = strSql & "audHost,"
            strSql = strSql & "audOperacao,"
            strSql = strSql & "usuCodigo,"
            strSql = strSql & "usuLogin"
            strSql = strSql & ") values ('"
            strSql = strSql & ipPrimario & "',"
            strSql = strSql & audDataHoraSerial & ",'"
            strSql = strSql & Environment.MachineName & "','"
            ' Single quotes are doubled so the operation text stays inside its literal.
            strSql = strSql & Replace(operação, "'", "''") & "',"
            ' usuarioCodigo goes in unquoted and must be numeric text.
            strSql = strSql & usuarioCodigo & ",'"
            strSql = strSql & Replace(usuarioLogado, "'", "''") & "')"

            Return fnExecutaOledbSql(strSql, ConexaoGeral)

        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True once the statement runs. It returns False if opening or executing fails.
    ''' </summary>
    Public Function fnExecSqlReader(ByVal cmdSql As String, ByVal conexao As String) As Boolean
        Dim objConnection As OleDbConnection
        Dim objCommand As New OleDbCommand
        Dim dr As OleDbDataReader
        Try
            objConnection = New OleDbConnection(conexao)
            objConnection.Open()
            objCommand.Connection = objConnection
            objCommand.CommandText = cmdSql
            dr = objCommand.ExecuteReader(CommandBehavior.CloseConnection)
            Try
                dr.Close()
                objConnection.Close()
            Catch
            End Try

            System.GC.Collect()

            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the block lists (clsBloqueio) from the user's row: the extensions in ramal and the
    ''' numbers in telefone that the setup wizard saved, separated by commas, semicolons or spaces.
    ''' </summary>
    Public Sub sbCarregaBloqueios(ByVal usuario As String)
        ListaDeTelefoneBloqueio.Clear()
        ListaDeRamalBloqueio.Clear()
        Try
            Using conexao As New OleDbConnection(ConexaoGeral)
                conexao.Open()
                Dim comando As New OleDbCommand("select ramal, telefone from usuarios where usuario = ?", conexao)
                comando.Parameters.AddWithValue("?", If(usuario, ""))
                Dim leitor As OleDbDataReader = comando.ExecuteReader()
                If leitor.Read() Then
                    Dim separadores() As Char = {","c, ";"c, " "c}
                    ListaDeRamalBloqueio.AddRange(leitor(0).ToString().Split(separadores, StringSplitOptions.RemoveEmptyEntries))
                    ListaDeTelefoneBloqueio.AddRange(leitor(1).ToString().Split(separadores, StringSplitOptions.RemoveEmptyEntries))
                End If
            End Using
        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message, Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try
    End Sub

End Module
