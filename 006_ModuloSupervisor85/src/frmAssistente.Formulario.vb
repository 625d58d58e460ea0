' Runs a multi-page setup wizard on top of the main window. On load it reads the saved data file
' and server name from the config, sets the form's controls from the preferences and opens an OLE
' DB connection when a data file is known. A single page-switch handler first enables or disables
' Next from the data-file text, then acts on the page name and on the new page index, calling the
' step routines. Closing the wizard re-enables the main form and, when transparency is on,
' restores its opacity. The GroupBox1 helpers clear bindings on its controls, or enable, disable
' or blank its TextBox and MaskedTextBox children.
Imports Microsoft.Win32

Partial Public Class frmAssistente
    Inherits System.Windows.Forms.Form

    Private Sub frmAssistente_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmPrincipal.Enabled = True
        frmPrincipal.NotifyIcon1.Dispose()

        ' Thread.Start throws if the thread was already started, and the empty Catch swallows
        ' that, so closing does not fail when the receive thread is already running.
        Try
            frmPrincipal.receiveThread.Start()
        Catch
        End Try

        If Preferencias.HabilitaTransparencia = True Then
            ' Undoes the 0.7 opacity that Load applies to the main form while the wizard is open.
            frmPrincipal.Opacity = 1
        End If

        subform = False

        ' If ConfigInstancia.ini names no data file (dbFile, which the wizard's apply step writes), End stops the whole
        ' process at once, so closing the wizard before a database is set up exits the program.
        If config.fnObtemConfig("config", "dbfile") = "" Then
            End
        End If
    End Sub

    Private Sub frmAssistente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then Me.Close()

        ' F10 turns on Next and makes the data-file box editable, skipping the file-name checks
        ' that AfterSwitchPages applies.
        If e.KeyCode = Keys.F10 Then
            Wizard1.NextEnabled = True
        End If

        If e.KeyCode = Keys.F10 Then
            txtArquivoDeDados.ReadOnly = False
        End If
    End Sub

    Private Sub frmAssistente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Debug.Print("")
        Debug.Print(" --INICIO-- ")
        Debug.Print("frmAssistente_Load")

        Dim i As Long

        If Preferencias.HabilitaTransparencia = True Then
            frmPrincipal.Opacity = 0.7
        End If

        'Detecta Idioma
        linguagem = System.Globalization.CultureInfo.CurrentCulture.Name
        ' Only "pt-BR" relabels the wizard buttons; every other culture keeps the control's
        ' default captions.
        Select Case linguagem

            Case "pt-BR"
                Wizard1.CancelText = "Cancelar"
                Wizard1.NextText = "Avançar >"
                Wizard1.BackText = "< Anterior"

            Case "us-EN"

        End Select

        ArquivoDeDados = config.fnObtemConfig("config", "dbfile")
        ddlListaServidores.Text = config.fnObtemConfig("config", "Servername")

        txtArquivoDeDados.Text = ArquivoDeDados

        ' A MultiSite value of "0" or empty means no instance; any other value ticks the box and
        ' shows the stored instance name.
        If MultiSite = "0" Or MultiSite = "" Then
            chkAtivaInstancia.Checked = False
            lblInfoNomeInstancia.Enabled = False
            lblNomeInstancia.Enabled = False
        Else
            chkAtivaInstancia.Checked = True
            txtNomeInstancia.Text = NomeInstancia
            lblInfoNomeInstancia.Enabled = True
            lblNomeInstancia.Enabled = True
        End If

        If Preferencias.HabilitaTransparencia = True Then chkJanelaFundoTransparente.Checked = True
        If Preferencias.ExibirAvisoBina = True Then chkAvisoBina.Checked = True
        If Preferencias.CopiarAntesDeTocar = True Then chkCopiarAntesDeTocar.Checked = True

        ' Offers line counts 1 to 128, and SelectedIndex 1 selects the second item, so the default
        ' is 2 lines, which step 9 passes to sbConfiguraPas.
        For i = 1 To 128
            ddlQtdLinhas.Items.Add(i)
        Next

        ddlQtdLinhas.SelectedIndex = 1

        ' Opens the connection only when a data file is configured. On failure it tries to close
        ' it and swallows both errors, so Load goes on with the connection possibly closed.
        If ArquivoDeDados <> "" Then
            Try
                nomeTabelaPrincipal = "usuarios"
                conexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ArquivoDeDados + ";Persist Security Info=True;Jet OLEDB:Database Password=<DB_PASSWORD>"
                conexao.Open()
            Catch
                Try
                    conexao.Close()
                Catch
                End Try
            End Try
        End If

        ' These run even when no connection was opened.
        fnPegaUsuariosGrid()
        fnLimpaControles()
        fnDesativaBotoes()

    End Sub

    ''' <summary>
    ''' Builds a new DataSet on each call, replacing the grid's previous source, with columns shown
    ''' as Login and Descrição sorted by nome. It reads through ConexaoGeral, not the conexao opened
    ''' in Load.
    ''' </summary>
    Sub fnPopulaDataAdapterEDataSet()
        Dim strSQL As String = "select usuario as [Login],"
        strSQL = strSQL + "nome as [Descrição] "
        strSQL = strSQL + " from usuarios order by nome asc"

        'Initialize the DataSet.
        dsUsuario = New DataSet

        'Initialize the DataAdapter.
        daUsuario = New OleDb.OleDbDataAdapter(strSQL, ConexaoGeral)

        'Fill the DataSet.
        daUsuario.Fill(dsUsuario, "usuarios")

        'Denominate this as the DataSource for the DataGrid control.
        DataGridView1.DataSource = dsUsuario.Tables("usuarios")
    End Sub

    Private Sub fnRemoveDataBinding()
        For Each oControl As Control In GroupBox1.Controls
            oControl.DataBindings.Clear()
        Next
    End Sub

    Sub fnDesativaControleTextbox()
        For Each oControl As Control In GroupBox1.Controls
            ' The exact type name is compared, so controls of classes derived from TextBox or
            ' MaskedTextBox are skipped.
            If oControl.GetType().ToString() = "System.Windows.Forms.TextBox" Or _
            oControl.GetType().ToString() = "System.Windows.Forms.MaskedTextBox" Then
                oControl.Enabled = False
            End If
        Next
    End Sub

    Sub fnAtivaControleTextbox()
        For Each oControl As Control In GroupBox1.Controls
            If oControl.GetType().ToString() = "System.Windows.Forms.TextBox" Or _
            oControl.GetType().ToString() = "System.Windows.Forms.MaskedTextBox" Then
                oControl.Enabled = True
            End If
        Next
    End Sub

    Sub fnLimpaControles()
        For Each oControl As Control In GroupBox1.Controls
            If oControl.GetType().ToString() = "System.Windows.Forms.TextBox" Or _
            oControl.GetType().ToString() = "System.Windows.Forms.MaskedTextBox" Then
                oControl.Text = ""
            End If
        Next
    End Sub

    Sub fnDesativaBotoes()
        cmdGravar.Enabled = False
    End Sub

    Private Sub Wizard1_AfterSwitchPages(ByVal sender As CristiPotlog.Controls.Wizard, ByVal e As CristiPotlog.Controls.Wizard.AfterSwitchPagesEventArgs) Handles Wizard1.AfterSwitchPages

        Const Bemvindo As String = "Bemvindo"
        Const ConfigDiretorio As String = "ConfigDiretorio"
        Const EscolhaServidorSqlServer As String = "EscolhaServidorSqlServer"
        Const Login As String = "Login"
        Const ConfigCanais As String = "ConfigCanais"
        Const EditaUsuarios As String = "EditaUsuarios"
        Const ConfigPermissao As String = "ConfigPermissao"
        Const BloqueioNumero As String = "BloqueioNumero"
        Const AplicandoConfiguracoes As String = "AplicandoConfiguracoes"
        Const ConfigInstancia As String = "ConfigInstancia"
        Const Finalizado As String = "Finalizado"

        ' An empty box leaves Next as it was; otherwise Next is enabled only if the lowercased
        ' text contains ".mdb" or ".mdf". For example "C:\dados\base.MDB" enables it and
        ' "base.txt" disables it. The page rules below can still override this.
        If Not String.IsNullOrEmpty(txtArquivoDeDados.Text) Then
            If Not txtArquivoDeDados.Text.ToLowerInvariant().Contains(".mdb") Then
                If Not txtArquivoDeDados.Text.ToLowerInvariant().Contains(".mdf") Then
                    Wizard1.NextEnabled = False
                Else
                    Wizard1.NextEnabled = True
                End If
            Else
                Wizard1.NextEnabled = True
            End If
        End If

        ' Of the page names, only ConfigInstancia (enables Next) and Finalizado (disables it) do
        ' anything.
        Select Case sender.Pages(e.NewIndex).Name
            Case Bemvindo

            Case ConfigDiretorio

            Case EscolhaServidorSqlServer

            Case Login

            Case ConfigCanais

            Case EditaUsuarios

            Case ConfigPermissao

            Case BloqueioNumero

            Case AplicandoConfiguracoes

            Case ConfigInstancia
                Wizard1.NextEnabled = True

            Case Finalizado
                Wizard1.NextEnabled = False


        End Select


        Select Case e.NewIndex

            Case 1
                fnPasso1()

            Case 2

                ' Coming forward from page 1 with an .mdf file, page 2 stays open with Next off
                ' and the server search shown. Otherwise the login list is loaded and Wizard1.Next
                ' moves straight on, which raises this handler again with index 3. Going back from
                ' page 3 calls Back, so page 2 appears only in .mdf mode.
                If e.OldIndex = 1 Then
                    'Checando se modo será md2k ou local,
                    If txtArquivoDeDados.Text.ToLowerInvariant().Contains(".mdf") Then
                        'Em caso de modo md2k oculta o controle de escolha de login e s/ exibe a opção de verificar servidor
                        Wizard1.BackEnabled = True
                        Wizard1.NextEnabled = False
                        lblPesquisarServidoresRede.Visible = True

                        ' Lets the newly shown label repaint before the handler returns.
                        Application.DoEvents()
                    Else
                        fnCarregaLogin()
                        Wizard1.Next()
                    End If
                ElseIf e.OldIndex = 3 Then
                    Wizard1.Back()
                End If


            Case 3

                ' This test is case-sensitive and matches "mdf" without the dot, so "BASE.MDF"
                ' passes on page 2 but not here.
                If txtArquivoDeDados.Text.Contains("mdf") Then
                    If ddlListaServidores.Text <> "" Then SqlServerName = ddlListaServidores.Text
                    ArquivoDeDados = txtArquivoDeDados.Text
                    fnCarregaConfigurações()
                    fnAlteraConfereAdmin()
                    sbAlteraTabelaPas()
                End If

                fnPasso2()
                fnVerificaPreencheCanais()
                ' Next always starts disabled on page 3, whatever the data file is.
                Wizard1.NextEnabled = False

            Case 4
                fnPegaUsuariosGrid()

            Case 5
                fnPasso3()

            Case 6
                fnPasso4()

            Case 7

            Case 8

            Case 9
                Me.Cursor = Cursors.WaitCursor
                fnPasso5()

                ' CLng turns the selected item text into the count, for example "2" into 2. Then
                ' fimWizard is set and Next moves to the final page.
                sbConfiguraPas(CLng(ddlQtdLinhas.Text))

                fimWizard = True

                Me.Cursor = Cursors.Default
                Wizard1.Next()

            Case 10

        End Select

    End Sub

    Function fnPasso1() As Boolean
        Debug.Print("fnPasso1")

        ' Text shorter than 5 characters disables Next. For example ".mdb" (4) fails and "a.mdb"
        ' (5) passes.
        If Len(txtArquivoDeDados.Text) < 5 Then Wizard1.NextEnabled = False

        Select Case linguagem

            Case "pt-BR"
                Wizard1.CancelText = "Cancelar"
                Wizard1.NextText = "Avançar >"
                Wizard1.BackText = "< Anterior"

            Case "us-EN"

        End Select
    End Function

    Function fnCarregaLogin() As Boolean
        Debug.Print("fnCarregaLogin")


        cmdVerificar.Enabled = True

        ' The data file is taken from the text box only while it is still empty. Both branches
        ' copy the text, and the .mdf branch also takes the server name.
        If ArquivoDeDados = "" Then
            If txtArquivoDeDados.Text.ToLowerInvariant().Contains(".mdf") Then
                Try
                    ArquivoDeDados = txtArquivoDeDados.Text
                Catch
                End Try
                SqlServerName = ddlListaServidores.Text
            Else
                ArquivoDeDados = txtArquivoDeDados.Text
            End If
        End If

        ' If loading the config, checking the admin or filling the login list throws, Next is
        ' disabled and the wizard stays on this step.
        Try

            fnCarregaConfigurações()
            fnAlteraConfereAdmin()

            fnCarregaDDLLoginUsuarios()

        Catch
            Wizard1.NextEnabled = False
        End Try

        Try
            ' Selecting index 0 throws when the list is empty, and the empty Catch ignores that.
            ddlLoginUsuarios.SelectedIndex = 0
        Catch
        End Try

        ' Keeps the wizard above other windows after the login step.
        TopMost = True
        Me.Refresh()

    End Function

End Class
