Imports Xunit
Imports Microsoft.Win32

''' <summary>
''' The e-mail sender (008) through modEmails, modRegistro and its form, against the SMTP stand-in on
''' loopback (port 25, as the code sends).
''' </summary>
Public Class EmailTests
    Implements IDisposable

    ''' <summary>
    ''' Shared, so the listener is started only by the first instance in the run. Every later test
    ''' reuses it, because xUnit creates a new instance for each fact.
    ''' </summary>
    Private Shared servidor As Net.Sockets.TcpListener
    ''' <summary>
    ''' The folder where the listener stores each received message and attachment.
    ''' </summary>
    Private Shared ReadOnly correio As String = IO.Path.Combine(IO.Path.GetTempPath(), "correio-testes")
    Private ReadOnly banco As New BancoDeTeste()

    Public Sub New()
        If servidor Is Nothing Then servidor = SmtpServidor.Program.Inicia(correio, 25)
        ' Emptying the folder before each test lets the asserts count exactly the files that test
        ' produced.
        For Each arquivo As String In IO.Directory.GetFiles(correio)
            IO.File.Delete(arquivo)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        banco.Dispose()
    End Sub

    <Fact>
    Public Sub Enviar_MensagemComDestinatarioAssuntoEAnexos()
        Dim wav As String = IO.Path.Combine(banco.Pasta, "ligacao.wav")
        Dim mp3 As String = IO.Path.Combine(banco.Pasta, "outra.mp3")
        CriaWav(wav, 0.5)
        IO.File.WriteAllBytes(mp3, {1, 2, 3, 4, 5})
        ' The attachments are passed as one semicolon-separated string with a trailing separator.
        ' Each one arrives as its own file named after the original, with the same bytes.
        Dim retorno As String = SupervisorEmail.modEmails.fnEnviar("supervisor@example.com", "cliente@example.com", "Ligacoes de hoje", "Seguem.", "", wav & ";" & mp3 & ";", "", "127.0.0.1")
        Assert.Equal("", retorno)
        Dim mensagem As String = IO.File.ReadAllText(IO.Directory.GetFiles(correio, "*.eml").Single())
        Assert.Contains("To: cliente@example.com", mensagem)
        Assert.Contains("Subject: Ligacoes de hoje", mensagem)
        Assert.Equal(IO.File.ReadAllBytes(wav), IO.File.ReadAllBytes(IO.Directory.GetFiles(correio, "*-ligacao.wav").Single()))
        Assert.Equal(IO.File.ReadAllBytes(mp3), IO.File.ReadAllBytes(IO.Directory.GetFiles(correio, "*-outra.mp3").Single()))
    End Sub

    <Fact>
    Public Sub Enviar_FalhaMostraOErroDoServidor()
        Dim formulario As New SupervisorEmail.frmEnviaEmail()
        formulario.txtDe.Text = "supervisor@example.com"
        formulario.txtDestinatario.Text = "cliente@example.com"
        formulario.txtAssunto.Text = "teste"
        ' This server is an address the test's listener does not serve, so sending fails.
        formulario.txtSSMTP.Text = "127.0.0.2"
        Dim dialogos As List(Of String) = RespondeDialogos(Sub() Chama(formulario, "cmdEnviar_Click", Nothing, EventArgs.Empty))
        ' On failure, the server's error is shown, the send button is enabled again, nothing is
        ' delivered, and frmEnvio is not left visible.
        Assert.Contains(dialogos, Function(d) d.Contains("Erro ao enviar email! o sistema retornou: "))
        Assert.True(formulario.cmdEnviar.Enabled)
        Assert.Empty(IO.Directory.GetFiles(correio))
        Assert.False(SupervisorEmail.My.MyProject.Forms.frmEnvio.Visible)
        ' A recipient without a domain is refused, and fnEnviar returns error text instead of
        ' sending.
        Assert.NotEqual("", SupervisorEmail.modEmails.fnEnviar("supervisor@example.com", "cliente", "teste", "", "", "", "", "127.0.0.1"))
        formulario.Dispose()
        ' Setting a My.Forms default instance to Nothing disposes of it, so the next access
        ' creates a fresh frmEnvio.
        SupervisorEmail.My.MyProject.Forms.frmEnvio = Nothing
        Espera(Function() False, 0.5)
    End Sub

    <Fact>
    Public Sub Configuracoes_SalvarEGuardaNoRegistroECarregar()
        Dim chave As String = "SOFTWARE\LANSARO\SupervisorEmailConfigs\"
        Dim formulario As New SupervisorEmail.frmEnviaEmail()
        formulario.txtNome.Text = "Supervisor"
        formulario.txtDe.Text = "supervisor@example.com"
        formulario.txtSenha.Text = "segredo"
        formulario.txtSSMTP.Text = "localhost"
        ' Saving writes the form's fields to the local-machine registry key. The server and
        ' account are read back under the value names shown.
        Chama(formulario, "cmdSalvar_Click", Nothing, EventArgs.Empty)
        Assert.Equal("localhost", SupervisorEmail.modRegistro.fnRegValue(RegistryHive.LocalMachine, chave, "SSMTPEmail"))
        Assert.Equal("supervisor@example.com", SupervisorEmail.modRegistro.fnRegValue(RegistryHive.LocalMachine, chave, "ContaEmail"))
        Dim erro As String = ""
        ' A value that does not exist returns Nothing and puts the message in the optional error
        ' argument.
        Assert.Null(SupervisorEmail.modRegistro.fnRegValue(RegistryHive.LocalMachine, chave, "NaoExiste", erro))
        Assert.Equal("No value found for requested registry key", erro)
        formulario.Dispose()
    End Sub

    ''' <summary>
    ''' Runs xdotool (a user's mouse and keyboard on the display) and returns its output; fails the
    ''' test when it has not finished within segundos (a window that never appears).
    ''' </summary>
    Private Shared Function Xdotool(ByVal argumentos As String, Optional ByVal segundos As Integer = 30) As String
        ' Output is read asynchronously before the wait starts, so a full output pipe cannot keep
        ' xdotool from exiting.
        Dim inicio As New ProcessStartInfo("xdotool", argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using processo As Process = Process.Start(inicio)
            Dim saida As Threading.Tasks.Task(Of String) = processo.StandardOutput.ReadToEndAsync()
            ' After the time limit the process is killed before the test fails, so no xdotool
            ' stays waiting on a window.
            If Not processo.WaitForExit(segundos * 1000) Then
                processo.Kill()
                Assert.Fail("xdotool " & argumentos & ": nada em " & segundos & " s")
            End If
            Return saida.Result.Trim()
        End Using
    End Function

    ''' <summary>The id of the visible window whose title is nome, waited for.</summary>
    Private Shared Function Janela(ByVal nome As String) As String
        ' --sync blocks until a match exists. The title is anchored with ^ and $ so that only an
        ' exact match counts, and the first id is used when several windows share the title.
        Return Xdotool("search --sync --onlyvisible --name ""^" & nome & "$""").Split(ControlChars.Lf).First()
    End Function

    Private Shared Sub Clica(ByVal nome As String)
        ' Clicks 10 px right and 8 px down from the corner of the window titled nome, which is
        ' inside a button found by its text.
        Xdotool("mousemove --window " & Janela(nome) & " 10 8 click 1")
    End Sub

    ''' <summary>Ends a program the test started, when it is still running.</summary>
    Private Shared Sub Encerra(ByVal programa As Process)
        ' Kills the program only if it is still running, then waits up to 5 s for it to end.
        If Not programa.HasExited Then
            programa.Kill()
            programa.WaitForExit(5000)
        End If
    End Sub

    <Fact>
    Public Sub Programa_ComArquivosEnviaESemArquivosAvisaESai()
        Dim chave As String = "SOFTWARE\LANSARO\SupervisorEmailConfigs\"
        ' The sender takes its account and server from the registry, so both are written before it
        ' starts.
        SupervisorEmail.modRegistro.fnWriteToRegistry(RegistryHive.LocalMachine, chave, "ContaEmail", "supervisor@example.com")
        SupervisorEmail.modRegistro.fnWriteToRegistry(RegistryHive.LocalMachine, chave, "SSMTPEmail", "127.0.0.1")
        Dim wav As String = IO.Path.Combine(banco.Pasta, "ligacao.wav")
        Dim mp3 As String = IO.Path.Combine(banco.Pasta, "gravacao.mp3")
        CriaWav(wav, 0.5)
        IO.File.WriteAllBytes(mp3, {9, 8, 7})
        Dim programa As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EnviaEmail.exe")

        ' -a receives the attachments as quoted paths, each followed by a semicolon.
        Dim envio As Process = Process.Start(programa, " -a """ & wav & """;""" & mp3 & """;")
        Try
            ' Typed into the sender's own window (its recipient box holds the focus), given the
            ' keyboard whatever window had it or lies under the pointer.
            Xdotool("windowfocus --sync " & Janela("Envio de email"))
            Threading.Thread.Sleep(300)
            Xdotool("type --delay 20 cliente@example.com")
            ' Send, then OK on the message that follows. The program must then exit on its own
            ' within 15 s.
            Clica("Enviar")
            Clica("OK")
            Assert.True(envio.WaitForExit(15000))
        Finally
            Encerra(envio)
        End Try
        Assert.Contains("To: cliente@example.com", IO.File.ReadAllText(IO.Directory.GetFiles(correio, "*.eml").Single()))
        Assert.Equal(IO.File.ReadAllBytes(wav), IO.File.ReadAllBytes(IO.Directory.GetFiles(correio, "*-ligacao.wav").Single()))
        Assert.Equal({9, 8, 7}, IO.File.ReadAllBytes(IO.Directory.GetFiles(correio, "*-gravacao.mp3").Single()).Select(Function(b) CInt(b)))

        ' Started with no arguments, it shows a message and exits after OK. The folder still holds
        ' one message, so nothing more was sent.
        Dim semArquivos As Process = Process.Start(programa)
        Try
            Clica("OK")
            Assert.True(semArquivos.WaitForExit(15000))
        Finally
            Encerra(semArquivos)
        End Try
        Assert.Single(IO.Directory.GetFiles(correio, "*.eml"))
    End Sub
End Class
