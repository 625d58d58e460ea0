Imports Xunit
Imports ModuloSupervisor85

''' <summary>
''' Live listening (frmCEscutaAoVivo) against the recording-server stand-in's live part on loopback.
''' </summary>
Public Class EscutaAoVivoTests
    Implements IDisposable

    ''' <summary>
    ''' Shared, so only the first instance starts the listening thread. It is a background thread,
    ''' so it does not keep the test process alive.
    ''' </summary>
    Private Shared servidor As Threading.Thread
    Private ReadOnly banco As New BancoDeTeste()
    Private ReadOnly wav As String

    Public Sub New()
        wav = IO.Path.Combine(banco.Pasta, "canal1.wav")
        CriaWav(wav, 3.5)
        ' AoVivo.Audio points at this test's folder, where the 3.5 s file canal1.wav was just
        ' written.
        GravadorServidor.AoVivo.Audio = banco.Pasta
        If servidor Is Nothing Then
            servidor = New Threading.Thread(AddressOf GravadorServidor.AoVivo.Escuta) With {.IsBackground = True}
            servidor.Start()
        End If
        ' This is module-level state the form reads: the channel to listen to, the sender's
        ' address and the channel total.
        CanalEscutaAtual = 1
        IP_Remetente_AoVivo = "127.0.0.1"
        totalCanais = 4
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        banco.Dispose()
    End Sub

    Private Shared Function Campo(ByVal escuta As frmCEscutaAoVivo, ByVal nome As String) As Object
        ' Reads a private instance field of the form by reflection, for state that the form does
        ' not expose.
        Return GetType(frmCEscutaAoVivo).GetField(nome, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(escuta)
    End Function

    <Fact>
    Public Sub Escutar_ConectaPedeRecebeTocaEFechaNoFimDaLigacao()
        Dim escuta As frmCEscutaAoVivo = Global.ModuloSupervisor85.My.MyProject.Forms.frmCEscutaAoVivo
        Dim amostras() As Byte = GravadorServidor.AoVivo.Amostras8k(wav)
        Dim tocou As Boolean, recebido As Byte() = Nothing
        Dim dialogos As List(Of String) = RespondeDialogos(
            Sub()
                escuta.Show()
                Assert.True(Espera(Function()
                                       Dim arr As Byte() = CType(Campo(escuta, "Arr"), Byte())
                                       ' Only the first buffer long enough to compare 320 bytes
                                       ' after offset 18 is kept. Later buffers do not replace it.
                                       If arr IsNot Nothing AndAlso arr.Length > 18 + 320 AndAlso recebido Is Nothing Then recebido = arr
                                       ' Set when a full buffer goes to the player, until it has played ("Buffer: 100%"
                                       ' shows only until the next datagram).
                                       tocou = tocou OrElse CBool(Campo(escuta, "flagPlay"))
                                       Return tocou
                                   End Function, 10), "a reprodução não começou")
                ' The form must close on its own within 15 s. The call-ended message it shows is
                ' checked below.
                Assert.True(Espera(Function() Not escuta.Visible, 15), "a janela não fechou")
            End Sub)
        ' The channel's samples arrive in order, each datagram's 2-byte prefix left out.
        Assert.Equal(amostras.Take(320), recebido.Skip(18).Take(320))
        Assert.Contains(dialogos, Function(d) d.Contains("Ligação encerrada"))
    End Sub

    <Fact>
    Public Sub Janela_DispositivosDeSaidaEVolume()
        Dim escuta As frmCEscutaAoVivo = Global.ModuloSupervisor85.My.MyProject.Forms.frmCEscutaAoVivo
        escuta.Show()
        ' The output list holds the default sound mapper followed by the one device present.
        Assert.Equal({"Mapeador de som (padrão)", "Saída de som 1"}, escuta.ComboBoxDevPlayback.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        escuta.SliderVolume.Value = 30
        Chama(escuta, "SliderVolume_Scroll", escuta.SliderVolume, EventArgs.Empty)
        ' The API volume is the slider value times 655, so 30 gives 19650.
        Assert.Equal(30 * 655, VolumeAtualAPI)
        ' Closing runs inside RespondeDialogos, so any message the form shows while closing gets
        ' an answer.
        RespondeDialogos(Sub() escuta.Close())
    End Sub
End Class
