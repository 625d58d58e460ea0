Imports Xunit

''' <summary>
''' The recorder configurator (005) through frmConfigurador's own handlers, with the recording
''' program's stand-in (the recording-server stand-in named LansaroGravadorID.exe) in its folder.
''' </summary>
Public Class ConfiguradorTests
    Implements IDisposable

    ''' <summary>
    ''' The constructor deletes this file before each test, so every test starts with no saved
    ''' configuration; File.Delete raises no error when the file is already missing.
    ''' </summary>
    Private ReadOnly ini As String = IO.Path.Combine(Application.StartupPath, "config.ini")
    ''' <summary>
    ''' Same folder and file name that the ServiceController stub's Stop and Start look for, so the
    ''' service calls in the form act on this copy.
    ''' </summary>
    Private ReadOnly programa As String = IO.Path.Combine(Application.StartupPath, "LansaroGravadorID.exe")

    Public Sub New()
        IO.File.Delete(ini)
        ' Overwrite is on because Dispose may not have removed the previous test's copy.
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GravadorServidor.exe"), programa, True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Gets the pid file's path while that file still exists; the loop below deletes it.
        GravadorServidor.Instancia.Encerra(IO.Path.ChangeExtension(programa, ".pid"))
        Telas.FechaTodas()
        ' Aplicar_SemOServicoAvisa has already deleted the program, and File.Delete skips missing
        ' files, so cleanup still runs for that test.
        For Each arquivo As String In {ini, programa, IO.Path.ChangeExtension(programa, ".pid")}
            IO.File.Delete(arquivo)
        Next
    End Sub

    ''' <summary>
    ''' Show raises the form's Load, so every test reads values already loaded from config.ini or
    ''' from the defaults.
    ''' </summary>
    Private Function Abre() As Configurações.frmConfigurador
        Dim configurador As New Configurações.frmConfigurador()
        configurador.Show()
        Return configurador
    End Function

    <Fact>
    Public Sub Carregar_SemIniGravaOPadraoEListaAsPortas()
        Dim configurador As Configurações.frmConfigurador = Abre()
        Assert.Equal("c:\lansaro", configurador.txtDiretorio.Text)
        Assert.Equal("wav", configurador.ddlFormato.Text)
        Assert.Equal(1, configurador.ddlOrigem.SelectedIndex)
        Assert.True(configurador.rbGravacaoAutomatica.Checked)
        ' The port list must hold the names from SerialPort.GetPortNames, in the same order.
        Assert.Equal(IO.Ports.SerialPort.GetPortNames(), configurador.ddlPortas.Items.Cast(Of String)().ToArray())
        ' The chosen port is the last port name, or Nothing when the machine has no serial ports
        ' (LastOrDefault).
        Assert.Equal(IO.Ports.SerialPort.GetPortNames().LastOrDefault(), configurador.Porta)
        ' Loading with no ini file must already write auto=1 in the configuracoes section.
        Assert.Equal("1", New Configurações.modINI.IniFile(ini).GetString("configuracoes", "auto", ""))
    End Sub

    <Fact>
    Public Sub Aplicar_GravaTudoReiniciaOServicoEAProximaCargaMostra()
        Dim configurador As Configurações.frmConfigurador = Abre()
        configurador.txtDiretorio.Text = "/srv/gravacoes"
        configurador.ddlFormato.SelectedIndex = 1
        configurador.txtRamal.Text = "201"
        configurador.txtCanal.Text = "3"
        configurador.ddlPortas.Text = "/dev/ttyS9"
        configurador.ddlOrigem.SelectedIndex = 4
        configurador.rbGravacaoManual.Checked = True
        ' Starts the program directly so the pid file names a live process that Stop can kill.
        Process.Start(programa)
        Assert.True(Espera(Function() IO.File.Exists(IO.Path.ChangeExtension(programa, ".pid")), 5))
        ' The pid text from before Apply, compared below to show that a new process replaced it.
        Dim antes As String = IO.File.ReadAllText(IO.Path.ChangeExtension(programa, ".pid"))
        Dim dialogos As List(Of String) = RespondeDialogos(Sub() Chama(configurador, "cmdAplicar_Click", Nothing, EventArgs.Empty))
        ' A successful restart shows no dialog at all.
        Assert.Empty(dialogos)
        ' A different pid means Start launched a new process after Stop.
        Assert.True(Espera(Function() IO.File.ReadAllText(IO.Path.ChangeExtension(programa, ".pid")) <> antes, 5))
        ' The stub only kills a pid whose /proc cmdline holds the program name, so this missing
        ' entry shows the old process ended.
        Assert.False(IO.File.Exists("/proc/" & antes & "/cmdline"))

        Dim texto As String = IO.File.ReadAllText(ini)
        ' Index 1 of ddlFormato is stored as mp3, index 4 of ddlOrigem as Entrada=4, and the
        ' manual option as auto=0.
        For Each linha As String In {"TipoArquivo=mp3", "diretorioAudio=/srv/gravacoes", "Ramal=201", "Canal=3", "Porta=/dev/ttyS9", "Entrada=4", "auto=0"}
            Assert.Contains(linha, texto)
        Next
        ' A second form loads from the ini file just written, so each field must come back with
        ' its saved value.
        Dim seguinte As Configurações.frmConfigurador = Abre()
        Assert.Equal("/srv/gravacoes", seguinte.txtDiretorio.Text)
        Assert.Equal("mp3", seguinte.ddlFormato.Text)
        Assert.Equal("201", seguinte.txtRamal.Text)
        Assert.Equal("3", seguinte.txtCanal.Text)
        Assert.Equal("/dev/ttyS9", seguinte.ddlPortas.Text)
        Assert.Equal(4, seguinte.ddlOrigem.SelectedIndex)
        Assert.True(seguinte.rbGravacaoManual.Checked)
    End Sub

    <Fact>
    Public Sub Aplicar_SemOServicoAvisa()
        ' Without the program file, the stub's Stop throws InvalidOperationException, so Apply
        ' must take its warning path.
        IO.File.Delete(programa)
        Dim configurador As Configurações.frmConfigurador = Abre()
        Dim dialogos As List(Of String) = RespondeDialogos(Sub() Chama(configurador, "cmdAplicar_Click", Nothing, EventArgs.Empty))
        Assert.Contains(dialogos, Function(d) d.Contains("o serviço de gravação não reiniciou"))
        ' The ini file is written even though the restart failed, and Apply stays enabled so the
        ' user can retry.
        Assert.True(IO.File.Exists(ini))
        Assert.True(configurador.cmdAplicar.Enabled)

        ' An empty extension field gives the numeric-input warning instead.
        configurador.txtRamal.Text = ""
        dialogos = RespondeDialogos(Sub() Chama(configurador, "cmdAplicar_Click", Nothing, EventArgs.Empty))
        Assert.Contains(dialogos, Function(d) d.Contains("Informe valores numéricos para ramal e canal."))
    End Sub

    <Fact>
    Public Sub Escolher_APastaEscolhidaVaiParaODiretorio()
        Dim configurador As Configurações.frmConfigurador = Abre()
        ' The path is set before the handler runs; the test expects the handler to copy it into
        ' txtDiretorio.
        configurador.FolderBrowserDialog1.SelectedPath = "/tmp"
        RespondeDialogos(Sub() Chama(configurador, "cmdEscolher_Click", Nothing, EventArgs.Empty))
        Assert.Equal("/tmp", configurador.txtDiretorio.Text)
    End Sub

    <Fact>
    Public Sub Formato_PeloTextoGuardado()
        Dim configurador As Configurações.frmConfigurador = Abre()
        ' The stored text "MP3" must select index 1 even though its case differs from the list
        ' entry.
        configurador.formato = "MP3"
        configurador.fnSelecionaFormato()
        Assert.Equal(1, configurador.ddlFormato.SelectedIndex)
        ' An unknown format such as ogg falls back to index 0.
        configurador.formato = "ogg"
        configurador.fnSelecionaFormato()
        Assert.Equal(0, configurador.ddlFormato.SelectedIndex)
    End Sub
End Class
