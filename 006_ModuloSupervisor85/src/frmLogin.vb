Imports System.Data
Imports System.Data.OleDb
Imports System.Windows
Imports Canal.modDefinicoes

Public Class frmLogin


#Region "Variáveis e constantes"
    ''' <summary>
    ''' Form-level connection used by fnCarregaDDLUsuarios, which assigns ConnectionString and opens
    ''' it on each call; OleDb only accepts a new ConnectionString while the connection is closed.
    ''' </summary>
    Dim conexao As New OleDbConnection

    ''' <summary>
    ''' Adapter and DataSet hold the result of the most recent user-list load.
    ''' </summary>
    Private da As OleDbDataAdapter
    Private ds As DataSet, ds1 As DataSet
    Dim defRegistroAtual As Integer
    Dim defEstadoEditando As Boolean
    Dim nomeTabelaPrincipal As String
#End Region

    ''' <summary>
    ''' Puts the caret in the password box every time the dialog is activated, so the user can type
    ''' at once.
    ''' </summary>
    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtSenha.Focus()
    End Sub

    ''' <summary>
    ''' Runs after a successful login (cmdOk_Click calls Me.Close) and also when Load closes the
    ''' form to open the wizard, so it must undo what Load changed in both cases.
    ''' </summary>
    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Preferencias.HabilitaTransparencia Then
            frmPrincipal.Opacity = 1
        End If
        subform = False

        ' usuarioLogado is assigned in cmdOk_Click just before Me.Close, so channels and protocol
        ' reception start only after a valid login; errors are swallowed so closing always
        ' continues.
        If usuarioLogado <> "" Then
            Try
                frmPrincipal.fnCriaCanais()
                frmPrincipal.fnConfiguraRecepcaoProtocolos()

            Catch ex As Exception

            End Try
        End If
        ' Re-enables the same four items that Load disabled, whether or not a login happened.
        frmPrincipal.ContextMenuStrip2.Items.Item(1).Enabled = True
        frmPrincipal.ContextMenuStrip2.Items.Item(2).Enabled = True
        frmPrincipal.ContextMenuStrip2.Items.Item(3).Enabled = True
        frmPrincipal.ContextMenuStrip2.Items.Item(4).Enabled = True

    End Sub

    ''' <summary>
    ''' Sequence matters: the main form is locked down first, then the database is updated,
    ''' configuration loaded and the admin row checked before the user list is read.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        frmPrincipal.ContextMenuStrip2.Items.Item(1).Enabled = False
        frmPrincipal.ContextMenuStrip2.Items.Item(2).Enabled = False
        frmPrincipal.ContextMenuStrip2.Items.Item(3).Enabled = False
        frmPrincipal.ContextMenuStrip2.Items.Item(4).Enabled = False
        If Preferencias.HabilitaTransparencia Then
            frmPrincipal.Opacity = 0.5
        End If
        fnAtualizaDB()

        fnCarregaConfigurações()
        fnAlteraConfereAdmin()
        fnCarregaDDLUsuarios()
        ' Setting index 0 on an empty list throws ArgumentOutOfRangeException; it is swallowed and
        ' handled by the emptiness checks below.
        Try
            ddlUsuarios.SelectedIndex = 0

        Catch ex As Exception
        End Try

        Me.TopMost = True
        Me.Refresh()
        Dim x As IniFile
        Try
            ' Restores the login name that cmdOk_Click saved, defaulting to "Admin" when the key
            ' is absent; a missing or unreadable ini file is ignored.
            x = New IniFile(System.Windows.Forms.Application.StartupPath & "\ConfigInstancia.ini")
            ddlUsuarios.SelectedItem = x.GetString("Session", "LoginName", "Admin")
        Catch ex As Exception

        End Try
        ' An empty list means no users could be read, so one admin row is inserted and the list
        ' reloaded; reloading adds no duplicates because nothing was loaded before.
        If ddlUsuarios.Items.Count = 0 Then
            fnCriaAdmin()
            fnCarregaDDLUsuarios()
        End If
        ' If even that produced no users, the login cannot proceed, so this dialog closes and the
        ' setup wizard is shown on top.
        If ddlUsuarios.Items.Count = 0 Then
            Me.Close()
            frmAssistente.Show()
            frmAssistente.TopMost = True
        End If
    End Sub

    ''' <summary>
    ''' Loads user names sorted ascending and appends them to ddlUsuarios without clearing it, so a
    ''' second call with rows present would list each name twice. Any failure is swallowed, leaving
    ''' the list empty or partly filled, and the function returns Nothing.
    ''' </summary>
    Public Function fnCarregaDDLUsuarios()
        Try

            Dim sql As String = "Select usuario,id from usuarios order by usuario asc"
            conexao.ConnectionString = ConexaoGeral
            conexao.Open()
            ds = New DataSet

            da = New OleDbDataAdapter(sql, conexao)
            da.Fill(ds, "usuarios")


            ' Table 0 is the "usuarios" table just filled; column 0 is usuario because the query
            ' selects it before id.
            For Each dados As DataRow In ds.Tables(0).Rows

                ddlUsuarios.Items.Add(dados.Item(0).ToString)

            Next
            conexao.Close()
        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' The chosen name is written to the ini before validation, so it is remembered even if the
    ''' password is wrong.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim x As New IniFile(System.Windows.Forms.Application.StartupPath & "\ConfigInstancia.ini")
        x.WriteString("Session", "LoginName", ddlUsuarios.Text)
        Dim hashCalculado As String = ""
        ' Only the hash is compared; the senha column stores the output of fnPegaValorHash, never
        ' the typed text.
        hashCalculado = fnPegaValorHash(txtSenha.Text)
        ' OK stays disabled after an attempt until the password text or the selected user changes,
        ' so Enter cannot repeat the same attempt.
        Me.cmdOk.Enabled = False

        ' A False result covers both a wrong password and any database error, because
        ' fnValidaUsuario swallows exceptions.
        If fnValidaUsuario(ddlUsuarios.Text, hashCalculado) = True Then
            frmPrincipal.Enabled = True
            frmPrincipal.Status01.Text = "Usuário: " & ddlUsuarios.Text
            frmPrincipal.Status01.Image = frmPrincipal.ImageList1.Images.Item(1)

            ' The supervisor count is shown only when nonzero; for example 3 gives
            ' "(Supervisores:3 )" with image 2.
            Dim numSups As Integer = 0
            numSups = frmPrincipal.fnContaSupervisores()
            If numSups <> 0 Then
                frmPrincipal.Status02.Text = "(Supervisores:" & numSups & " )"
                frmPrincipal.Status02.Image = frmPrincipal.ImageList1.Images.Item(2)
            End If

            frmPrincipal.tmrVerificaLogados.Enabled = True
            ' Must be set before Me.Close so that FormClosing sees a logged-in user and starts the
            ' channels.
            usuarioLogado = ddlUsuarios.Text
            sbCarregaBloqueios(usuarioLogado)
            Me.Close()
        Else
            ' On failure the password is selected so retyping replaces it; OK is re-enabled by
            ' txtSenha_TextChanged or ddlUsuarios_SelectedIndexChanged.
            MsgBox("Senha inválida", MsgBoxStyle.Exclamation, "Supervisor 8.5 (Acesso)")
            txtSenha.SelectAll()
            txtSenha.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a row matches the user name and hash, and stores that row's id in the
    ''' shared usuarioCodigo; the result stays False when no row matches or the query fails first.
    ''' </summary>
    Public Function fnValidaUsuario(ByVal Usuario As String, ByVal senha As String) As Boolean
        'Conecta ao banco de dados
        Dim conexaoUsuario As New OleDbConnection
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        Dim dr As OleDbDataReader
        Dim cmd As OleDbCommand
        Dim retorno As Boolean

        Try
            conexaoUsuario.ConnectionString = ConexaoGeral
            conexaoUsuario.Open()

            ' OleDb binds "?" placeholders by position and ignores the parameter names, so
            ' parameters must be added in the order usuario, then senha.
            cmd = New OleDbCommand("select id FROM [usuarios] WHERE usuario=? and senha=?", conexaoUsuario)
            cmd.Parameters.AddWithValue("@usuario", Usuario)
            cmd.Parameters.AddWithValue("@senha", senha)
            dr = cmd.ExecuteReader()
            If dr.Read Then
                retorno = True
                Try
                    ' Int truncates the converted id; if conversion fails usuarioCodigo keeps its
                    ' previous value while the function still returns True.
                    usuarioCodigo = Int(dr(0).ToString)
                Catch ex As Exception

                End Try

            End If
            dr.Close()
            conexao.Close()

        Catch ex As Exception

        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' Both the success and the failure path of Abort reach End, so Cancel always terminates the
    ''' application after hiding the tray icon and removing the host.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        frmPrincipal.NotifyIcon1.Visible = False

        frmPrincipal.fnRemoveHost()
        Try
            frmPrincipal.receiveThread.Abort()
            End
        Catch ex As Exception
            End

        End Try

    End Sub

    ''' <summary>
    ''' If an "admin" row exists, rewrites its password when it still equals one fixed hash literal,
    ''' replacing it with another, and then calls frmAssistente.sbAlteraTabelaUsuarios. Otherwise
    ''' inserts an admin row using statements shaped for the configured database type. All errors
    ''' are swallowed.
    ''' </summary>
    Public Function fnAlteraConfereAdmin()
        Dim conexaoAdmin As New OleDbConnection
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        Dim dr As OleDbDataReader, dr1 As OleDbDataReader
        Dim cmd As OleDbCommand, cmd1 As OleDbCommand, cmd2 As OleDbCommand

        Dim dr2 As OleDbDataReader
        Dim register As String
        Dim updates As String
        Try
            conexaoAdmin.ConnectionString = ConexaoGeral
            conexaoAdmin.Open()
            cmd = New OleDbCommand("select usuario FROM [usuarios] WHERE usuario='" & "admin" & "'", conexaoAdmin)
            dr = cmd.ExecuteReader()
            ' HasRows only tests existence; the readers are closed only after the nested work,
            ' before sbAlteraTabelaUsuarios runs.
            If dr.HasRows Then
                cmd1 = New OleDbCommand("select senha,usuario FROM [usuarios] WHERE usuario='" & "admin" & "' and senha='" & "d41d8cd98f00b204e9800998ecf8427e" & "'", conexaoAdmin)
                dr1 = cmd1.ExecuteReader()
                If dr1.Read Then
                    Try

                        updates = "update usuarios set "
                        updates = updates & "senha='" & "DA39A3EE5E6B4B0D3255BFEF95601890AFD80709" & "' where usuario='admin'"
                        cmd = New OleDbCommand(updates, conexaoAdmin)
                        ' ExecuteReader is used to run the UPDATE; the reader is closed at once,
                        ' and only the statement's side effect matters.
                        dr2 = cmd.ExecuteReader()
                        dr2.Close()
                    Catch ex As Exception

                    End Try
                Else

                End If
                dr1.Close()
                cmd.Dispose()
                cmd1.Dispose()
                dr.Close()
                frmAssistente.sbAlteraTabelaUsuarios()
            Else
                ' Concatenating True produces the literal text True in the SQL, which Access reads
                ' as a Boolean, so all seven permission flags are granted.
                If Preferencias.TipoDatabase = tipoBanco.MSAccess Then
                    register = "Insert into usuarios( "
                    register = register & "nome,"
                    register = register & "usuario,"
                    register = register & "senha,"
                    register = register & "baixar_ligacoes,"
                    register = register & "configurar,"
                    register = register & "configurar_pas,"
                    register = register & "excluir_ligacoes,"
                    register = register & "listar_contatos,"
                    register = register & "visualizar_contatos,"
                    register = register & "visualizar_relatorios"
                    register = register & ") values ("
                    register = register & "'" & "Usuario administrador" & "',"
                    register = register & "'" & "admin" & "',"
                    register = register & "'" & "DA39A3EE5E6B4B0D3255BFEF95601890AFD80709" & "',"
                    register = register & True & ","
                    register = register & True & ","
                    register = register & True & ","
                    register = register & True & ","
                    register = register & True & ","
                    register = register & True & ","
                    register = register & True & ")"

                    cmd2 = New OleDbCommand(register, conexaoAdmin)
                    ' On failure the catch rebuilds identical text and executes it once more; a
                    ' second failure escapes to the outer handler and is swallowed.
                    Try
                        dr1 = cmd2.ExecuteReader()
                        dr1.Close()
                    Catch ex As Exception
                        register = "Insert into usuarios( "
                        register = register & "nome,"
                        register = register & "usuario,"
                        register = register & "senha,"
                        register = register & "baixar_ligacoes,"
                        register = register & "configurar,"
                        register = register & "configurar_pas,"
                        register = register & "excluir_ligacoes,"
                        register = register & "listar_contatos,"
                        register = register & "visualizar_contatos,"
                        register = register & "visualizar_relatorios"
                        register = register & ") values ("
                        register = register & "'" & "Usuario administrador" & "',"
                        register = register & "'" & "admin" & "',"
                        register = register & "'" & "DA39A3EE5E6B4B0D3255BFEF95601890AFD80709" & "',"
                        register = register & True & ","
                        register = register & True & ","
                        register = register & True & ","
                        register = register & True & ","
                        register = register & True & ","
                        register = register & True & ")"

                        cmd2 = New OleDbCommand(register, conexaoAdmin)
                        dr1 = cmd2.ExecuteReader()
                        dr1.Close()
                    End Try

                    conexao.Close()
                ElseIf Preferencias.TipoDatabase = tipoBanco.MSSqlServer Then
                    ' The first SQL Server attempt omits nome and baixar_ligacoes and sets the
                    ' remaining six flags to 1.
                    register = "Insert into usuarios( "
                    register = register & "usuario,"
                    register = register & "senha,"
                    register = register & "configurar,"
                    register = register & "configurar_pas,"
                    register = register & "excluir_ligacoes,"
                    register = register & "listar_contatos,"
                    register = register & "visualizar_contatos,"
                    register = register & "visualizar_relatorios"
                    register = register & ") values ("
                    register = register & "'" & "admin" & "',"
                    register = register & "'" & "DA39A3EE5E6B4B0D3255BFEF95601890AFD80709" & "',"
                    register = register & 1 & ","
                    register = register & 1 & ","
                    register = register & 1 & ","
                    register = register & 1 & ","
                    register = register & 1 & ","
                    register = register & 1 & ")"

                    cmd2 = New OleDbCommand(register, conexaoAdmin)
                    Try
                        dr1 = cmd2.ExecuteReader()
                        dr1.Close()
                    Catch ex As Exception
                        ' The fallback adds nome and baixar_ligacoes, setting all seven flags to
                        ' 1.
                        register = "Insert into usuarios( "
                        register = register & "nome,"
                        register = register & "usuario,"
                        register = register & "senha,"
                        register = register & "baixar_ligacoes,"
                        register = register & "configurar,"
                        register = register & "configurar_pas,"
                        register = register & "excluir_ligacoes,"
                        register = register & "listar_contatos,"
                        register = register & "visualizar_contatos,"
                        register = register & "visualizar_relatorios"
                        register = register & ") values ("
                        register = register & "'" & "Usuario administrador" & "',"
                        register = register & "'" & "admin" & "',"
                        register = register & "'" & "DA39A3EE5E6B4B0D3255BFEF95601890AFD80709" & "',"
                        register = register & 1 & ","
                        register = register & 1 & ","
                        register = register & 1 & ","
                        register = register & 1 & ","
                        register = register & 1 & ","
                        register = register & 1 & ","
                        register = register & 1 & ")"

                        cmd2 = New OleDbCommand(register, conexaoAdmin)
                        dr1 = cmd2.ExecuteReader()
                        dr1.Close()
                    End Try

                    conexao.Close()
                Else

                End If

            End If

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Choosing a different user moves focus to the password and allows a new attempt.
    ''' </summary>
    Private Sub ddlUsuarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlUsuarios.SelectedIndexChanged
        txtSenha.Focus()
        cmdOk.Enabled = True
    End Sub

    ''' <summary>
    ''' Enter submits only while OK is enabled, so after a failed attempt Enter does nothing until
    ''' the password text or the selected user changes.
    ''' </summary>
    Private Sub txtSenha_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSenha.KeyUp
        If e.KeyCode = Keys.Enter Then
            If cmdOk.Enabled = True Then
                cmdOk_Click(Nothing, Nothing)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Minimizing is undone immediately, keeping the dialog visible while the main form is dimmed
    ''' and its menu items are disabled.
    ''' </summary>
    Private Sub frmLogin_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Any edit to the password re-enables OK after a failed attempt.
    ''' </summary>
    Private Sub txtSenha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSenha.TextChanged
        cmdOk.Enabled = True
    End Sub


    ''' <summary>
    ''' Inserts a default admin row with every permission set, but only for an Access database; for
    ''' other types it does nothing. Errors are swallowed, and Load re-reads the list afterwards to
    ''' see whether it worked.
    ''' </summary>
    Public Function fnCriaAdmin()
        ' This local connection shadows the form-level conexao field, so the field's state is not
        ' touched here.
        Dim conexao As New OleDbConnection
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        Dim cmd As OleDbCommand

        Dim dr2 As OleDbDataReader
        Dim register As String
        Try
            If Preferencias.TipoDatabase = tipoBanco.MSAccess Then
                conexao.ConnectionString = ConexaoGeral
                conexao.Open()

                register = "Insert into usuarios( "
                register = register & "nome,"
                register = register & "usuario,"
                register = register & "senha,"
                register = register & "baixar_ligacoes,"
                register = register & "configurar,"
                register = register & "configurar_pas,"
                register = register & "excluir_ligacoes,"
                register = register & "listar_contatos,"
                register = register & "visualizar_contatos,"
                register = register & "visualizar_relatorios"
                register = register & ") values ("
                register = register & "'" & "Usuario administrador" & "',"
                register = register & "'" & "admin" & "',"
                register = register & "'" & "DA39A3EE5E6B4B0D3255BFEF95601890AFD80709" & "',"
                register = register & True & ","
                register = register & True & ","
                register = register & True & ","
                register = register & True & ","
                register = register & True & ","
                register = register & True & ","
                register = register & True & ")"

                cmd = New OleDbCommand(register, conexao)
                dr2 = cmd.ExecuteReader()

            End If

        Catch ex As Exception
        End Try

    End Function

End Class
