' Edits the recorder settings kept in config.ini beside the executable. On load the form lists the
' serial ports, reads each key of the configuracoes section into the properties (writing defaults
' first when the file is missing), and copies them into the controls. Apply checks that ramal and
' canal are integers, writes the controls back to the INI, then stops and restarts the recording
' service so the new values take effect. Close kills any running LansaroGravadorID process, starts
' its executable again and ends this application.
Imports System.IO

Public Class frmConfigurador

    ''' <summary>
    ''' Backing fields for the properties below, which hold the values read from or about to be
    ''' written to the INI.
    ''' </summary>
    Dim _diretorio As String
    Dim _canal As Integer
    Dim _ramal As Integer
    Dim _formato As String
    Dim _porta As String
    Dim _origem As Integer
    Dim _gravaAuto As Boolean

    Public Property diretorio() As String
        Get
            Return _diretorio
        End Get
        Set(ByVal value As String)
            _diretorio = value
        End Set
    End Property
    Public Property canal() As Integer
        Get
            Return _canal
        End Get
        Set(ByVal value As Integer)
            _canal = value
        End Set
    End Property
    Public Property ramal() As Integer
        Get
            Return _ramal
        End Get
        Set(ByVal value As Integer)
            _ramal = value
        End Set
    End Property
    Public Property formato() As String
        Get
            Return _formato
        End Get
        Set(ByVal value As String)
            _formato = value
        End Set
    End Property
    Public Property Porta() As String
        Get
            Return _porta
        End Get
        Set(ByVal value As String)
            _porta = value
        End Set
    End Property
    Public Property origem() As Integer
        Get
            Return _origem
        End Get
        Set(ByVal value As Integer)
            _origem = value
        End Set
    End Property
    Public Property gravaAuto() As Boolean
        Get
            Return _gravaAuto
        End Get
        Set(ByVal value As Boolean)
            _gravaAuto = value
        End Set
    End Property

    ''' <summary>
    ''' Created with the form and shared by loading and Apply, so both read and write the same
    ''' config.ini in the startup folder.
    ''' </summary>
    Public ini As New IniFile(Application.StartupPath & "\config.ini")

    Private Sub LansaroCarregaConfiguracoes()
        'Aabre o arquivo INI , caso exista
        If (File.Exists(Application.StartupPath & "\config.ini")) Then
            'Carrega as configurações do arquivo INI
            diretorio = ini.GetString("configuracoes", "diretorioAudio", "c:\lansaro")
            formato = ini.GetString("configuracoes", "TipoArquivo", "wav")
            ' The INI text is converted implicitly to Integer here and for canal and origem, so a
            ' non-numeric stored value throws during load.
            ramal = ini.GetString("configuracoes", "Ramal", "0")
            canal = ini.GetString("configuracoes", "Canal", "1")
            Porta = ini.GetString("configuracoes", "Porta", "")
            origem = ini.GetString("configuracoes", "Entrada", "0")
            ' Only a stored value of 1 turns automatic recording on, and any other number turns it
            ' off; non-numeric text makes CInt throw.
            If (CInt(ini.GetString("configuracoes", "auto", "1")) = 1) Then
                gravaAuto = True
            Else
                gravaAuto = False
            End If
        Else

            'Para criar as configurações basta apenar gravar, 
            'a função ira ao mesmo tempo criar o arquivo se ele não existir
            ini.WriteString("configuracoes", "diretorioAudio", "c:\lansaro")
            ini.WriteString("configuracoes", "TipoArquivo", "wav")
            ini.WriteString("configuracoes", "Ramal", "0")
            ini.WriteString("configuracoes", "Canal", "1")
            ini.WriteString("configuracoes", "Porta", "")
            ini.WriteString("configuracoes", "Entrada", "1")
            ini.WriteString("configuracoes", "auto", "1")
            ' Reads back what was just written, so the properties match the new file exactly.
            diretorio = ini.GetString("configuracoes", "diretorioAudio", "c:\lansaro")
            formato = ini.GetString("configuracoes", "TipoArquivo", "wav")
            ramal = ini.GetString("configuracoes", "Ramal", "0")
            canal = ini.GetString("configuracoes", "Canal", "1")
            origem = ini.GetString("configuracoes", "Entrada", "1")
            gravaAuto = True
        End If

        'Atualiza labels com informações das configurações
        txtCanal.Text = canal
        txtRamal.Text = ramal
        ddlPortas.Text = Porta
        fnSelecionaFormato()
        txtDiretorio.Text = diretorio
        ' origem is used directly as an index, so it must lie within the item range of ddlOrigem.
        ddlOrigem.SelectedIndex = origem
        If gravaAuto = True Then
            rbGravacaoAutomatica.Checked = True
        Else
            rbGravacaoManual.Checked = True
        End If
    End Sub

    Public Sub fnSelecionaFormato()
        ' Matching is case-insensitive and by substring. For example, "MP3" lowercases to "mp3"
        ' and selects index 1, while "ogg" matches neither and falls back to index 0.
        If formato.ToLower.Contains("wav") Then
            ddlFormato.SelectedIndex = 0
        ElseIf formato.ToLower.Contains("mp3") Then
            ddlFormato.SelectedIndex = 1
        Else
            ddlFormato.SelectedIndex = 0
        End If
    End Sub

    Public Sub CarregaPortas()
        'Carrega portas livres
        Dim names As String() = System.IO.Ports.SerialPort.GetPortNames()
        For Each s As String In names
            ddlPortas.Items.Add(s)
        Next
    End Sub

    ''' <summary>
    ''' Returns the last name in the array GetPortNames gives. With COM1 and COM3 listed, the result
    ''' is COM3. With no ports, the loop never runs and the result stays Nothing.
    ''' </summary>
    Public Function ObtemUltimaPorta() As String
        'Carrega portas livres
        Dim names As String() = System.IO.Ports.SerialPort.GetPortNames()
        Dim ultimaPorta As String
        For Each s As String In names
            ultimaPorta = s
        Next
        Return ultimaPorta
    End Function

    Private Sub frmConfigurador_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Carrega portas disponíveis para comunicação
        CarregaPortas()
        'Carrega as configurações
        LansaroCarregaConfiguracoes()
        ' Runs after the settings load. This way a blank stored port is replaced by the last
        ' detected port, without overwriting a port the user saved.
        If String.IsNullOrEmpty(Porta) Then
            Porta = ObtemUltimaPorta()
            ddlPortas.Text = Porta
        End If
    End Sub

    Private Sub cmdAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAplicar.Click

        Dim auto As Boolean = True

        ' formato and diretorio change before validation, so after a failed parse they differ from
        ' the file until the next Apply.
        formato = ddlFormato.Text
        diretorio = txtDiretorio.Text
        Dim ramalInformado As Integer
        Dim canalInformado As Integer
        ' OrElse stops at the first failed parse. Both numbers must parse before anything is
        ' written, so a rejected entry leaves the INI untouched.
        If Not Integer.TryParse(txtRamal.Text, ramalInformado) OrElse Not Integer.TryParse(txtCanal.Text, canalInformado) Then
            MsgBox("Informe valores numéricos para ramal e canal.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ramal = ramalInformado
        canal = canalInformado
        Porta = ddlPortas.Text

        'Para criar as configurações basta apenar gravar, 
        'a função ira ao mesmo tempo criar o arquivo se ele não existir

        If formato.ToLower.Contains("wav") Then
            ini.WriteString("configuracoes", "TipoArquivo", "wav")
        ElseIf formato.ToLower.Contains("mp3") Then
            ini.WriteString("configuracoes", "TipoArquivo", "mp3")
        Else
            ini.WriteString("configuracoes", "TipoArquivo", "wav")
        End If
        ini.WriteString("configuracoes", "diretorioAudio", diretorio)
        ini.WriteString("configuracoes", "Ramal", ramal)
        ini.WriteString("configuracoes", "Canal", canal)
        ini.WriteString("configuracoes", "Porta", Porta)
        ' Stores the selected index of the input list, which loading feeds straight back into
        ' SelectedIndex.
        ini.WriteString("configuracoes", "Entrada", ddlOrigem.SelectedIndex)
        ' auto is always True, so the two cases split on the radio button: unchecked writes 0 and
        ' checked writes 1.
        Select Case rbGravacaoAutomatica.Checked
            Case False
                ini.WriteString("configuracoes", "auto", "0")
            Case auto
                ini.WriteString("configuracoes", "auto", "1")
        End Select

        ' Called only after every key is written, so the restarted service finds the new values.
        ReiniciaServiçoDeGravação()
    End Sub

    Private Sub cmdEscolher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEscolher.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtDiretorio.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        'Termina o aplicativo completamente
        Try
            ' Exceptions from killing or starting the process are swallowed, so End still runs and
            ' the configurator always closes.
            killprocess("LansaroGravadorID")
            System.Diagnostics.Process.Start(Application.StartupPath & "\LansaroGravadorID.exe")
        Catch
        End Try

        End
    End Sub

    ''' <summary>
    ''' Process.ProcessName has no .exe extension, so the bare name is compared. Every matching
    ''' instance is killed.
    ''' </summary>
    Function killprocess(ByVal processname As String)
        Dim processos() As Process = Process.GetProcesses
        For i As Integer = 0 To processos.GetUpperBound(0)
            If processos(i).ProcessName = processname Then
                processos(i).Kill()
            End If
        Next
    End Function

    Public Sub ReiniciaServiçoDeGravação()
        Try

            ' Using disposes the controller on both success and error. The button is disabled and
            ' the wait cursor shown while the service cycles.
            Using ctl As New System.ServiceProcess.ServiceController("LansaroServiçoGravadorID")

            cmdAplicar.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            ctl.Stop()
            ' WaitForStatus without a timeout blocks the UI thread until the status is reached.
            ' Start must come only after the service has fully stopped.
            ctl.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
            ctl.Start()
            ctl.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running)

            Me.Cursor = Cursors.Default
            cmdAplicar.Enabled = True
            End Using
        Catch
            ' Any failure, such as missing rights to control the service, lands here. The cursor
            ' and button are restored, and the message makes clear the INI was already saved.
            Me.Cursor = Cursors.Default
            cmdAplicar.Enabled = True
            MsgBox("As configurações foram salvas, mas o serviço de gravação não reiniciou, para efetivar as configurações " & _
                   "reinicie manualmente o serviço de gravação no 'Gerenciador de tarefas do windows' ou execute este " & _
                   "configurador como administrador.", _
                   MsgBoxStyle.Exclamation, "Acesso ao serviço negado")
        End Try

    End Sub

End Class
