' Runs the setup wizard's pages. Each fnPassoN sets the pt-BR button captions and does that page's
' work. fnPasso2 stores the chosen data file, builds the shared ConexaoGeral connection string and
' saves paths and database type through fnAlteraRegistro. Later pages open ConexaoGeral to fill
' the user grid and dropdowns, and cmdGravar_Click writes edits or new users back through the
' shared dsUsuario and daUsuario. Within this file, ConexaoGeral and DiretorioAudio are assigned
' only in fnPasso2, so pages that query the database depend on that step having run.
Imports System.IO
Imports Microsoft.Win32
Partial Public Class frmAssistente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the data file chosen on the previous page. It derives the audio folder, picks Jet or
    ''' SQL Server from the path, reads the channel count, creates the folder and saves the
    ''' configuration.
    ''' </summary>
    Public Function fnPasso2() As Boolean
        ' Only "pt-BR" assigns captions. "us-EN" and any other value leave the current captions as
        ' they are.
        Select Case linguagem
            Case "pt-BR"
                Wizard1.NextText = "Avançar >"
                Wizard1.BackText = "< Anterior"
            Case "us-EN"
        End Select
        ' Stays 0 when the path box is empty, and in that case ddlQtdLinhas is not touched.
        Dim qtdLinhas As Long = 0
        If txtArquivoDeDados.Text <> "" Then
            ' The audio folder is everything before the last backslash, or empty when there is
            ' none, so "C:\dados\gravador.mdb" gives "C:\dados".
            DiretorioAudio = txtArquivoDeDados.Text.Substring(0, Math.Max(0, txtArquivoDeDados.Text.LastIndexOf("\")))
            ArquivoDeDados = txtArquivoDeDados.Text
            ' This check picks Jet for any path containing ".mdb", in any case. Every other path
            ' is treated as SQL Server Express on SqlServerName.
            If ArquivoDeDados.ToLowerInvariant().Contains(".mdb") Then
                ConexaoGeral = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ArquivoDeDados & "; Jet OLEDB:Database Password=<DB_PASSWORD>"
            Else
                ' Only a gravador.mdf path uses the gravador catalog. Any other non-.mdb path
                ' falls through to lansaro.
                If txtArquivoDeDados.Text.ToLower.Contains("gravador.mdf") Then
                    ConexaoGeral = "Provider=sqloledb;Data Source=" & SqlServerName & "\sqlexpress;Initial Catalog=gravador;User ID=gravador;Password=<DB_PASSWORD>;"
                Else
                    ConexaoGeral = "Provider=sqloledb;Data Source=" & SqlServerName & "\sqlexpress;Initial Catalog=lansaro;User ID=gravador;Password=<DB_PASSWORD>;"
                End If
                ' Only the SQL Server branch records the server name, both under the instance key
                ' in HKLM and in the config store. The Jet branch leaves any earlier value in
                ' place.
                fnEscreveNoRegistro(RegistryHive.LocalMachine, "SOFTWARE\GRAVADOR\" & NomeInstancia & "\CONFIG", "ServerName", SqlServerName)
                config.fnSalvaConfig("config", "ServerName", SqlServerName)

            End If
            ' Runs after ConexaoGeral has been rebuilt above, and the result becomes the
            ' dropdown's selection.
            qtdLinhas = fnPegaQtdCanais()
            ddlQtdLinhas.SelectedItem = qtdLinhas
        End If

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ConfigCanais.Description = "Quantidade de canais..."


        ' An empty path text skips the block above, so DiretorioAudio keeps its earlier value. If
        ' creating the folder fails, the message is shown and the wizard steps back.
        ' fnAlteraRegistro and subform = True still run after the Catch.
        Try
            If Directory.Exists(DiretorioAudio) = False Then
                Directory.CreateDirectory(DiretorioAudio)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Erro")
            Wizard1.Back()
        End Try
        fnAlteraRegistro()
        subform = True


    End Function

    ''' <summary>
    ''' Runs the pas and usuarios table changes, then fills DataGridView1 through
    ''' fnPegaUsuariosGrid, which replaces dsUsuario with the aliased grid table.
    ''' </summary>
    Public Function fnPasso3() As Boolean
        sbAlteraTabelaPas()
        Select Case linguagem
            Case "pt-BR"
                Wizard1.NextText = "Avançar >"
                Wizard1.BackText = "< Anterior"
            Case "us-EN"
        End Select
        sbAlteraTabelaUsuarios()
        fnPegaUsuariosGrid()
    End Function

    ''' <summary>
    ''' Fills the user dropdowns, which replaces dsUsuario and daUsuario with the two-column
    ''' usuario/id query.
    ''' </summary>
    Public Function fnPasso4() As Boolean
        fnCarregaDDLUsuarios()
        Select Case linguagem
            Case "pt-BR"
                Wizard1.NextText = "Avançar >"
                Wizard1.BackText = "< Anterior"
            Case "us-EN"
        End Select
    End Function

    Public Function fnPasso5() As Boolean
        ' DoEvents between steps keeps the wizard repainting. sbProcessaBanco runs first so old
        ' tables are repaired before new tables are added. Any failure stops the remaining
        ' steps, is reported, and sends the wizard back a page.
        Try
            Application.DoEvents()
            sbProcessaBanco()
            Application.DoEvents()
            sbAdicionaTabelaTbAcRamal()
            Application.DoEvents()
            sbAdicionaTabelaEmail()
            Application.DoEvents()
            sbAlteraTabelaTbAcRamal()
            Application.DoEvents()
            Select Case linguagem
                Case "pt-BR"
                    Wizard1.NextText = "Avançar >"
                    Wizard1.BackText = "< Anterior"
                Case "us-EN"
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Erro")
            Wizard1.Back()
        End Try
    End Function

    Public Function fnPasso6() As Boolean

    End Function

    ''' <summary>
    ''' Sets the busy cursor and marquee, then calls DoEvents and Show so the form paints before
    ''' fnPegaServidores runs. On success the progress label and bar are hidden. On failure
    ''' cmdVerificaConexao is disabled.
    ''' </summary>
    Public Function fnPasso7() As Boolean
        Debug.Print("fnPasso7")
        ddlListaServidores.Items.Clear()
        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Style = ProgressBarStyle.Marquee
        Application.DoEvents()
        Me.Show()
        If fnPegaServidores() Then
            lblOperacaoAtual.Visible = False
            ProgressBar2.Visible = False
        Else
            cmdVerificaConexao.Enabled = False
        End If
        Me.Cursor = Cursors.Default

    End Function

    ''' <summary>
    ''' Lists every login, sorted, in both ddlUsuarios and ddlUsuarioBloqueio from column 0
    ''' (usuario). Errors are swallowed, which leaves the lists cleared or partly filled. The
    ''' Finally closes the connection, and calling Close again on a closed connection is allowed.
    ''' </summary>
    Public Function fnCarregaDDLUsuarios()
        Dim Conecx As OleDb.OleDbConnection = Nothing
        Try
            Dim sql As String = "Select usuario,id from usuarios order by usuario asc"
            Conecx = New OleDb.OleDbConnection(ConexaoGeral)
            Conecx.Open()
            dsUsuario = New DataSet
            daUsuario = New OleDb.OleDbDataAdapter(sql, Conecx)
            daUsuario.Fill(dsUsuario, "usuarios")
            ddlUsuarios.Items.Clear()
            ddlUsuarioBloqueio.Items.Clear()
            For Each rowModule As DataRow In dsUsuario.Tables(0).Rows

                ddlUsuarios.Items.Add(rowModule(0).ToString)
                ddlUsuarioBloqueio.Items.Add(rowModule(0).ToString)
            Next

            Conecx.Close()
        Catch
        Finally
            If Conecx IsNot Nothing Then Conecx.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query as fnCarregaDDLUsuarios for ddlLoginUsuarios. It has no error handling,
    ''' so any failure propagates to the caller.
    ''' </summary>
    Public Function fnCarregaDDLLoginUsuarios()
        ddlLoginUsuarios.Items.Clear()
        Dim sql As String = "Select usuario,id from usuarios order by usuario asc"
        Dim Conecx As New OleDb.OleDbConnection(ConexaoGeral)
        Conecx.Open()
        dsUsuario = New DataSet
        daUsuario = New OleDb.OleDbDataAdapter(sql, Conecx)
        daUsuario.Fill(dsUsuario, "usuarios")

        For Each rowModule As DataRow In dsUsuario.Tables(0).Rows
            ddlLoginUsuarios.Items.Add(rowModule(0).ToString)

        Next

        Conecx.Close()
    End Function


    ''' <summary>
    ''' Loads the users with display aliases and binds them to DataGridView1. On error it writes
    ''' message and stack to Supervisor.log and moves the wizard forward with Wizard1.Next.
    ''' </summary>
    Public Function fnPegaUsuariosGrid()
        Dim Conecx As OleDb.OleDbConnection = Nothing
        Try
            Conecx = New OleDb.OleDbConnection(ConexaoGeral)
            Conecx.Open()
            dsUsuario = New DataSet

            Dim sql As String = "select id,usuario as [Login],nome as [Descrição],senha as [Senha] from usuarios " & "order by usuario asc"
            daUsuario = New OleDb.OleDbDataAdapter(sql, Conecx)
            daUsuario.Fill(dsUsuario, "usuarios")
            DataGridView1.DataSource = dsUsuario.Tables("usuarios")
            Conecx.Close()


            DataGridView1.RowHeadersVisible = False
            DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' Column indexes follow the select order: 0 is id (hidden), 1 is Login, 2 is Descrição
            ' and 3 is Senha.
            DataGridView1.Columns(0).Visible = False
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(2).Width = 250
            DataGridView1.Columns(3).Width = 100
        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            Wizard1.Next()
        Finally
            If Conecx IsNot Nothing Then Conecx.Close()
        End Try
    End Function

    ''' <summary>
    ''' Saves the user form. An empty login is refused, and an existing login is refused only when
    ''' adding. Editing updates the row at defRegistroAtual, and adding appends a new row. Both
    ''' write through daUsuario.
    ''' </summary>
    Private Sub cmdGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGravar.Click
        Dim adicao As Boolean = True
        If txtLogin.Text = "" Then
            MsgBox("Por favor digite algo no campo login.", MsgBoxStyle.Exclamation, "Supervisor 8.5 - Segurança")
            txtLogin.Focus()
        Else
            ' And evaluates both sides, so the lookup query runs even when editing. The duplicate
            ' only blocks the save when defNovoRegistro is True.
            If fnVerificaSeUsuarioJaExiste(txtLogin.Text) And defNovoRegistro Then
                MsgBox("O login " & txtLogin.Text & " já esta cadastrado, por favor digite outro.", MsgBoxStyle.Exclamation, "Supervisor 8.5 - Segurança")
                txtLogin.Focus()
            Else
                ' Matching is case-insensitive, so "Admin" or "ADMIN" also turns an add into an
                ' edit of the currently selected row.
                If txtLogin.Text.ToLower = "admin" Then
                    defNovoRegistro = False
                End If
                If Not defNovoRegistro Then

                    Dim strSenha As String

                    Dim nRegistro As DataRow
                    Dim objCmdBuilder As OleDb.OleDbCommandBuilder

                    Try
                        Me.Cursor = Cursors.WaitCursor


                        ' Edits assume dsUsuario holds the grid query from fnPegaUsuariosGrid, the
                        ' only query with the "Descrição", "Login" and "Senha" aliases.
                        ' fnCarregaDDLUsuarios and fnCarregaDDLLoginUsuarios replace dsUsuario
                        ' with a table that has only usuario and id. defRegistroAtual is the
                        ' grid's current row index, read through the default view the grid shows.
                        nRegistro = dsUsuario.Tables("usuarios").DefaultView(defRegistroAtual).Row
                        nRegistro.BeginEdit()
                        nRegistro.Item("Descrição") = txtNome.Text
                        nRegistro.Item("Login") = txtLogin.Text
                        ' The password is hashed only when alteraSenha is set. Otherwise the
                        ' stored Senha value is left as it is.
                        If alteraSenha Then
                            strSenha = fnPegaValorHash(txtSenha.Text)
                            nRegistro.Item("Senha") = strSenha

                        End If
                        nRegistro.EndEdit()

                        ' The builder derives its UPDATE and INSERT commands from daUsuario's
                        ' select text. That text must be the grid query with the id column.
                        objCmdBuilder = New OleDb.OleDbCommandBuilder(daUsuario)
                        daUsuario.Update(dsUsuario, "usuarios")
                        nRegistro.AcceptChanges()
                        nRegistro.EndEdit()
                        alteraSenha = False
                        Me.Cursor = Cursors.Default

                    Catch ex As Exception
                        Me.Cursor = Cursors.Default
                        fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Erro")
                        Exit Sub
                    End Try

                    ' After a successful edit, Save stays disabled until fnSelecionaRegistroGrid
                    ' enables it again for a selected row.
                    cmdGravar.Enabled = False
                    cmdNovo.Enabled = True
                Else
                    If adicao = True Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim strSenha As String
                        Dim nRegistro As DataRow = dsUsuario.Tables("usuarios").NewRow
                        Try

                            nRegistro.Item("Descrição") = txtNome.Text
                            nRegistro.Item("Login") = txtLogin.Text

                            ' A new user always gets a hashed password, even when txtSenha is
                            ' empty.
                            strSenha = fnPegaValorHash(txtSenha.Text)

                            nRegistro.Item("Senha") = strSenha
                            dsUsuario.Tables("usuarios").Rows.Add(nRegistro)

                            Dim objCmdBuilder = New OleDb.OleDbCommandBuilder(daUsuario)
                            daUsuario.Update(dsUsuario, "usuarios")
                            nRegistro.AcceptChanges()
                        Catch ex As Exception
                            Me.Cursor = Cursors.Default
                            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Erro")
                            ' On failure the message is shown, fnPopulaDataAdapterEDataSet is
                            ' called, and the sub exits before any success message.
                            fnPopulaDataAdapterEDataSet()
                            Exit Sub
                        End Try

                        Me.Cursor = Cursors.Default
                    End If
                End If

                ' The edit path, including the admin case, has already cleared defNovoRegistro, so
                ' only a real add shows the "gravado" message. After an add the flag is reset, so
                ' the next save goes down the edit path.
                If Not defNovoRegistro Then
                    MsgBox("Registro atualizado com sucesso!.", MsgBoxStyle.Information, Me.Text)
                    DataGridView1.Enabled = True
                Else
                    MsgBox("Registro gravado com sucesso!.", MsgBoxStyle.Information, Me.Text)
                    defNovoRegistro = False
                    DataGridView1.Enabled = True
                End If
                cmdNovo.Enabled = True

            End If
        End If


    End Sub

    ''' <summary>
    ''' Uses one positional ? parameter, and any matching row gives True. If the query fails, the
    ''' error is logged and the function returns its default, False, so the caller treats the login
    ''' as free.
    ''' </summary>
    Public Function fnVerificaSeUsuarioJaExiste(ByVal usuario As String) As Boolean
        Dim conecx As New OleDb.OleDbConnection
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            conecx.ConnectionString = ConexaoGeral
            conecx.Open()
            Dim cmd As New OleDb.OleDbCommand("select id FROM usuarios WHERE usuario=?", conecx)
            cmd.Parameters.AddWithValue("?", usuario)

            reader = cmd.ExecuteReader()
            If reader.Read() Then
                fnVerificaSeUsuarioJaExiste = True
            Else
                fnVerificaSeUsuarioJaExiste = False
            End If

            reader.Close()
            conecx.Close()
        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        Finally
            ' Closing the reader and the connection a second time after the Try has already closed
            ' them is allowed.
            If reader IsNot Nothing Then reader.Close()
            conecx.Close()
        End Try
    End Function

    Private Function fnAtualizaDB()

    End Function

    ''' <summary>
    ''' Moves the table's binding position to the grid's current row, then binds txtNome and
    ''' txtLogin to that row's Descrição and Login. Adding a binding to a property that is already
    ''' bound throws, so fnRemoveDataBinding runs first.
    ''' </summary>
    Public Function fnSelecionaRegistroGrid()
        fnRemoveDataBinding()
        Try
            Me.BindingContext(dsUsuario.Tables("usuarios")).Position = DataGridView1.CurrentRow.Index
            fnAtivaControleTextbox()

            txtNome.DataBindings.Add("text", dsUsuario.Tables("usuarios"), "Descrição")

            txtLogin.DataBindings.Add("text", dsUsuario.Tables("usuarios"), "Login")

            fnDesativaBotoes()

            cmdGravar.Enabled = True
            cmdNovo.Enabled = True
            defNovoRegistro = False
            ' cmdGravar_Click edits the row at this index. With no current row, CurrentRow is
            ' Nothing, the earlier line throws, and the error is only logged.
            defRegistroAtual = DataGridView1.CurrentRow.Index
            txtNome.Focus()
        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try
    End Function

    ''' <summary>
    ''' Saves the audio folder, then sets OEM and dbType in config and Preferencias.TipoDatabase
    ''' from the data file name.
    ''' </summary>
    Public Function fnAlteraRegistro()
        config.fnSalvaConfig("config", "CAMINHO", DiretorioAudio)
        ArquivoDeDados = txtArquivoDeDados.Text

        ' The tests run in order, and each needs the file to exist. Anything else, including a
        ' missing file, is saved as lansaro on MSAccess.
        If IO.File.Exists(ArquivoDeDados) And ArquivoDeDados.Contains("gravador.mdb") Then
            config.fnSalvaConfig("config", "OEM", "gravador")
            config.fnSalvaConfig("config", "dbType", "MSAccess")
            Preferencias.TipoDatabase = tipoBanco.MSAccess
        ElseIf IO.File.Exists(ArquivoDeDados) And ArquivoDeDados.Contains("lansaro.mdb") Then
            config.fnSalvaConfig("config", "OEM", "lansaro")
            config.fnSalvaConfig("config", "dbType", "MSAccess")
            Preferencias.TipoDatabase = tipoBanco.MSAccess

        ElseIf IO.File.Exists(ArquivoDeDados) And ArquivoDeDados.Contains("gravador.mdf") Then
            config.fnSalvaConfig("config", "OEM", "gravador")
            config.fnSalvaConfig("config", "dbType", "MSSqlServer")
            Preferencias.TipoDatabase = tipoBanco.MSSqlServer
        ElseIf IO.File.Exists(ArquivoDeDados) And ArquivoDeDados.Contains("lansaro.mdf") Then
            config.fnSalvaConfig("config", "OEM", "lansaro")
            config.fnSalvaConfig("config", "dbType", "MSSqlServer")
            Preferencias.TipoDatabase = tipoBanco.MSSqlServer
        Else
            'gera config = lansaro, mdb
            config.fnSalvaConfig("config", "OEM", "lansaro")
            config.fnSalvaConfig("config", "dbType", "MSAccess")
            Preferencias.TipoDatabase = tipoBanco.MSAccess
        End If
        ' dbFile is saved on every branch, even when the file does not exist.
        ' fnCarregaConfigurações then reloads the settings.
        config.fnSalvaConfig("config", "dbFile", ArquivoDeDados)
        fnCarregaConfigurações()
    End Function

    ''' <summary>
    ''' Prepares SQL Server Express. It rewrites the file paths in a startup-folder script, runs
    ''' that script with osql, and applies serverConfig.out with sac. Each external run is waited on
    ''' with WaitForExit.
    ''' </summary>
    Public Function fnAlteracaoArquivos() As Boolean
        ' gn.sql must be present even when the update script atScrp.sql is the one that runs.
        If File.Exists(Application.StartupPath & "\gn.sql") Then
            ' The text holds the data file's path. With no lansaro.mdf in its folder, the
            ' creation script gn.sql runs. Otherwise the update script atScrp.sql runs.
            If Not File.Exists(txtArquivoDeDados.Text.Substring(0, Math.Max(0, txtArquivoDeDados.Text.LastIndexOf("\"))) & "\lansaro.mdf") Then
                If Me.fnAlteraScript(Application.StartupPath & "\gn.sql") Then
                    Try
                        ' Connects to the local sqlexpress instance's master database. WaitForExit
                        ' blocks the form until osql ends. If the executable can't be started, the
                        ' message is shown and the code goes on to the server settings step.
                        Process.Start(Environment.GetEnvironmentVariable("PROGRAMFILES") & "\Microsoft SQL Server\90\Tools\Binn\oSql.exe", "-S localhost\sqlexpress -d master -U sa -P <DB_PASSWORD> -i """ & Application.StartupPath & "\gn.sql""").WaitForExit()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Erro")
                    End Try
                Else
                    MsgBox("Arquivo de script não configurado!", MsgBoxStyle.Critical, "Erro")
                End If

            Else

                If Me.fnAlteraScript(Application.StartupPath & "\atScrp.sql") Then
                    Try
                        Process.Start(Environment.GetEnvironmentVariable("PROGRAMFILES") & "\Microsoft SQL Server\90\Tools\Binn\oSql.exe", "-S localhost\sqlexpress -d master -U sa -P <DB_PASSWORD> -i """ & Application.StartupPath & "\atScrp.sql""").WaitForExit()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Erro")
                    End Try

                Else
                    MsgBox("Arquivo de script não configurado!", MsgBoxStyle.Critical, "Erro")
                End If

            End If
        Else
            MsgBox("Arquivo de script não encontrado!", MsgBoxStyle.Critical, "Erro")
        End If

        ' Runs whether or not the script step above succeeded.
        If File.Exists(Application.StartupPath & "\serverConfig.out") Then
            Try
                Process.Start(Environment.GetEnvironmentVariable("PROGRAMFILES") & "\Microsoft SQL Server\90\Shared\sac.exe", " in """ & Application.StartupPath & "\serverConfig.out"" -F -N").WaitForExit()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Erro")

            End Try
        Else
            MsgBox("Arquivo de configurações não encontrado!", MsgBoxStyle.Critical, "Erro")

        End If

    End Function

    ''' <summary>
    ''' Rewrites a script so its data and log paths point at the chosen data folder. It returns True
    ''' only when the rewritten text was saved.
    ''' </summary>
    Public Function fnAlteraScript(ByVal localDoScript As String) As Boolean
        Try
            Dim caminhoDB As String
            ' The data file's folder: "D:\dados\lansaro.mdf" gives "D:\dados".
            caminhoDB = txtArquivoDeDados.Text.Substring(0, Math.Max(0, txtArquivoDeDados.Text.LastIndexOf("\")))
            ' Drops a trailing backslash so the appended "\lansaro.mdf" is not doubled. A text with
            ' no backslash gives an empty folder, which makes Substring fail, and the Catch
            ' returns False.
            If caminhoDB.Substring(caminhoDB.Length - 1) = "\" Then
                caminhoDB = caminhoDB.Substring(0, caminhoDB.Length - 1)
            End If
            ' Doubles single quotes so the folder stays valid inside a SQL string literal. For
            ' example, "D:\it's" becomes "D:\it''s".
            caminhoDB = caminhoDB.Replace("'", "''")
            ' The untouched copy is made only on the first call, and every later call reads from
            ' it.
            If Not File.Exists(localDoScript & ".orig") Then
                File.Copy(localDoScript, localDoScript & ".orig")
            End If
            Dim defScript As String = fnGetFileContents(localDoScript & ".orig")

            ' Binary compare makes this case-sensitive, so only the exact placeholder paths are
            ' replaced. The placeholders are read from a saved copy of the original script, so a
            ' later run with another folder still finds them.
            defScript = Replace(defScript, "d:\lansaro\lansaro.mdf", caminhoDB & "\lansaro.mdf", 1, -1, CompareMethod.Binary)
            defScript = Replace(defScript, "d:\lansaro\lansaro_log.ldf", caminhoDB & "\lansaro_log.ldf", 1, -1, CompareMethod.Binary)

            ' Overwrites the script itself, because fnSalvaArquivo is called without append.
            fnAlteraScript = fnSalvaArquivo(defScript, localDoScript)
        Catch ex As Exception
            fnAlteraScript = False
        End Try
    End Function

    ''' <summary>
    ''' Lets the user pick an .mdb or .mdf file. It normalizes slashes and saves the path with
    ''' SaveSetting. That stores it in the current user's VB program-settings area of the registry.
    ''' </summary>
    Private Sub btnAbrirArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbrirArquivo.Click
        OpenFileDialog1.DefaultExt = "mdb"
        ' Pre-fills the name box with a wildcard pattern. FilterIndex 1 starts the dialog on the
        ' Access filter.
        OpenFileDialog1.FileName = "*.mdf;*.mdb"
        OpenFileDialog1.Filter = "Arquivo de dados Access (*.mdb)|*.mdb|Arquivo de dados SqlServer (*.mdf)|*.mdf"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.ShowReadOnly = True
        OpenFileDialog1.ReadOnlyChecked = True
        Dim retorno As DialogResult = OpenFileDialog1.ShowDialog
        If retorno = DialogResult.OK Then
            txtArquivoDeDados.Text = OpenFileDialog1.FileName.Replace("/", "\")
            SaveSetting("AssistenteGravadorIP", "Configuracoes", "LocalGravacoes", txtArquivoDeDados.Text)
            ' Nothing in this file hides lblReparar again if the path later stops being an .mdb.
            If txtArquivoDeDados.Text.ToLower.Contains(".mdb") Then
                lblReparar.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes strData to FullPath, replacing the file unless append is True. Any error returns
    ''' False without reporting it.
    ''' </summary>
    Function fnSalvaArquivo(ByVal strData As String, ByVal FullPath As String, Optional ByVal ErrInfo As String = "", Optional ByVal append As Boolean = False) As Boolean
        Dim bAns As Boolean = False
        Dim objReader As StreamWriter
        Try
            objReader = New StreamWriter(FullPath, append)
            objReader.Write(strData)
            objReader.Close()
            bAns = True
        Catch
        End Try
        Return bAns
    End Function

    ''' <summary>
    ''' Enables Next and advances the wizard one page.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Wizard1.NextEnabled = True
        Wizard1.Next()
    End Sub

    ''' <summary>
    ''' Runs the table checks in a fixed order: contacts, ramal, usuarios, the admin permission,
    ''' then pas. fnPasso5 runs this before adding the tbAcRamal and email tables.
    ''' </summary>
    Sub sbProcessaBanco()
        'verificação e alteração dos banco de dados. Versões antigas ou caso a instalação da nova versão falhe em algum momento.

        sbAlteraTbContatos()
        sbAlteraTabelaRamal()
        sbAlteraTabelaUsuarios()
        fnPermiteAdminBaixarLigacao()
        sbAlteraTabelaPas()
    End Sub


    ''' <summary>
    ''' Saves the typed path to the same setting as btnAbrirArquivo_Click. Any error is ignored.
    ''' </summary>
    Private Sub txtArquivoDeDados_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            SaveSetting("AssistenteGravadorIP", "Configuracoes", "LocalGravacoes", txtArquivoDeDados.Text)

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the box switches to manual entry. The text becomes editable and selected, and the
    ''' manual-entry box is checked.
    ''' </summary>
    Private Sub txtArquivoDeDados_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArquivoDeDados.Click
        txtArquivoDeDados.SelectAll()
        txtArquivoDeDados.Enabled = True
        chkDigitarManualmente.Checked = True
        txtArquivoDeDados.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Shows lblReparar as soon as the typed text contains ".mdb", in any case.
    ''' </summary>
    Private Sub txtArquivoDeDados_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtArquivoDeDados.KeyUp
        If txtArquivoDeDados.Text.ToLower.Contains(".mdb") Then
            lblReparar.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Next is enabled only while a path is entered, so fnPasso2 normally receives non-empty text.
    ''' </summary>
    Private Sub txtArquivoDeDados_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArquivoDeDados.TextChanged
        If txtArquivoDeDados.Text = "" Then
            Wizard1.NextEnabled = False
        Else
            Wizard1.NextEnabled = True
        End If
    End Sub
End Class
