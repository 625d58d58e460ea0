''' <summary>
''' Shows the running version and lets the user start an online update check through AuPx1. Load
''' fills AuPx1 with the remote version-file and installer addresses, the local file names and the
''' current version, with automatic updating off and the control hidden. Clicking the link label
''' starts the check and arms timeOut; both answering events disable the timer, so with no answer
''' the timer's tick shows the no-connection message. A newer version shows the control, disables OK
''' and starts the download, whose completion runs the installer silently.
''' </summary>
Public Class frmSobre

    Private Sub frmSobre_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersao.Text = "Versão " & Application.ProductVersion.ToString
        AuPx1.EndereçoArquivoVersao = "http://www.pctelonline.example/update/Supervisor/supervisor.up"
        AuPx1.EndereçoArquivoVersaoLocal = Application.StartupPath + "\supervisor.up"
        AuPx1.EndereçoDownload = "http://www.pctelonline.example/update/Supervisor/SetupSupervisor85RC1.exe"
        AuPx1.EndereçoLocal = "AgUpdate.exe"
        AuPx1.VersaoNoLocal = Application.ProductVersion
        AuPx1.AtualizaAutomaticamente = False
        AuPx1.TempoVerificação = 1
        AuPx1.TextoStatus = "Verificando por atualizações..."
        AuPx1.Enabled = True
        AuPx1.Visible = False
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub Label5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLinkVesao.Click
        lblLinkVesao.Text = "Procurando por atualização..."
        ' DoEvents lets the new label text paint before the check call runs on the UI thread.
        Application.DoEvents()
        timeOut.Enabled = True
        AuPx1.fnVerificaPorAtualizaçãoOnline()
    End Sub

    Private Sub AuPx1_DownloadPacoteConcluido(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuPx1.DownloadPacoteConcluido
        ' The path is wrapped in quotes so a startup folder containing spaces still launches.
        Shell("""" + Application.StartupPath + "\" + AuPx1.EndereçoLocal + """ /SILENT /NORESTART")
    End Sub

    Private Sub AuPx1_EncerramentoSolicitado() Handles AuPx1.EncerramentoSolicitado
        ' fnRemoveHost must run before End, because End stops the process at once without normal
        ' form closing.
        frmPrincipal.fnRemoveHost()
        End
    End Sub

    Private Sub AuPx1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuPx1.Load

    End Sub

    Private Sub AuPx1_NenhumaVersaoDisponivelEncontrada() Handles AuPx1.NenhumaVersaoDisponivelEncontrada
        Dim txt As String
        txt = lblLinkVesao.Text
        timeOut.Enabled = False
        MsgBox("Não foi encontrado uma versão deste software mais recente e disponível online.", MsgBoxStyle.Information, "Atualização do produto")
        lblLinkVesao.Text = "Esta versão é a mais recente."
    End Sub

    Private Sub AuPx1_NovaVersaoDisponivelEncontrada() Handles AuPx1.NovaVersaoDisponivelEncontrada
        AuPx1.Visible = True
        cmdOK.Enabled = False
        ' Stopping the timer keeps its tick from reporting no connection while the download runs.
        timeOut.Enabled = False
        AuPx1.ExecDownload()
    End Sub

    Private Sub timeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timeOut.Tick
        ' The timer is disabled before the modal message box, whose message loop would otherwise
        ' let further ticks stack repeat messages.
        timeOut.Enabled = False
        lblLinkVesao.Text = "Impossível verificar por versão recente."
        MsgBox("Parece não haver conexão com internet disponível ou esta bloqueado para este fim, por isto não tem como verificar se existe uma versão mais recente deste software disponível!.", MsgBoxStyle.Exclamation, "Atualização")
    End Sub


End Class
