Imports Microsoft.Win32

''' <summary>
''' Lets the user e-mail audio files passed on the command line, using account settings kept under
''' one registry key in HKLM. Loading requires a "-a" switch, gathers each argument containing "wav"
''' or "mp3" into a semicolon-separated attachment list, and fills the sender, password and SMTP
''' fields from the registry. Save writes those fields back to the same key, and Send passes
''' everything to fnEnviar while a progress form is shown.
''' </summary>
Public Class frmEnviaEmail
 
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        End
    End Sub

    Private Sub cmdEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar.Click

        Dim strRet As String = ""
        Dim TextoBarraTitulos As String = Me.Text
        Text = Text & " - Aguarde enviando email.."
        cmdEnviar.Enabled = False

        ' Refresh paints the progress form now, because fnEnviar runs synchronously on the UI
        ' thread and nothing redraws until it returns.
        frmEnvio.Show()
        frmEnvio.Refresh()

        strRet = fnEnviar(txtDe.Text, txtDestinatario.Text, txtAssunto.Text, txtTextoMensagem.Text, _
        txtDe.Text, txtAnexo.Text, txtSenha.Text, txtSSMTP.Text)

        ' An empty result counts as success and ends the application; any other text is shown as
        ' the error, and the form stays open for another try.
        If strRet = "" Then
            Text = TextoBarraTitulos
            cmdEnviar.Enabled = True
            MsgBox("Email enviado com sucesso!", MsgBoxStyle.Information)
            frmEnvio.Close()
            End
        Else
            Text = TextoBarraTitulos
            cmdEnviar.Enabled = True
            frmEnvio.Close()
            MsgBox("Erro ao enviar email! o sistema retornou: " & strRet, MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Text comparison makes the switch case-insensitive, so "-A" also passes; End quits here,
        ' so Command is never empty below and the array is always filled.
        If InStr(Command, "-a", CompareMethod.Text) = 0 Then
            MsgBox("Nenhum arquivo a ser enviado por email, selecione pelomenos um arquivo", MsgBoxStyle.Exclamation, "Envio de email")
            End
        End If

        Dim matrizArquivos() As String
        If Not Command = "" Then
            matrizArquivos = Split(Command(), " ")
        End If

        Dim intCont As Integer
        For intCont = 0 To UBound(matrizArquivos) Step 1
            If InStr(LCase(matrizArquivos(intCont)), "wav") <> 0 Or InStr(LCase(matrizArquivos(intCont)), "mp3") <> 0 Then
                ' For the arguments "-a c:\a.wav c:\b.mp3" this gives "c:\a.wav;c:\b.mp3"; the
                ' switch itself matches neither extension and is skipped.
                txtAnexo.Text = (txtAnexo.Text & If(txtAnexo.Text = "", "", ";") & matrizArquivos(intCont))
            End If
        Next

        txtDestinatario.Focus()
        txtNome.Text = fnRegValue(RegistryHive.LocalMachine, "SOFTWARE\LANSARO\SupervisorEmailConfigs\", "NomeEmail", "")
        txtDe.Text = fnRegValue(RegistryHive.LocalMachine, "SOFTWARE\LANSARO\SupervisorEmailConfigs\", "ContaEmail", "")
        txtSenha.Text = fnRegValue(RegistryHive.LocalMachine, "SOFTWARE\LANSARO\SupervisorEmailConfigs\", "SenhaEmail", "")

        txtSSMTP.Text = fnRegValue(RegistryHive.LocalMachine, "SOFTWARE\LANSARO\SupervisorEmailConfigs\", "SSMTPEmail", "")
    End Sub

    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Try
            fnWriteToRegistry(RegistryHive.LocalMachine, "SOFTWARE\LANSARO\SupervisorEmailConfigs\", "NomeEmail", txtNome.Text)
            fnWriteToRegistry(RegistryHive.LocalMachine, "SOFTWARE\LANSARO\SupervisorEmailConfigs\", "ContaEmail", txtDe.Text)
            fnWriteToRegistry(RegistryHive.LocalMachine, "SOFTWARE\LANSARO\SupervisorEmailConfigs\", "SenhaEmail", txtSenha.Text)
            fnWriteToRegistry(RegistryHive.LocalMachine, "SOFTWARE\LANSARO\SupervisorEmailConfigs\", "SSMTPEmail", txtSSMTP.Text)
        Catch ex As Exception
            ' Any failure among the four writes lands here, and the writes made before it stay
            ' saved.
            MsgBox("Não foi possível salvar as ligações. Usuário não tem permissões. " & ex.Message, MsgBoxStyle.Information, "Envio de email")
        End Try
    End Sub
End Class
