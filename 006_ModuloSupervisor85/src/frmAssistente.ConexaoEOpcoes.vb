Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class frmAssistente
    Inherits System.Windows.Forms.Form

    'CONFIRMAR ADMIN SENHA CORRETA

#Region " Códigos do assistente "

    ''' <summary>
    ''' Makes sure usuarios has an admin row. If an admin row holds one specific senha literal, that
    ''' senha is rewritten to another fixed value and sbAlteraTabelaUsuarios runs. If there is no
    ''' admin row, one is inserted with every permission column set.
    ''' </summary>
    Public Function fnAlteraConfereAdmin()
        Debug.Print("fnAlteraConfereAdmin")
        Dim cn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Dim cmd2 As OleDbCommand
        Dim adaptador As New OleDbDataAdapter

        Dim rs As OleDbDataReader
        Dim rs1 As OleDbDataReader
        Dim rs2 As OleDbDataReader
        Dim textoSQL As String
        Dim textoSQL2 As String
        Try
            cn.ConnectionString = ConexaoGeral
            cn.Open()
            ' This only tests whether an admin row exists. The senha is checked by the next query.
            cmd = New OleDbCommand("select usuario FROM [usuarios] WHERE usuario='admin'", cn)

            rs = cmd.ExecuteReader

            If rs.HasRows Then

                ' Matches only when the stored senha equals this exact literal. An admin with any
                ' other senha is left untouched.
                cmd1 = New OleDbCommand("select senha,usuario FROM [usuarios] WHERE usuario='admin' and senha='d41d8cd98f00b204e9800998ecf8427e'", cn)

                rs1 = cmd1.ExecuteReader

                If rs1.Read Then


                    Try

                        textoSQL2 = "update usuarios set "
                        textoSQL2 = textoSQL2 + "senha='DA39A3EE5E6B4B0D3255BFEF95601890AFD80709' where usuario='admin'"

                        cmd = New OleDbCommand(textoSQL2, cn)

                        ' cmd now holds the UPDATE, so the Dispose below releases this command
                        ' rather than the first SELECT. The reader is closed at once because an
                        ' UPDATE returns no rows.
                        rs2 = cmd.ExecuteReader
                        rs2.Close()
                    Catch ex2 As Exception
                        ' A failed update is reported, but the closes and sbAlteraTabelaUsuarios
                        ' below still run.
                        MsgBox(ex2.Message, MsgBoxStyle.Exclamation)
                    End Try

                Else

                End If

                rs1.Close()
                cmd.Dispose()
                cmd1.Dispose()
                rs.Close()
                ' Reached only when an admin row already existed. A freshly inserted admin skips
                ' this table change.
                sbAlteraTabelaUsuarios()

            Else

                ' The Access path is chosen when "mdb" appears anywhere in the lowercased
                ' connection string. Access gets True literals and the other path gets 1.
                If ConexaoGeral.ToLowerInvariant().Contains("mdb") Then


                    textoSQL = "Insert into usuarios( "
                    textoSQL = textoSQL + "nome,"
                    textoSQL = textoSQL + "usuario,"
                    textoSQL = textoSQL + "senha,"
                    textoSQL = textoSQL + "baixar_ligacoes,"
                    textoSQL = textoSQL + "configurar,"
                    textoSQL = textoSQL + "configurar_pas,"
                    textoSQL = textoSQL + "excluir_ligacoes,"
                    textoSQL = textoSQL + "listar_contatos,"
                    textoSQL = textoSQL + "visualizar_contatos,"
                    textoSQL = textoSQL + "visualizar_relatorios"
                    textoSQL = textoSQL + ") values ("

                    textoSQL = textoSQL + "'Usuario administrador',"
                    textoSQL = textoSQL + "'admin',"
                    textoSQL = textoSQL + "'DA39A3EE5E6B4B0D3255BFEF95601890AFD80709',"
                    ' Appending the Boolean True with & produces the text "True", so the value
                    ' list ends like "...,True,True)".
                    textoSQL = textoSQL & True & ","
                    textoSQL = textoSQL & True & ","
                    textoSQL = textoSQL & True & ","
                    textoSQL = textoSQL & True & ","
                    textoSQL = textoSQL & True & ","
                    textoSQL = textoSQL & True & ","
                    textoSQL = textoSQL & True & ")"

                    cmd2 = New OleDbCommand(textoSQL, cn)

                    Try
                        rs2 = cmd2.ExecuteReader
                        rs2.Close()
                    Catch

                        ' If the ten-column insert fails, it is retried with nine columns, leaving
                        ' out visualizar_relatorios. A second failure is swallowed without any
                        ' message.
                        textoSQL = "Insert into usuarios( "
                        textoSQL = textoSQL + "nome,"
                        textoSQL = textoSQL + "usuario,"
                        textoSQL = textoSQL + "senha,"
                        textoSQL = textoSQL + "baixar_ligacoes,"
                        textoSQL = textoSQL + "configurar,"
                        textoSQL = textoSQL + "configurar_pas,"
                        textoSQL = textoSQL + "excluir_ligacoes,"
                        textoSQL = textoSQL + "listar_contatos,"
                        textoSQL = textoSQL + "visualizar_contatos"
                        textoSQL = textoSQL + ") values ("

                        textoSQL = textoSQL + "'Usuario administrador',"
                        textoSQL = textoSQL + "'admin',"
                        textoSQL = textoSQL + "'DA39A3EE5E6B4B0D3255BFEF95601890AFD80709',"
                        textoSQL = textoSQL & True & ","
                        textoSQL = textoSQL & True & ","
                        textoSQL = textoSQL & True & ","
                        textoSQL = textoSQL & True & ","
                        textoSQL = textoSQL & True & ","
                        textoSQL = textoSQL & True & ")"

                        Try
                            cmd2 = New OleDbCommand(textoSQL, cn)
                            rs2 = cmd2.ExecuteReader
                            rs2.Close()
                        Catch
                        End Try

                    End Try

                Else

                    ' Same insert for the non-mdb connection, with the permission flags written as
                    ' 1. Any failure here is also swallowed.
                    textoSQL = "Insert into usuarios( "
                    textoSQL = textoSQL + "nome,"
                    textoSQL = textoSQL + "usuario,"
                    textoSQL = textoSQL + "senha,"
                    textoSQL = textoSQL + "baixar_ligacoes,"
                    textoSQL = textoSQL + "configurar,"
                    textoSQL = textoSQL + "configurar_pas,"
                    textoSQL = textoSQL + "excluir_ligacoes,"
                    textoSQL = textoSQL + "listar_contatos,"
                    textoSQL = textoSQL + "visualizar_contatos,"
                    textoSQL = textoSQL + "visualizar_relatorios"
                    textoSQL = textoSQL + ") values ("

                    textoSQL = textoSQL + "'Usuario administrador',"
                    textoSQL = textoSQL + "'admin',"
                    textoSQL = textoSQL + "'DA39A3EE5E6B4B0D3255BFEF95601890AFD80709',"
                    textoSQL = textoSQL & 1 & ","
                    textoSQL = textoSQL & 1 & ","
                    textoSQL = textoSQL & 1 & ","
                    textoSQL = textoSQL & 1 & ","
                    textoSQL = textoSQL & 1 & ","
                    textoSQL = textoSQL & 1 & ","
                    textoSQL = textoSQL & 1 & ")"

                    Try

                        cmd2 = New OleDbCommand(textoSQL, cn)

                        rs2 = cmd2.ExecuteReader
                        rs2.Close()

                    Catch

                    End Try


                End If

            End If


            ' The connection is closed on both the success path and the error path.
            cn.Close()
        Catch ex As Exception
            cn.Close()
            ' This test depends on the provider's error text containing this Portuguese phrase. A
            ' message in another language goes to the generic branch instead.
            If ex.Message.Contains("encontrou a tabela") Then

                MsgBox("Atenção. O arquivo de dados parece estar corrompido ou danificado. Favor entrar em contato com o suporte técnico.", MsgBoxStyle.Information)

                ' Either answer ends the whole process with End. Yes first opens the support page
                ' in the default browser.
                If MsgBox("Deseja abrir a página de suporte técnico na internet agora?", MsgBoxStyle.YesNo, "Módulo supervisor - Pedido de suporte") = MsgBoxResult.Yes Then

                    Dim p As New Process
                    Process.Start("http://www.suporte.example/conteudo.php?suporte-tecnico&text=21")
                    End
                Else
                    End
                End If
            Else
                ' Other errors are only shown. The method returns normally and callers such as
                ' fnCarregaLogin carry on.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End If
        End Try

    End Function

    ''' <summary>
    ''' The typed password is hashed with fnPegaValorHash and compared with the stored senha. Next
    ''' is enabled only for a valid user who also has the "configurar" permission.
    ''' </summary>
    Private Sub cmdVerificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVerificar.Click
        Debug.Print("cmdVerificar_Click")
        Dim senhaCript As String = ""

        senhaCript = fnPegaValorHash(txtSenhaConfiguração.Text)

        ' A valid user without that permission gets no message, and Next stays as it was.
        If fnValidaUsuario(ddlLoginUsuarios.Text, senhaCript) Then

            ' Disabling Verificar locks this login in until ddlLoginUsuarios_SelectedIndexChanged
            ' enables it again.
            If fnVerificaPermissaoUsuario("configurar", ddlLoginUsuarios.Text) Then
                Wizard1.NextEnabled = True
                cmdVerificar.Enabled = False
            End If

        Else
            ' The text is selected so the next keystroke replaces the wrong password.
            MsgBox("Senha inválida", MsgBoxStyle.Exclamation, "Supervisor 8.5 (Acesso)")
            txtSenhaConfiguração.SelectAll()
            txtSenhaConfiguração.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when some row matches both usuario and the already-hashed senha. On any error
    ''' it shows the message and returns False.
    ''' </summary>
    Public Function fnValidaUsuario(ByVal Usuario As String, ByVal senha As String) As Boolean
        Debug.Print("fnValidaUsuario")
        Dim cn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim adaptador As New OleDbDataAdapter

        Dim rs As OleDbDataReader
        Dim valida As Boolean
        Try
            cn.ConnectionString = ConexaoGeral
            cn.Open()
            ' OleDb binds ? markers by position, so the AddWithValue calls must stay in usuario,
            ' senha order. The parameter names are not used.
            cmd = New OleDbCommand("select id FROM [usuarios] WHERE usuario=? and senha=?", cn)
            cmd.Parameters.AddWithValue("@usuario", Usuario)
            cmd.Parameters.AddWithValue("@senha", senha)
            rs = cmd.ExecuteReader
            ' One matching row is enough, and valida stays False otherwise.
            If rs.Read Then
                valida = True
            End If

            rs.Close()
            cn.Close()
        Catch ex As Exception
            cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return valida
    End Function


#End Region

    ''' <summary>
    ''' Fills ddlListaServidores with the SQL Servers that SQL-DMO finds on the network. If listing
    ''' fails, the user is asked to type a server name.
    ''' </summary>
    Private Function fnPegaServidores() As Boolean

        Try
            Dim oApp As New SQLDMO.Application
            Dim i As Long
            Dim nlist As SQLDMO.NameList
            Dim sPath As String = Nothing

            ' The SQL-DMO NameList is 1-based, so the loop runs from 1 to Count.
            nlist = oApp.ListAvailableSQLServers

            For i = 1 To nlist.Count
                ' Names are uppercased and the instance suffix removed. For example,
                ' "pc1\sqlexpress" becomes "PC1", because cmdVerificaConexao_Click adds
                ' "\sqlexpress" back itself.
                ddlListaServidores.Items.Add(Replace(UCase(nlist(i)), "\SQLEXPRESS", ""))
            Next i

            ' When no server is found, "(LOCAL)" is offered as the only choice.
            If nlist.Count = 0 Then
                ddlListaServidores.Items.Add("(LOCAL)")
            End If

            fnPegaServidores = True


            If ddlListaServidores.Items.Count = 0 Then

                cmdVerificaConexao.Enabled = False
                Dim s As String = InputBox("A listagem dos servidores na rede falhou, por favor indique abaixo o nome do servidor de gravação que será supervisionado ex. LANSARO-E1-00000.", "Supervisor 8.5 - Configuração manual", "(LOCAL)")
                If Not ddlListaServidores.Items.Contains("(LOCAL)") Then
                    ddlListaServidores.Items.Add(s)
                End If
            End If

            cmdVerificaConexao.Enabled = True


        Catch ex As Exception
            ' On failure the reason goes to lblOperacaoAtual. The typed name is added only if the
            ' list does not already contain "(LOCAL)".
            fnPegaServidores = False
            lblOperacaoAtual.Text = ex.Message

            Dim s As String = InputBox("A listagem dos servidores na rede falhou, por favor indique abaixo o nome do servidor de gravação que será supervisionado ex. LANSARO-E1-00000.", "Supervisor 8.5 - Configuração manual", "(LOCAL)")
            If Not ddlListaServidores.Items.Contains("(LOCAL)") Then
                ddlListaServidores.Items.Add(s)
            End If
        End Try

    End Function

    Private Function fnCarregaOSQL(ByVal FILE_NAME As String)
        Dim TextLine As String

        Dim sr As StreamReader = File.OpenText(FILE_NAME)

        TextLine = sr.ReadLine()
        sr.Close()

    End Function

    ''' <summary>
    ''' Returns the whole file as one string. Any error, such as a missing file, yields "", which
    ''' looks the same as an empty file.
    ''' </summary>
    Public Function fnGetFileContents(ByVal FullPath As String) As String

        Try
            Dim strContents As String
            Dim objReader As StreamReader
            objReader = New StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Tests a connection to the chosen server's SQLEXPRESS instance. On success it keeps the
    ''' server name, loads the login list and saves the server to the config file. On failure Next
    ''' is disabled.
    ''' </summary>
    Private Sub cmdVerificaConexao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerificaConexao.Click
        Me.Cursor = Cursors.WaitCursor

        Dim cn As OleDbConnection
        Dim adaptador As New OleDbDataAdapter
        Try
            ' The catalog is the data file's name without ".mdf". For example, server "PC1" with
            ' "C:\dados\base.mdf" gives Data Source "PC1\sqlexpress" and Initial Catalog "base".
            cn = New OleDbConnection("Provider=sqloledb;Data Source=" & ddlListaServidores.Text & "\sqlexpress;Initial Catalog=" & Replace(fnPegaNomeDB(txtArquivoDeDados.Text), ".mdf", "") & ";User ID=gravador;Password=SENHA_DO_BANCO;")
            cn.Open()
            Wizard1.NextEnabled = True
            Me.Cursor = Cursors.Default
            MsgBox("Conexão ok")
            ' The name is stored before fnCarregaLogin runs, which loads the configuration and the
            ' login list.
            SqlServerName = ddlListaServidores.Text
            ServerSelecionado = SqlServerName
            cn.Close()
            fnCarregaLogin()
            ' frmAssistente_Load reads this ServerName entry back into the server list text.
            config.fnSalvaConfig("config", "ServerName", SqlServerName)

        Catch ex As Exception
            Wizard1.NextEnabled = False
            Me.Cursor = Cursors.Default
            MsgBox("Conexão falhou")
            ' With a single server listed, a failure clears the list, so the user has to search
            ' again before retrying.
            If ddlListaServidores.Items.Count = 1 Then
                ddlListaServidores.Items.Clear()
                Me.Cursor = Cursors.Default
                Wizard1.NextEnabled = False
                Exit Sub
            End If




            ' If the list was already empty, End exits the whole program after the message.
            If ddlListaServidores.Items.Count = 0 Then
                Me.Cursor = Cursors.Default
                MsgBox("Não foi encontrado nenhum servidor de gravação, por favor verifique o se o firewall deste equipamento esta bloqueando ou se o serviço SQLServer esta ativo no gravador.")
                End
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash. For example, "C:\dados\base.mdf" gives
    ''' "base.mdf". A path with no backslash makes LastIndexOf return -1, so the whole string comes
    ''' back.
    ''' </summary>
    Public Function fnPegaNomeDB(ByVal caminho As String) As String
        Try

            ' A Nothing path throws here, and the empty Catch makes the function return Nothing.
            Dim sResult As String = caminho.Substring(caminho.LastIndexOf("\") + 1)
            Return sResult
        Catch

        End Try
    End Function

    ''' <summary>
    ''' Clicking an empty login list enables Next, so the wizard can continue without choosing a
    ''' login.
    ''' </summary>
    Private Sub ddlLoginUsuarios_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ddlLoginUsuarios.MouseClick
        If ddlLoginUsuarios.Items.Count = 0 Then
            ddlLoginUsuarios.SelectedItem = 0
            Wizard1.NextEnabled = True
        End If
    End Sub

    Private Sub ddlLoginUsuarios_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ddlLoginUsuarios.MouseUp

    End Sub

    ''' <summary>
    ''' On the Login page, picking another user means verifying again: Verificar is re-enabled and
    ''' Next is turned off.
    ''' </summary>
    Private Sub ddlLoginUsuarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlLoginUsuarios.SelectedIndexChanged
        If CType(Wizard1.SelectedPage, Control).Name = "Login" Then


            cmdVerificar.Enabled = True
            Wizard1.NextEnabled = False


        End If
    End Sub

    ''' <summary>
    ''' Enter runs the same check as the button. The handler ignores sender and e, so passing
    ''' Nothing is harmless.
    ''' </summary>
    Private Sub txtSenhaConfiguração_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSenhaConfiguração.KeyUp
        If e.KeyCode = Keys.Enter Then
            cmdVerificar_Click(Nothing, Nothing)
        End If
        txtSenhaConfiguração.Focus()
    End Sub

    Private Sub txtSenhaConfiguração_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSenhaConfiguração.TextChanged

    End Sub

    ''' <summary>
    ''' When unchecked, the instance name is read-only and its labels are dimmed.
    ''' </summary>
    Private Sub chkAtivaInstancia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAtivaInstancia.CheckedChanged
        If chkAtivaInstancia.Checked = False Then
            txtNomeInstancia.ReadOnly = True

            lblNomeInstancia.Enabled = False
            lblInfoNomeInstancia.Enabled = False
        Else
            txtNomeInstancia.ReadOnly = False
            lblInfoNomeInstancia.Enabled = True
            lblNomeInstancia.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each of these options writes its new state under HKLM
    ''' Software\gravador\&lt;NomeInstancia&gt;\CONFIG as soon as it toggles. Load checking these
    ''' boxes from Preferencias also triggers the write.
    ''' </summary>
    Private Sub chkAvisoBina_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAvisoBina.CheckedChanged

        If chkAvisoBina.Checked Then
            fnEscreveNoRegistro(RegistryHive.LocalMachine, "Software\gravador\" & NomeInstancia & "\CONFIG", "ExibirAvisoBina", True)
        Else
            fnEscreveNoRegistro(RegistryHive.LocalMachine, "Software\gravador\" & NomeInstancia & "\CONFIG", "ExibirAvisoBina", False)
        End If

    End Sub

    Private Sub chkJanelaFundoTransparente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJanelaFundoTransparente.CheckedChanged
        If chkJanelaFundoTransparente.Checked Then
            fnEscreveNoRegistro(RegistryHive.LocalMachine, "Software\gravador\" & NomeInstancia & "\CONFIG", "HabilitaTransparencia", True)
        Else
            fnEscreveNoRegistro(RegistryHive.LocalMachine, "Software\gravador\" & NomeInstancia & "\CONFIG", "HabilitaTransparencia", False)
        End If
    End Sub

    Private Sub chkCopiarAntesDeTocar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCopiarAntesDeTocar.CheckedChanged
        If chkCopiarAntesDeTocar.Checked Then
            fnEscreveNoRegistro(RegistryHive.LocalMachine, "Software\gravador\" & NomeInstancia & "\CONFIG", "CopiarAntesDeTocar", True)
        Else
            fnEscreveNoRegistro(RegistryHive.LocalMachine, "Software\gravador\" & NomeInstancia & "\CONFIG", "CopiarAntesDeTocar", False)
        End If
    End Sub

    ''' <summary>
    ''' Manual entry unlocks the data file box and shows it white. Otherwise the box is disabled,
    ''' read-only and silver.
    ''' </summary>
    Private Sub chkDigitarManualmente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDigitarManualmente.CheckedChanged
        If chkDigitarManualmente.CheckState = CheckState.Checked Then
            txtArquivoDeDados.Enabled = True
            txtArquivoDeDados.BackColor = Color.White
            txtArquivoDeDados.ReadOnly = False
        Else
            txtArquivoDeDados.BackColor = Color.Silver
            txtArquivoDeDados.Enabled = False
            txtArquivoDeDados.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Works only for .mdb paths. The shared connection is closed so the file can be compacted, the
    ''' worker animates the bar, and fixmdb runs on the UI thread.
    ''' </summary>
    Private Sub lblReparar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReparar.Click
        If txtArquivoDeDados.Text.ToLower.Contains(".mdb") Then
            PgrReparar.Visible = True
            ' Lets the progress bar appear before the blocking repair starts.
            Application.DoEvents()

            conexao.Close()
            Me.BackgroundWorker1.RunWorkerAsync()

            ' reparado becomes True whether the repair succeeds or fails, so later clicks skip
            ' fixmdb while it stays True. Setting it is also what ends the worker's loop.
            If reparado = False Then
                If fixmdb(txtArquivoDeDados.Text) Then
                    reparado = True
                    BackgroundWorker1.CancelAsync()
                    PgrReparar.Value = PgrReparar.Maximum
                    lblReparar.Text = "Reparado/compactado OK"
                Else
                    reparado = True
                    BackgroundWorker1.CancelAsync()
                    PgrReparar.Value = PgrReparar.Maximum
                    lblReparar.Text = "Erro ao reparar/compactar"
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Compacts the Jet file into a temporary copy beside it, copies that over the original, then
    ''' deletes the copy. Errors are shown in a message box and return False.
    ''' </summary>
    Public Function fixmdb(ByVal path As String) As Boolean
        Dim fi As New IO.FileInfo(path)
        Dim nn As String = fi.Name
        ' The temporary name appends "_compacted" plus the extension. For example, "C:\d\base.mdb"
        ' becomes "C:\d\base.mdb_compacted.mdb".
        Dim tmp As String = path.Replace(nn, nn + "_compacted" + fi.Extension)
        Dim motorJet As New JRO.JetEngine
        Try
            ' Both connection strings carry the database password. The destination also sets
            ' Engine Type 5 as its file format.
            motorJet.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                          path & _
                          ";Jet OLEDB:Database Password=SENHA_DO_ARQUIVO", _
           "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                          tmp & _
                          ";Jet OLEDB:Engine Type=5" & _
                          ";Jet OLEDB:Database Password=SENHA_DO_ARQUIVO")
            ' The original is overwritten only after CompactDatabase has returned without error.
            IO.File.Copy(tmp, path, True)
            IO.File.Delete(tmp)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reports a growing counter until reparado is True, then reports 100. Values past the bar's
    ''' Maximum make the assignment in ProgressChanged throw, and that exception is swallowed.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            Dim i As Integer

            Do Until reparado = True
                i = i + 1
                ' SpinWait busy-loops instead of sleeping, so each step's length depends on CPU
                ' speed.
                Thread.SpinWait(100000000)
                Me.BackgroundWorker1.ReportProgress(i)

            Loop

            Me.BackgroundWorker1.ReportProgress(100)

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Out-of-range values are discarded by the empty Catch, so the bar keeps its last valid value.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

        Try
            Me.PgrReparar.Value = e.ProgressPercentage


        Catch

        End Try
    End Sub

    ''' <summary>
    ''' The bar is shown full once the worker ends, whatever the repair result.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            PgrReparar.Value = PgrReparar.Maximum
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Handles lblPesquisarServidoresRede. The DoEvents calls repaint the status label before and
    ''' after the fnPasso7 search.
    ''' </summary>
    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPesquisarServidoresRede.Click
        lblOperacaoAtual.Visible = True
        Application.DoEvents()
        fnPasso7()
        Application.DoEvents()

    End Sub

    Private Sub ddlUsuarioBloqueio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Saves the ramal and telefone typed for the chosen user.
    ''' </summary>
    Private Sub cmdAplicarBloqueioUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAplicarBloqueioUsuario.Click

        ' Doubling single quotes keeps each value inside its SQL literal. For example, "O'Brien"
        ' becomes 'O''Brien'. The user name is trimmed first.
        Dim SQL As String = "update usuarios set ramal='" & Replace(txtRamalBloqueio.Text, "'", "''") & "',telefone='" & Replace(txtTelefoneBloqueio.Text, "'", "''") & "' where usuario = '" & Replace(Trim(ddlUsuarioBloqueio.Text), "'", "''") & "';"
        fnExecSqlReader(SQL, ConexaoGeral)
    End Sub
End Class
