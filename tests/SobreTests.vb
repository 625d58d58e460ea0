Imports Xunit
Imports ModuloSupervisor85

''' <summary>
''' The About window and its online update (009's AUPx) against the update-server stand-in on
''' loopback, serving a folder with the version file and the installer stand-in.
''' </summary>
Public Class SobreTests
    Implements IDisposable

    Private ReadOnly banco As New BancoDeTeste()
    ''' <summary>
    ''' Picks a port from 18000 to 18999. Random.Next(1000) returns 0 through 999.
    ''' </summary>
    Private ReadOnly porta As Integer = 18000 + New Random().Next(1000)
    ''' <summary>
    ''' Set only by tests that start an HTTP server, which is why Dispose checks it for Nothing
    ''' before closing.
    ''' </summary>
    Private servidor As Net.HttpListener
    Private ReadOnly sobre As frmSobre

    Public Sub New()
        sobre = Global.ModuloSupervisor85.My.MyProject.Forms.frmSobre
        ' The update files in the startup folder are removed before and after each test. The
        ' checks that they exist or are absent then depend only on the current test.
        Limpa()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If servidor IsNot Nothing Then servidor.Close()
        banco.Dispose()
        Limpa()
    End Sub

    Private Sub Limpa()
        For Each arquivo As String In {"AgUpdate.exe", "AgUpdate.log", "supervisor.up"}
            IO.File.Delete(IO.Path.Combine(Application.StartupPath, arquivo))
        Next
    End Sub

    ''' <summary>Serves a version file with this version and the installer; opens the window on it.</summary>
    Private Sub AbreComServidor(ByVal versaoNoSite As String)
        Dim pasta As String = IO.Path.Combine(banco.Pasta, "site", "update", "Supervisor")
        IO.Directory.CreateDirectory(pasta)
        ' The version file is in INI form: a [versao] section whose key atual holds the version
        ' offered.
        IO.File.WriteAllText(IO.Path.Combine(pasta, "supervisor.up"), "[versao]" & vbLf & "atual=" & versaoNoSite & vbLf)
        ' The test build's AgUpdate.exe is served under the installer's name. Its size and the log
        ' it writes identify a completed download and run.
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AgUpdate.exe"), IO.Path.Combine(pasta, "SetupSupervisor85RC1.exe"))
        ' The served root is the "site" folder, so the file paths match the URLs set in Abre.
        servidor = AtualizacaoServidor.Program.Inicia(IO.Path.Combine(banco.Pasta, "site"), "http://127.0.0.1:" & porta & "/")
        Abre()
    End Sub

    Private Sub Abre()
        sobre.Show()
        sobre.AuPx1.EndereçoArquivoVersao = "http://127.0.0.1:" & porta & "/update/Supervisor/supervisor.up"
        sobre.AuPx1.EndereçoDownload = "http://127.0.0.1:" & porta & "/update/Supervisor/SetupSupervisor85RC1.exe"
    End Sub

    <Fact>
    Public Sub Sobre_MostraAVersaoDoPrograma()
        Abre()
        Assert.Equal("Versão 8.5.0", sobre.lblVersao.Text)
    End Sub

    <Fact>
    Public Sub VersaoNova_BaixaERodaOInstalador()
        AbreComServidor("8.5.1")
        RespondeDialogos(Sub()
                             Chama(sobre, "Label5_Click", Nothing, EventArgs.Empty)
                             ' The log in the startup folder appears only once the downloaded
                             ' installer has run. The wait allows up to 15 for this.
                             Assert.True(Espera(Function() IO.File.Exists(IO.Path.Combine(Application.StartupPath, "AgUpdate.log")), 15))
                         End Sub)
        Assert.True(sobre.AuPx1.Visible)
        Assert.False(sobre.timeOut.Enabled)
        ' Equal sizes show that the whole installer reached the startup folder before it was
        ' started.
        Assert.Equal(New IO.FileInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AgUpdate.exe")).Length, New IO.FileInfo(IO.Path.Combine(Application.StartupPath, "AgUpdate.exe")).Length)
        Assert.Contains("instalador iniciado: /SILENT /NORESTART", IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "AgUpdate.log")))
    End Sub

    <Fact>
    Public Sub VersaoNova_DownloadQueFalhaNaoDizCompletoNemRodaOInstalador()
        AbreComServidor("8.5.1")
        ' The installer is removed from the served folder, so the version check still finds 8.5.1
        ' but the download fails.
        IO.File.Delete(IO.Path.Combine(banco.Pasta, "site", "update", "Supervisor", "SetupSupervisor85RC1.exe"))
        RespondeDialogos(Sub()
                             Chama(sobre, "Label5_Click", Nothing, EventArgs.Empty)
                             Assert.True(Espera(Function() sobre.AuPx1.Controls("lbStatus").Text = "Erro ao baixar atualização.", 15))
                         End Sub)
        Espera(Function() False, 1)
        Assert.False(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "AgUpdate.log")))
    End Sub

    ''' <summary>
    ''' The automatic update from a server that sends no length (chunked): the installer is run
    ''' once, after the whole file is on disk.
    ''' </summary>
    <Fact>
    Public Sub AtualizacaoAutomatica_SemTamanhoBaixaTudoAntesDeRodarOInstalador()
        Dim instalador() As Byte = IO.File.ReadAllBytes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AgUpdate.exe"))
        servidor = New Net.HttpListener()
        servidor.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        servidor.Start()
        Dim ouvinte As Net.HttpListener = servidor
        Dim atende As New Threading.Thread(
            Sub()
                While ouvinte.IsListening
                    Try
                        Dim contexto As Net.HttpListenerContext = ouvinte.GetContext()
                        ' Requests whose path ends in ".up" get a version file offering 8.5.1.
                        ' Every other path gets the installer bytes.
                        Dim dados() As Byte = If(contexto.Request.Url.AbsolutePath.EndsWith(".up"), Text.Encoding.ASCII.GetBytes("[versao]" & vbLf & "atual=8.5.1" & vbLf), instalador)
                        ' Chunked sending omits Content-Length. The updater therefore cannot know
                        ' the size ahead and must read until the stream ends.
                        contexto.Response.SendChunked = True
                        contexto.Response.OutputStream.Write(dados, 0, dados.Length)
                        contexto.Response.Close()
                    Catch
                    End Try
                End While
            End Sub) With {.IsBackground = True}
        atende.Start()
        Using atualizador As New AUPx.AUPx()
            atualizador.EndereçoArquivoVersao = "http://127.0.0.1:" & porta & "/supervisor.up"
            atualizador.EndereçoArquivoVersaoLocal = IO.Path.Combine(Application.StartupPath, "supervisor.up")
            atualizador.EndereçoDownload = "http://127.0.0.1:" & porta & "/SetupSupervisor85RC1.exe"
            ' The local version 8.5.0 is lower than the served 8.5.1, so an update is due. With
            ' AtualizaAutomaticamente set, it proceeds without a prompt.
            atualizador.VersaoNoLocal = "8.5.0"
            atualizador.AtualizaAutomaticamente = True
            atualizador.fnVerificaPorAtualizaçãoOnline()
            Assert.True(Espera(Function() IO.File.Exists(IO.Path.Combine(Application.StartupPath, "AgUpdate.log")), 15))
        End Using
        ' The file on disk has the full length of the served bytes, so the installer was started
        ' only after the chunked download finished.
        Assert.Equal(instalador.Length, New IO.FileInfo(IO.Path.Combine(Application.StartupPath, "AgUpdate.exe")).Length)
        Assert.Contains("instalador iniciado: /SILENT /NORESTART", IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "AgUpdate.log")))
    End Sub

    <Fact>
    Public Sub MesmaVersao_DizQueEhAMaisRecente()
        AbreComServidor("8.5.0")
        Dim dialogos As List(Of String) = RespondeDialogos(Sub() Chama(sobre, "Label5_Click", Nothing, EventArgs.Empty))
        ' When the site offers the same version, a dialog and the label both say this version is
        ' the latest. No installer is downloaded.
        Assert.Contains(dialogos, Function(d) d.Contains("Não foi encontrado uma versão deste software mais recente"))
        Assert.Equal("Esta versão é a mais recente.", sobre.lblLinkVesao.Text)
        Assert.False(sobre.timeOut.Enabled)
        Assert.False(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "AgUpdate.exe")))
    End Sub

    <Fact>
    Public Sub SemServidor_AvisaQueNaoPodeVerificar()
        Abre()
        Dim dialogos As List(Of String) = RespondeDialogos(Sub()
                                                              Chama(sobre, "Label5_Click", Nothing, EventArgs.Empty)
                                                              ' No server listens on the port, so the version
                                                              ' check fails. The wait allows up to 20 for the
                                                              ' label to report it.
                                                              Espera(Function() sobre.lblLinkVesao.Text = "Impossível verificar por versão recente.", 20)
                                                          End Sub)
        Assert.Contains(dialogos, Function(d) d.Contains("Parece não haver conexão com internet"))
        Assert.Equal("Impossível verificar por versão recente.", sobre.lblLinkVesao.Text)
    End Sub
End Class
