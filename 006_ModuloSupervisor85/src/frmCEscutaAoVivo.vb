' Receives live audio for one channel and plays it back as it arrives. A TCP control socket
' (WinsockControle) sends text commands, "REQ;n" to start a channel and "KILL;" to stop it. A UDP
' socket bound to local port 2005 receives the audio datagrams. Once a REQ has gone out, each
' datagram is drawn by fnExecVU and its payload is appended to Arr behind an 18-byte header. When
' Arr grows past the buffer threshold, ExecPlayBuffer hands a copy to the player, and each
' EndArrayPlay event sends the next accumulated buffer. Timers drive the rest: reconnecting,
' showing socket state, counting bytes, and closing the form when no data arrives after playback
' ends.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports AxMSWinsockLib
Imports ModuloSupervisor85.modDefinicoes

Friend Class frmCEscutaAoVivo
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------
    '      Object Declarations (NCTAudioLib)
    '-----------------------------------------------------------
    Public WithEvents AudioPlayer As ValraVex.AudioPlayer3		'  Player Object
    Public AudioFile As NCTAudioFile3Lib.AudioFile3         ' File Object

    '------------------------------------------------------------------------------
    '      UI Events  (NCTAudioLib)
    '------------------------------------------------------------------------------

    Dim FileSliderBusy As Boolean		' True if File Slider position is being modified by Code
    ''' <summary>
    ''' SliderPlay_MouseUp seeks only when this equals 2; CarregaPropriedadesAudio resets it to 0.
    ''' </summary>
    Dim Idle As Short		' Idle time before Timer event processed
    Dim OldTime As Double		' Previous time position
    Dim ChannelsOut As Integer		' Actual Channels Used
    ''' <summary>
    ''' Holds the header written by fnIniciaWaveHeader followed by received audio bytes; an upper
    ''' bound of 0 is the empty state set by Load and EndPlay, and tells DataArrival to write the
    ''' header first.
    ''' </summary>
    Private Arr() As Byte  'array criado para acumular os dados recebidos
    ''' <summary>
    ''' Set True by ExecPlayBuffer and cleared only in AudioPlayer_EndPlay; while True, DataArrival
    ''' only accumulates and never starts playback itself.
    ''' </summary>
    Private flagPlay As Boolean 'Indica que está tocando um buffer de audio
    ''' <summary>
    ''' Default playback threshold on Arr's upper bound; DataArrival uses the ddl_Buffer value
    ''' instead whenever it differs.
    ''' </summary>
    Private Const TAMANHO_BUFFER As Integer = 20000
    ''' <summary>
    ''' Volume changes from SliderVolume_Scroll reach the mixer only after Load has set this.
    ''' </summary>
    Dim AberturaVolume As Boolean = False

    ''' <summary>
    ''' Makes Timer_status send REQ only once per connection; cmd_Conectar resets it on disconnect
    ''' so the next connection requests again.
    ''' </summary>
    Private SetPrimeira As Boolean

    Private EvitaConexao As Boolean
    Public ConexaoNumero As Integer

    ''' <summary>
    ''' DataArrival discards datagrams until this is True; it is set when REQ is sent and cleared on
    ''' disconnect.
    ''' </summary>
    Private conectado As Boolean

    ''' <summary>
    ''' Summed by DataArrival and shown and zeroed on each tmrMedidor tick, so zero means no audio
    ''' arrived since the last tick; EndPlay and tmrLigEncerrada rely on that.
    ''' </summary>
    Private contadorBytes As Long  'mede bytes recebidos

    ''' <summary>
    ''' Values match the Winsock control's CtlState codes, so they can be compared directly with
    ''' CtlState.
    ''' </summary>
    Enum skConstantes As Integer
        sckClosed = &H0 'Default state. Socket is closed.
        sckOpen = &H1 'Socket is open.
        sckListening = &H2 'Socket is listening for an incoming connection.
        sckConnectionPending = &H3 'Conection is pending.
        sckResolvingHost = &H4 'Socket is resolving a host name.
        sckHostResolved = &H5 'Host name has been resolved.
        sckConnecting = &H6 ' Socket is in the process of connecting.
        sckConnected = &H7 'Connected.
        sckClosing = &H8 'The peer is closing the connection.
        sckError = &H9 'An error has occurred. Use Err to find the error.
    End Enum

    ''' <summary>
    ''' Graphics and pen used only by fnExecVU to draw each datagram.
    ''' </summary>
    Dim g As Graphics
    Dim selpen As New Pen(Color.Green, 1.0!)

	''' <summary>
	''' Closes the UDP socket and drops the player references; the empty Catch keeps any failure
	''' from blocking the close.
	''' </summary>
	Private Sub frmCEscutaAoVivo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            WinsockUdpAudio.Close()

            AudioPlayer = Nothing
            AudioFile = Nothing

            cmd_Escutar.Enabled = True
            ddl_pas.Enabled = True

            Arr = Nothing
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: Arr is emptied before any datagram can arrive, and the player is created
    ''' and registered before CarregaPropriedadesAudio queries its devices. AberturaVolume is set
    ''' and tmrConexao started only at the end.
    ''' </summary>
    Private Sub frm_Principal_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ddl_pas.Text = CanalEscutaAtual
        ' With no sender address configured, the form connects to the local machine.
        If IP_Remetente_AoVivo = "" Then IP_Remetente_AoVivo = "127.0.0.1"
        txt_IPServer.Text = IP_Remetente_AoVivo

        Status1.Text = "Porta: " & txt_portaLocal.Text
        Status2.Text = "Canal: " & CanalEscutaAtual.ToString("000")

        ReDim Arr(0) 'dimensiona o ADO (array de áudio) para um tamanho zero

        ' Audio always arrives on fixed port 2005, separate from the control port shown in
        ' txt_portaLocal, which tmrConexao keeps changing.
        WinsockUdpAudio.LocalPort = 2005
        WinsockUdpAudio.Bind() ' começa a receber

        For i As Integer = 1 To totalCanais
            ddl_pas.Items.Add(i)
        Next

        'Atribuindo o tamanho do Buffer de Escuta
        ddl_Buffer.Items.Add("10000")
        ddl_Buffer.Items.Add("20000")
        ddl_Buffer.Items.Add("40000")


        'creates a new instance of the Player object
        AudioPlayer = CreateObject("ValraVex.AudioPlayer3")

        'creates a new instance of the File object
        AudioFile = New NCTAudioFile3Lib.AudioFile3Class

        'registers the controls
        AudioPlayer.Register("<REGISTERED_NAME>", "<PLAYER_LICENSE_KEY>") ' Loot Player Control
        AudioFile.Register("<REGISTERED_NAME>", "<FILE_LICENSE_KEY>") 'LootFileControl 

        'The range mode is defined as a variant type(DoubleType)
        AudioPlayer.VariantTypeRangeMode = 1
        AudioFile.VariantTypeRangeMode = 1

        AudioFile.wmaFormatEnabled = True

        'load some devices settings
        Call CarregaPropriedadesAudio()

        AberturaVolume = True

        ' Starts automatic connection attempts without waiting for the Conectar button.
        tmrConexao.Enabled = True

    End Sub
    '***************************************************************************************** 
    '* evento do botão para conectar o cliente com o servidor 
    '***************************************************************************************** 
    Private Sub cmd_Conectar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_Conectar.Click
        ' The button caption doubles as the connection state.
        If cmd_Conectar.Text = "Desconectar" Then
            WinsockControle.Close()
            WinsockUdpAudio.Close()
            ' Cleared so that Timer_status sends REQ again after the next connection.
            SetPrimeira = False
            conectado = False
            cmd_Conectar.Text = "Conectar"
        Else
            Try
                ' Connect does not wait for the connection, so the state check below may still see
                ' it connecting; Timer_status updates the label and caption once it is up.
                WinsockControle.LocalPort = CInt(txt_portaLocal.Text)
                WinsockControle.Connect(txt_IPServer.Text, txt_portaRem.Text)

                System.Windows.Forms.Application.DoEvents()

                tmrConexao.Enabled = True

                If WinsockControle.CtlState = skConstantes.sckConnected Then
                    Status0.Text = "Conectado (" & txt_IPServer.Text & ")"
                    cmd_Conectar.Text = "Desconectar"
                End If

                ' Rebinds only a closed UDP socket, so a socket that is already bound is left
                ' alone.
                If WinsockUdpAudio.CtlState = skConstantes.sckClosed Then
                    WinsockUdpAudio.LocalPort = 2005
                    WinsockUdpAudio.Bind()
                End If

            Catch
            End Try
        End If

    End Sub

    Private Sub cmd_EscutaPlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnPlay.Click
        Try

        Catch

        End Try

    End Sub

    Private Sub cmd_Limpar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_Limpar.Click
        txt_lista.Items.Clear()
    End Sub

    ''' <summary>
    ''' KILL is sent only over a live connection; the controls are re-enabled either way.
    ''' </summary>
    Private Sub cmd_Parar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_Parar.Click
        If WinsockControle.CtlState = skConstantes.sckConnected Then
            WinsockControle.SendData("KILL" & ";")
        End If

        cmd_Escutar.Enabled = True
        ddl_pas.Enabled = True

    End Sub

    Private Sub cmdLimpar_Click()
        txt_lista.Items.Clear()
    End Sub

    ''' <summary>
    ''' Besides KILL, this closes the UDP socket, so no audio arrives until cmd_Conectar or
    ''' tmrConexao binds it again.
    ''' </summary>
    Private Sub cmd_PararEscuta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_PararEscuta.Click

        If WinsockControle.CtlState = skConstantes.sckConnected Then
            WinsockControle.SendData("KILL" & ";")
            WinsockUdpAudio.Close()
        End If

        BtnPlay.Enabled = True
        cmd_PararEscuta.Enabled = False
        ddl_pas.Enabled = True

    End Sub

    Private Sub frmCEscutaAoVivo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        ' Pressing C toggles GroupBox1's visibility.
        If e.KeyCode = Keys.C Then
            If GroupBox1.Visible = True Then
                GroupBox1.Visible = False
            Else
                GroupBox1.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Polls the control socket's state to keep the status label and button caption current. Once
    ''' the socket is connected or connecting, it stops the tmrConexao retries.
    ''' </summary>
    Private Sub Timer_status_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer_status.Tick
        Select Case WinsockControle.CtlState
            Case skConstantes.sckClosed 'CtlState property values. 0 - Closed
                Status0.Text = "Conexão fechada "

            Case skConstantes.sckConnected ' 7 - Connected
                Status0.Text = "Conectado em " & IP_Remetente_AoVivo
                cmd_Conectar.Text = "Desconectar"

                tmrConexao.Enabled = False


                ' SetPrimeira makes REQ go out only once per connection, on the first tick that sees the
                ' connection up. The channel is sent zero-based, so channel 1 goes as "REQ;0".
                If Not SetPrimeira Then
                    SetPrimeira = True
                    WinsockControle.SendData("REQ" & ";" & CStr(CanalEscutaAtual - 1))

                    EvitaConexao = True

                    conectado = True

                End If


            Case skConstantes.sckConnecting 'The socket is connecting
                Status0.Text = "Conectando a " & IP_Remetente_AoVivo & " ... "
                cmd_Conectar.Text = "Desconectar"
                tmrConexao.Enabled = False

                EvitaConexao = True


            Case skConstantes.sckConnectionPending 'CtlState property values. 3 - Connection pending
                Status0.Text = "Conexão pendente "
                cmd_Conectar.Text = "Desconectar"
                tmrConexao.Enabled = False

            ' An error only changes the label; tmrConexao is left as it is, so if it is enabled it
            ' keeps retrying.
            Case skConstantes.sckError
                Status0.Text = "Falha ao conectar "

            Case skConstantes.sckOpen 'CtlState property values. 1 - Connection opening
                Status0.Text = "Conexão aberta "

            Case skConstantes.sckResolvingHost ' CtlState property values. 4 - Resolving host
                Status0.Text = "Resolvendo host "
        End Select

    End Sub

    ''' <summary>
    ''' Worked case: the first datagram, of 162 bytes, finds Arr empty, so the header makes its
    ''' upper bound 17. Arr is then resized to 17 + 161 - 1 = 177, and data(2..161) land in
    ''' Arr(18..177). Each datagram therefore adds its length minus two bytes.
    ''' </summary>
    Private Sub WinsockUdpAudio_DataArrival(ByVal eventSender As System.Object, ByVal eventArgs As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles WinsockUdpAudio.DataArrival

        ' Audio received before REQ has been sent is discarded.
        If conectado = False Then Exit Sub

        Try
            Dim data() As Byte
            Dim i As Object, Current As Integer, buf As Integer

            EvitaConexao = True

            ' GetData fills data with the whole datagram.
            WinsockUdpAudio.GetData(data)

            fnExecVU(data)

            ' Counts the full datagram, including the two skipped bytes.
            contadorBytes += data.Length

            'Acumula os buffers até o tamanho escolhido
            ' se o tamaho do buffer for diferente de 20000
            'then tenho que mudar a forma de gerar buffers no Servidor
            System.Diagnostics.Debug.Print(data(1))

            ' An empty Arr means the header must be written before any payload.
            If UBound(Arr) = 0 Then


                'Cria um waveheader para programar o 
                'Supor que sempre o sample rate seja de 8000
                fnIniciaWaveHeader()

            End If


            'Iniciando aqui
            Current = UBound(Arr) 'Tamanho atual do buffer de audio
            ' CInt of an empty or non-numeric dropdown text throws, and the Catch drops the rest
            ' of this datagram.
            If TAMANHO_BUFFER <> CInt(ddl_Buffer.Text) Then
                buf = CInt(ddl_Buffer.Text)
            Else
                buf = TAMANHO_BUFFER
            End If
            ' New upper bound = old bound + payload length, because the two leading bytes are not
            ' copied.
            ReDim Preserve Arr(Current + UBound(data) - 1)

            'Conecta o antigo buffer ao próximo buffer
            Status1.Text = "Buffer: " & CStr(Current)
            For i = 0 To UBound(data) - 2
                Arr(Current + i + 1) = data(i + 2)  'Pulando os dois primeiros bytes 
            Next

            ' Playback starts once Arr's last index reaches the threshold and nothing is playing.
            ' While flagPlay is True incoming datagrams keep accumulating, and EndArrayPlay hands
            ' that buffer over.
            If Current >= buf And Not flagPlay Then

                ' The player is started each time a threshold is reached while nothing is playing.
                AudioPlayer.Start(8000, 1, 8, 0)

                ExecPlayBuffer()
                Status1.Text = "Buffer: 100%"

            End If

        Catch

        End Try

    End Sub
    ''' <summary>
    ''' The copy is taken before the header reset; the other order would hand the player only the
    ''' header. Resetting Arr lets new datagrams accumulate behind a fresh header while the copy
    ''' plays. A failed send is swallowed and leaves flagPlay True.
    ''' </summary>
    Private Sub ExecPlayBuffer()
        flagPlay = True

        Dim Temp() As Byte
        Temp = Compatibility.VB6.CopyArray(Arr)
        Call fnIniciaWaveHeader()
        Try
            AudioPlayer.SendAudioArray(Temp)
        Catch
        End Try


    End Sub

    Private Sub AudioPlayer_RequestOnLoadArray()
    End Sub

    Private Sub frm_Principal_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub


    ''' <summary>
    ''' Stores a one-based channel count from the zero-based selection: index 1 gives 2.
    ''' </summary>
    Private Sub ComboBoxChannels_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBoxChannels.SelectedIndexChanged
        ChannelsOut = ComboBoxChannels.SelectedIndex + 1
    End Sub
    Private Sub ComboBoxDynamicRange_Click()
        ' to change the meter ranges
        Dim oCombo As Object
        AudioPlayer.LevelDynamicRange = oCombo.ListIndex + 1
        Dim I As Object = 0
        Select Case AudioPlayer.LevelDynamicRange
            Case 1 'Super Linear Range
                I = 48
            Case 2 'Linear Range
                I = 96
            Case 3
                I = 144
            Case 4 'dbFSD Dynamic Conversion Table
                I = 192
        End Select
        Try
            _ProgressBarMeter_0.Maximum = I
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Switches the output device, then resyncs the volume slider to that device's wave source.
    ''' </summary>
    Private Sub ComboBoxDevPlayback_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBoxDevPlayback.SelectedIndexChanged

        Try
            AudioPlayer.devOutputNum = ComboBoxDevPlayback.SelectedIndex
            Call ReSetSrcDevice()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Sends whatever Arr holds right now, header included, to the player.
    ''' </summary>
    Private Sub BtnPlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnPlay.Click

        Try
            ExecPlayBuffer()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            BtnStopPlay_Click(BtnStopPlay, New System.EventArgs())
        End Try

    End Sub

    Private Sub BtnPause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnPause.Click
    End Sub
    Private Sub BtnStopPlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub BtnSelect1_Click()

        On Error GoTo file_dlg_erro_BtnSelect_Click
        Dim TextBox As Object
        If TextBox.Text = "" Then Exit Sub

        AudioFile.OpenFile(TextBox.Text)
        Dim Status As Object
        Status.Panels(2).Text = "Duration: " & Str(AudioFile.AudioInfo.Duration / 1000)
        Status.Panels(3).Text = AudioFile.AudioInfo.FormatString
        AudioFile.CloseFile()
        On Error GoTo 0
        Exit Sub

file_dlg_erro_BtnSelect_Click:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Scans source indexes 0 through srcOutputCount inclusive and stops at the first whose name
    ''' contains "Wave", compared without case. If no name matches, the slider is left untouched.
    ''' </summary>
    Private Sub ReSetSrcDevice()
        Dim x As Short
        Dim cnt As Short
        cnt = AudioPlayer.srcOutputCount
        For x = 0 To cnt
            AudioPlayer.srcOutputNum = x
            If InStr(1, AudioPlayer.srcOutputName, "Wave", CompareMethod.Text) > 0 Then
                SliderVolume.Enabled = AudioPlayer.srcVolumeEnabled
                Try
                    ' If the assignment throws, for example on a value outside the slider's range,
                    ' the slider falls back to 10.
                    SliderVolume.Value = AudioPlayer.srcVolume
                Catch
                    SliderVolume.Value = 10
                End Try
                Exit Sub
            End If
        Next x
    End Sub
    Private Sub LockSettings()

        ComboBoxDevPlayback.Enabled = False
        ComboBoxFrequency.Enabled = False
        ComboBoxChannels.Enabled = False
        ComboBoxBitsPerSample.Enabled = False

        Dim Captura As Object
        Captura.Enabled = False
        Dim Play As Object
        Play.Enabled = False

    End Sub

    Private Sub UnlockSettings()

        ComboBoxDevPlayback.Enabled = True
        ComboBoxFrequency.Enabled = True
        ComboBoxChannels.Enabled = True
        ComboBoxBitsPerSample.Enabled = True

    End Sub

    Private Sub SliderPlay_MouseDown(ByRef Button As Short, ByRef Shift As Short, ByRef x As Single, ByRef y As Single)
        FileSliderBusy = True
    End Sub

    Private Sub SliderPlay_MouseUp(ByRef Button As Short, ByRef Shift As Short, ByRef x As Single, ByRef y As Single)
        Dim Slider As Object
        Dim Pos As Object

        If Idle = 2 Then
            'Stop player while we fiddle with File
            AudioPlayer.Stop()

            Dim SampleRateOut As Integer
            Dim SampleSizeOut As Integer
            Dim SeekPosByte As Object


            SampleRateOut = Val(Compatibility.VB6.GetItemString(ComboBoxFrequency, ComboBoxFrequency.SelectedIndex))
            SampleSizeOut = Val(Compatibility.VB6.GetItemString(ComboBoxBitsPerSample, ComboBoxBitsPerSample.SelectedIndex))

            SeekPosByte = CInt(AudioFile.AudioInfo.Duration / Slider.Max * Slider.Value)
            OldTime = AudioFile.SeekFileToMs(SeekPosByte, 3) / 1000

        End If
        FileSliderBusy = False
    End Sub

    ''' <summary>
    ''' The slider value is scaled by 655 before reaching the mixer, so 10 sends 6550. The volume
    ''' read back is stored in the shared VolumeAtualAPI.
    ''' </summary>
    Private Sub SliderVolume_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SliderVolume.Scroll

        Try
            If AberturaVolume = True Then
                Call modVolumeAPI.AudioMixerHelper.SetVolume(SliderVolume.Value * 655)

                modDefinicoes.VolumeAtualAPI = modVolumeAPI.AudioMixerHelper.GetVolume()
            End If
        Catch ex As Exception
            MsgBox("O volume no momento não pode ser alterado, é possível que outra aplicação esteja utilizando-o de forma exclusiva ou algum problema com a placa de multimídia esteja impedindo sua utilização.", MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub SliderVolumeBalance_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Each finished array is followed at once by the next accumulated buffer; flagPlay stays True,
    ''' so DataArrival never starts playback during this chain.
    ''' </summary>
    Private Sub AudioPlayer_EndArrayPlay() Handles AudioPlayer.EndArrayPlay
        ExecPlayBuffer()
    End Sub

    ''' <summary>
    ''' Empties Arr and clears flagPlay, so the next threshold crossing in DataArrival restarts
    ''' playback. With no bytes since the last meter tick, it arms tmrLigEncerrada to confirm the
    ''' call has ended. Otherwise it reports a network failure and rewrites the header so
    ''' accumulation resumes.
    ''' </summary>
    Private Sub AudioPlayer_EndPlay() Handles AudioPlayer.EndPlay

        Debug.Print("fim do array")

        ReDim Arr(0) 'Zera o buffer

        flagPlay = False
        BtnStopPlay_Click(BtnStopPlay, New System.EventArgs())

        If contadorBytes = 0 Then
            tmrLigEncerrada.Enabled = True
        Else
            Status0.Text = "Falha de rede..."
            Call fnIniciaWaveHeader()
        End If

    End Sub

    ''' <summary>
    ''' Each level is shifted up by the meter maximum and clamped to it. For example, with a maximum
    ''' of 96, a level of -30 becomes 66 and sets the meter to 33. Only positive results move the
    ''' meter, and the last one in the array wins.
    ''' </summary>
    Private Sub AudioPlayer_Timer(ByVal CurrentSamples As Object, ByRef LevelArray As System.Array) Handles AudioPlayer.Timer

        '------------------------------------------------------------------------------
        '
        '      Timer Event - Meter & Position Monitoring
        '
        '
        '      The Timer event is fired during play to indicate the current position
        '      in the output stream, and to provide an array of the current meter readings.
        '------------------------------------------------------------------------------
        Dim I As Integer
        Try
            For I = 0 To UBound(LevelArray)
                LevelArray(I) = LevelArray(I) + _ProgressBarMeter_0.Maximum
                If (LevelArray(I) > _ProgressBarMeter_0.Maximum) Then LevelArray(I) = _ProgressBarMeter_0.Maximum
                If LevelArray(I) > 0 Then
                    _ProgressBarMeter_0.Value = LevelArray(I) / 2
                End If
            Next I
        Catch
        End Try
    End Sub

    '---------------------------------------------------------------------------
    '      Foregound Processing (NCTAudioLib)
    '---------------------------------------------------------------------------
    Public Sub fnIniciaWaveHeader()
        'Cria um waveheader para iniciar a reprodução de áudio (incompleto, provavelmente marretado)
        ReDim Arr(17)
        ' Rewrites Arr as exactly 18 fixed bytes, upper bound 17; DataArrival appends payload
        ' after index 17, so the size must stay in step with that copy.
        Arr(0) = CByte("1")
        Arr(1) = CByte("0")
        Arr(2) = CByte("1")
        Arr(3) = CByte("0")
        Arr(4) = CByte("64")
        Arr(5) = CByte("31")
        Arr(6) = CByte("0")
        Arr(7) = CByte("0")

        Arr(8) = CByte("64")
        Arr(9) = CByte("31")
        Arr(10) = CByte("0")
        Arr(11) = CByte("0")

        Arr(12) = CByte("1")
        Arr(13) = CByte("0")

        Arr(14) = CByte("8")
        Arr(15) = CByte("0")

        Arr(16) = CByte("0")
        Arr(17) = CByte("0")

    End Sub
    ''' <summary>
    ''' Fills the device list by temporarily switching devOutputNum through indexes 0 to
    ''' devOutputCount inclusive, then restores the original device. With no devices it exits before
    ''' anything is set.
    ''' </summary>
    Private Sub CarregaPropriedadesAudio()
        Dim OldDevice As Object
        Dim I As Object

        If AudioPlayer.devOutputCount < 1 Then Exit Sub '"No sound devices found!"


        OldDevice = AudioPlayer.devOutputNum

        For I = 0 To AudioPlayer.devOutputCount
            AudioPlayer.devOutputNum = I
            ComboBoxDevPlayback.Items.Add(New Compatibility.VB6.ListBoxItem(AudioPlayer.devOutputName, I))
        Next I
        AudioPlayer.devOutputNum = OldDevice

        ' Setting the selection fires ComboBoxDevPlayback_SelectedIndexChanged, which syncs the
        ' volume slider to this device.
        ComboBoxDevPlayback.SelectedIndex = OldDevice


        Idle = 0
        OldTime = 0


        ' These indexes assume the combos already hold at least 2, 6 and 2 items; a shorter list
        ' makes the assignment throw.
        ComboBoxChannels.SelectedIndex = 1
        ComboBoxFrequency.SelectedIndex = 5
        ComboBoxBitsPerSample.SelectedIndex = 1 ' buscando 16 bits

    End Sub


    ''' <summary>
    ''' Draws the datagram as a trace, each byte value (0 to 255) serving as a pixel height. For
    ''' bytes 10, 200, 40, segments run (0,10)-(5,200) and (2,200)-(7,40): the first step advances x
    ''' by 2, later ones by 5. Refresh clears the previous trace first.
    ''' </summary>
    Function fnExecVU(ByVal data() As Byte)
        'Esta função sempre estava dando exception ao tentar enviar um quadrado ao picturebox
        'The given Argument is not valid...
        Try

            PictureBox1.Refresh()

            g = PictureBox1.CreateGraphics
            Dim W As Integer = Convert.ToInt32(PictureBox1.Height / 4)
            Dim PixelX As Integer = 0
            Dim PixelY As Integer = 0
            Dim p As New Point(0, 0)
            Dim x As Integer
            Dim y As Integer

            x = -10
            y = 5

            'Draw the points.
            For i As Long = 0 To data.Length - 2
                If i = 0 Then
                    g.DrawLine(selpen, PixelX, data(i), PixelX + y, data(i + 1))
                    PixelX = PixelX + 2
                Else
                    g.DrawLine(selpen, PixelX, data(i), PixelX + y, data(i + 1))
                    PixelX = PixelX + y
                End If
            Next i

        Catch

        Finally
            ' The Graphics is disposed on every call, because a new one is created each time.
            If g IsNot Nothing Then g.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' While the control socket is neither connecting nor connected, each tick moves to the next
    ''' local port (5000 becomes 5001) and reconnects. It also rebinds UDP port 2005, swallowing any
    ''' error.
    ''' </summary>
    Private Sub tmrConexao_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrConexao.Tick
        'Tenta efetuar a conexão com o outro cliente
        Status0.Text = "Conectando..."

        If WinsockControle.CtlState <> skConstantes.sckConnecting And WinsockControle.CtlState <> skConstantes.sckConnected Then
            ' The port number is kept as the textbox text, which is the value the next attempt
            ' reads.
            txt_portaLocal.Text = CDbl(txt_portaLocal.Text) + 1 'tenta outra porta local
            Status1.Text = txt_portaLocal.Text
        End If

        If WinsockControle.CtlState <> skConstantes.sckConnecting And WinsockControle.CtlState <> skConstantes.sckConnected Then
            Try

                WinsockControle.Close()
                WinsockControle.LocalPort = CInt(txt_portaLocal.Text)
                WinsockControle.Connect(IP_Remetente_AoVivo, txt_portaRem.Text)

                WinsockUdpAudio.LocalPort = 2005
                WinsockUdpAudio.Bind()

            Catch

            End Try
        End If
    End Sub

    Private Sub WinsockControle_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles WinsockControle.ConnectEvent
        Try


        Catch

        End Try
    End Sub

    ''' <summary>
    ''' KILL is sent only when the control socket is connected.
    ''' </summary>
    Private Sub cmdSTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSTP.Click
        'PARAR DE VISUALIZAR TDA A RE
        If WinsockControle.CtlState = skConstantes.sckConnected Then
            WinsockControle.SendData("KILL" & ";")
        End If
    End Sub

    Private Sub cmdPLY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPLY.Click
        Try

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Sends REQ again with the zero-based channel, regardless of SetPrimeira; a send on a closed
    ''' socket is swallowed.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'INICIAR A VISUALIZAÇÃO DA RE
        Try
            WinsockControle.SendData("REQ" & ";" & CStr(modDefinicoes.CanalEscutaAtual - 1))
            Debug.Print("REQ" & ";" & CStr(modDefinicoes.CanalEscutaAtual - 1))

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Shows the bytes counted since the previous tick and restarts the count; that zero is the
    ''' test EndPlay and tmrLigEncerrada use.
    ''' </summary>
    Private Sub tmrMedidor_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMedidor.Tick
        Status5.Text = CStr(contadorBytes) & " Bps"
        contadorBytes = 0
    End Sub

    ''' <summary>
    ''' Armed by EndPlay. If still no bytes have been counted by this tick, it announces the end and
    ''' closes the form; otherwise it disarms itself and leaves the form open.
    ''' </summary>
    Private Sub tmrLigEncerrada_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrLigEncerrada.Tick
        If contadorBytes = 0 Then

            MsgBox("Ligação encerrada.", MsgBoxStyle.Information)

            tmrLigEncerrada.Enabled = False

            Me.Close()
        Else
            tmrLigEncerrada.Enabled = False
        End If
    End Sub

End Class
