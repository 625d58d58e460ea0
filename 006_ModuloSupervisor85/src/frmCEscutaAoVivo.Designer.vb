<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCEscutaAoVivo
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SliderVolume As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents cmd_PararEscuta As System.Windows.Forms.Button
    Public WithEvents BtnPlay As System.Windows.Forms.Button
    Public WithEvents ddl_pas As System.Windows.Forms.ComboBox
    Public WithEvents lbl_PA As System.Windows.Forms.Label
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents _ProgressBarMeter_0 As System.Windows.Forms.ProgressBar
    Public WithEvents _ProgressBarMeter_1 As System.Windows.Forms.ProgressBar
    Public WithEvents sb_status As System.Windows.Forms.StatusStrip
    Public WithEvents WinsockUdpAudio As AxMSWinsockLib.AxWinsock
    Public WithEvents WinsockControle As AxMSWinsockLib.AxWinsock
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmd_Conectar As System.Windows.Forms.Button
    Public WithEvents ddl_Buffer As System.Windows.Forms.ComboBox
    Public WithEvents txt_IPServer As System.Windows.Forms.TextBox
    Public WithEvents txt_portaLocal As System.Windows.Forms.TextBox
    Public WithEvents txt_portaRem As System.Windows.Forms.TextBox
    Public WithEvents txt_udpPort As System.Windows.Forms.TextBox
    Public WithEvents lbl_Buffer As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lbl_PortaLocal As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cmd_Limpar As System.Windows.Forms.Button
    Public WithEvents cmd_Escutar As System.Windows.Forms.Button
    Public WithEvents cmd_Parar As System.Windows.Forms.Button
    Public WithEvents GroupBoxAudioSettings As System.Windows.Forms.GroupBox
    Public WithEvents ComboBoxBitsPerSample As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxChannels As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxFrequency As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxDevPlayback As System.Windows.Forms.ComboBox
    Public WithEvents LabelBitsPerSample As System.Windows.Forms.Label
    Public WithEvents LabelChannels As System.Windows.Forms.Label
    Public WithEvents LabelFrequency As System.Windows.Forms.Label
    Public WithEvents LabelDevices As System.Windows.Forms.Label
    Public WithEvents Timer_status As System.Windows.Forms.Timer
    Public WithEvents ProgressBarMeter As Microsoft.VisualBasic.Compatibility.VB6.ProgressBarArray
    Public WithEvents BtnPause As System.Windows.Forms.Button
    Public WithEvents BtnStopPlay As System.Windows.Forms.Button
    Public WithEvents Status1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents txt_lista As System.Windows.Forms.ListBox
    Friend WithEvents tmrConexao As System.Windows.Forms.Timer
    Public WithEvents Status0 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents Status2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents cmdSTP As System.Windows.Forms.Button
    Friend WithEvents cmdPLY As System.Windows.Forms.Button
    Friend WithEvents Status5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrMedidor As System.Windows.Forms.Timer
    Friend WithEvents tmrLigEncerrada As System.Windows.Forms.Timer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCEscutaAoVivo))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdSTP = New System.Windows.Forms.Button()
        Me.cmdPLY = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmd_Conectar = New System.Windows.Forms.Button()
        Me.ddl_Buffer = New System.Windows.Forms.ComboBox()
        Me.txt_IPServer = New System.Windows.Forms.TextBox()
        Me.txt_portaLocal = New System.Windows.Forms.TextBox()
        Me.txt_portaRem = New System.Windows.Forms.TextBox()
        Me.txt_udpPort = New System.Windows.Forms.TextBox()
        Me.lbl_Buffer = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_PortaLocal = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmd_Limpar = New System.Windows.Forms.Button()
        Me.cmd_Parar = New System.Windows.Forms.Button()
        Me.SliderVolume = New System.Windows.Forms.TrackBar()
        Me.GroupBoxAudioSettings = New System.Windows.Forms.GroupBox()
        Me.ComboBoxBitsPerSample = New System.Windows.Forms.ComboBox()
        Me.ComboBoxChannels = New System.Windows.Forms.ComboBox()
        Me.ComboBoxFrequency = New System.Windows.Forms.ComboBox()
        Me.ComboBoxDevPlayback = New System.Windows.Forms.ComboBox()
        Me.cmd_Escutar = New System.Windows.Forms.Button()
        Me.LabelBitsPerSample = New System.Windows.Forms.Label()
        Me.LabelChannels = New System.Windows.Forms.Label()
        Me.LabelFrequency = New System.Windows.Forms.Label()
        Me.LabelDevices = New System.Windows.Forms.Label()
        Me.WinsockUdpAudio = New AxMSWinsockLib.AxWinsock()
        Me.WinsockControle = New AxMSWinsockLib.AxWinsock()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me._ProgressBarMeter_0 = New System.Windows.Forms.ProgressBar()
        Me._ProgressBarMeter_1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnStopPlay = New System.Windows.Forms.Button()
        Me.BtnPause = New System.Windows.Forms.Button()
        Me.ddl_pas = New System.Windows.Forms.ComboBox()
        Me.lbl_PA = New System.Windows.Forms.Label()
        Me.cmd_PararEscuta = New System.Windows.Forms.Button()
        Me.BtnPlay = New System.Windows.Forms.Button()
        Me.txt_lista = New System.Windows.Forms.ListBox()
        Me.sb_status = New System.Windows.Forms.StatusStrip()
        Me.Status0 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer_status = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ProgressBarMeter = New Microsoft.VisualBasic.Compatibility.VB6.ProgressBarArray(Me.components)
        Me.tmrConexao = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMedidor = New System.Windows.Forms.Timer(Me.components)
        Me.tmrLigEncerrada = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.SliderVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxAudioSettings.SuspendLayout()
        CType(Me.WinsockUdpAudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinsockControle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.sb_status.SuspendLayout()
        CType(Me.ProgressBarMeter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdSTP)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdPLY)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Frame1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmd_Limpar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmd_Parar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SliderVolume)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBoxAudioSettings)
        Me.SplitContainer1.Panel2.Controls.Add(Me.WinsockUdpAudio)
        Me.SplitContainer1.Panel2.Controls.Add(Me.WinsockControle)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txt_lista)
        Me.SplitContainer1.Size = New System.Drawing.Size(597, 344)
        Me.SplitContainer1.SplitterDistance = 256
        Me.SplitContainer1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(597, 256)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'cmdSTP
        '
        Me.cmdSTP.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSTP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSTP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSTP.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSTP.Image = CType(resources.GetObject("cmdSTP.Image"), System.Drawing.Image)
        Me.cmdSTP.Location = New System.Drawing.Point(492, 14)
        Me.cmdSTP.Name = "cmdSTP"
        Me.cmdSTP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSTP.Size = New System.Drawing.Size(33, 33)
        Me.cmdSTP.TabIndex = 50
        Me.cmdSTP.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSTP.UseVisualStyleBackColor = False
        Me.cmdSTP.Visible = False
        '
        'cmdPLY
        '
        Me.cmdPLY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPLY.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPLY.Image = CType(resources.GetObject("cmdPLY.Image"), System.Drawing.Image)
        Me.cmdPLY.Location = New System.Drawing.Point(531, 14)
        Me.cmdPLY.Name = "cmdPLY"
        Me.cmdPLY.Size = New System.Drawing.Size(36, 33)
        Me.cmdPLY.TabIndex = 49
        Me.cmdPLY.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmd_Conectar)
        Me.Frame1.Controls.Add(Me.ddl_Buffer)
        Me.Frame1.Controls.Add(Me.txt_IPServer)
        Me.Frame1.Controls.Add(Me.txt_portaLocal)
        Me.Frame1.Controls.Add(Me.txt_portaRem)
        Me.Frame1.Controls.Add(Me.txt_udpPort)
        Me.Frame1.Controls.Add(Me.lbl_Buffer)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.lbl_PortaLocal)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(623, 5)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(43, 46)
        Me.Frame1.TabIndex = 48
        Me.Frame1.TabStop = False
        Me.Frame1.Visible = False
        '
        'cmd_Conectar
        '
        Me.cmd_Conectar.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Conectar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_Conectar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_Conectar.Location = New System.Drawing.Point(189, 12)
        Me.cmd_Conectar.Name = "cmd_Conectar"
        Me.cmd_Conectar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_Conectar.Size = New System.Drawing.Size(125, 24)
        Me.cmd_Conectar.TabIndex = 39
        Me.cmd_Conectar.Text = "Conectar"
        Me.cmd_Conectar.UseVisualStyleBackColor = False
        '
        'ddl_Buffer
        '
        Me.ddl_Buffer.BackColor = System.Drawing.SystemColors.Window
        Me.ddl_Buffer.Cursor = System.Windows.Forms.Cursors.Default
        Me.ddl_Buffer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ddl_Buffer.Location = New System.Drawing.Point(241, 55)
        Me.ddl_Buffer.Name = "ddl_Buffer"
        Me.ddl_Buffer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ddl_Buffer.Size = New System.Drawing.Size(81, 21)
        Me.ddl_Buffer.TabIndex = 31
        Me.ddl_Buffer.Text = "20000"
        '
        'txt_IPServer
        '
        Me.txt_IPServer.AcceptsReturn = True
        Me.txt_IPServer.BackColor = System.Drawing.SystemColors.Window
        Me.txt_IPServer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_IPServer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_IPServer.Location = New System.Drawing.Point(74, 60)
        Me.txt_IPServer.MaxLength = 0
        Me.txt_IPServer.Name = "txt_IPServer"
        Me.txt_IPServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_IPServer.Size = New System.Drawing.Size(100, 20)
        Me.txt_IPServer.TabIndex = 23
        Me.txt_IPServer.Text = "192.168.0.43"
        '
        'txt_portaLocal
        '
        Me.txt_portaLocal.AcceptsReturn = True
        Me.txt_portaLocal.BackColor = System.Drawing.SystemColors.Window
        Me.txt_portaLocal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_portaLocal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_portaLocal.Location = New System.Drawing.Point(74, 15)
        Me.txt_portaLocal.MaxLength = 0
        Me.txt_portaLocal.Name = "txt_portaLocal"
        Me.txt_portaLocal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_portaLocal.Size = New System.Drawing.Size(50, 20)
        Me.txt_portaLocal.TabIndex = 19
        Me.txt_portaLocal.Text = "2005"
        '
        'txt_portaRem
        '
        Me.txt_portaRem.AcceptsReturn = True
        Me.txt_portaRem.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_portaRem.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_portaRem.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_portaRem.Location = New System.Drawing.Point(74, 39)
        Me.txt_portaRem.MaxLength = 0
        Me.txt_portaRem.Name = "txt_portaRem"
        Me.txt_portaRem.ReadOnly = True
        Me.txt_portaRem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_portaRem.Size = New System.Drawing.Size(50, 20)
        Me.txt_portaRem.TabIndex = 18
        Me.txt_portaRem.Text = "2004"
        '
        'txt_udpPort
        '
        Me.txt_udpPort.AcceptsReturn = True
        Me.txt_udpPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_udpPort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_udpPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_udpPort.Location = New System.Drawing.Point(125, 15)
        Me.txt_udpPort.MaxLength = 0
        Me.txt_udpPort.Name = "txt_udpPort"
        Me.txt_udpPort.ReadOnly = True
        Me.txt_udpPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_udpPort.Size = New System.Drawing.Size(49, 20)
        Me.txt_udpPort.TabIndex = 17
        Me.txt_udpPort.Text = "2005"
        Me.txt_udpPort.Visible = False
        '
        'lbl_Buffer
        '
        Me.lbl_Buffer.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_Buffer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Buffer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Buffer.Location = New System.Drawing.Point(177, 60)
        Me.lbl_Buffer.Name = "lbl_Buffer"
        Me.lbl_Buffer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Buffer.Size = New System.Drawing.Size(76, 16)
        Me.lbl_Buffer.TabIndex = 32
        Me.lbl_Buffer.Text = "Buffer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Servidor:"
        '
        'lbl_PortaLocal
        '
        Me.lbl_PortaLocal.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_PortaLocal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_PortaLocal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_PortaLocal.Location = New System.Drawing.Point(10, 16)
        Me.lbl_PortaLocal.Name = "lbl_PortaLocal"
        Me.lbl_PortaLocal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_PortaLocal.Size = New System.Drawing.Size(89, 17)
        Me.lbl_PortaLocal.TabIndex = 21
        Me.lbl_PortaLocal.Text = "Porta local:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 17)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Porta rem.:"
        '
        'cmd_Limpar
        '
        Me.cmd_Limpar.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Limpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_Limpar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_Limpar.Location = New System.Drawing.Point(507, 165)
        Me.cmd_Limpar.Name = "cmd_Limpar"
        Me.cmd_Limpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_Limpar.Size = New System.Drawing.Size(60, 24)
        Me.cmd_Limpar.TabIndex = 47
        Me.cmd_Limpar.Text = "Limpar"
        Me.cmd_Limpar.UseVisualStyleBackColor = False
        Me.cmd_Limpar.Visible = False
        '
        'cmd_Parar
        '
        Me.cmd_Parar.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Parar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_Parar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_Parar.Location = New System.Drawing.Point(231, 101)
        Me.cmd_Parar.Name = "cmd_Parar"
        Me.cmd_Parar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_Parar.Size = New System.Drawing.Size(70, 21)
        Me.cmd_Parar.TabIndex = 44
        Me.cmd_Parar.Text = "Parar"
        Me.cmd_Parar.UseVisualStyleBackColor = False
        Me.cmd_Parar.Visible = False
        '
        'SliderVolume
        '
        Me.SliderVolume.LargeChange = 1
        Me.SliderVolume.Location = New System.Drawing.Point(285, 4)
        Me.SliderVolume.Maximum = 100
        Me.SliderVolume.Minimum = 1
        Me.SliderVolume.Name = "SliderVolume"
        Me.SliderVolume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SliderVolume.Size = New System.Drawing.Size(42, 61)
        Me.SliderVolume.TabIndex = 4
        Me.SliderVolume.TickFrequency = 11100
        Me.SliderVolume.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.SliderVolume.Value = 100
        '
        'GroupBoxAudioSettings
        '
        Me.GroupBoxAudioSettings.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxAudioSettings.Controls.Add(Me.ComboBoxBitsPerSample)
        Me.GroupBoxAudioSettings.Controls.Add(Me.ComboBoxChannels)
        Me.GroupBoxAudioSettings.Controls.Add(Me.ComboBoxFrequency)
        Me.GroupBoxAudioSettings.Controls.Add(Me.ComboBoxDevPlayback)
        Me.GroupBoxAudioSettings.Controls.Add(Me.cmd_Escutar)
        Me.GroupBoxAudioSettings.Controls.Add(Me.LabelBitsPerSample)
        Me.GroupBoxAudioSettings.Controls.Add(Me.LabelChannels)
        Me.GroupBoxAudioSettings.Controls.Add(Me.LabelFrequency)
        Me.GroupBoxAudioSettings.Controls.Add(Me.LabelDevices)
        Me.GroupBoxAudioSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxAudioSettings.Location = New System.Drawing.Point(463, 2)
        Me.GroupBoxAudioSettings.Name = "GroupBoxAudioSettings"
        Me.GroupBoxAudioSettings.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxAudioSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBoxAudioSettings.Size = New System.Drawing.Size(219, 150)
        Me.GroupBoxAudioSettings.TabIndex = 43
        Me.GroupBoxAudioSettings.TabStop = False
        Me.GroupBoxAudioSettings.Text = "AudioSettings"
        Me.GroupBoxAudioSettings.Visible = False
        '
        'ComboBoxBitsPerSample
        '
        Me.ComboBoxBitsPerSample.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxBitsPerSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxBitsPerSample.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBitsPerSample.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxBitsPerSample.Items.AddRange(New Object() {"8", "16", "24", "32"})
        Me.ComboBoxBitsPerSample.Location = New System.Drawing.Point(95, 102)
        Me.ComboBoxBitsPerSample.Name = "ComboBoxBitsPerSample"
        Me.ComboBoxBitsPerSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxBitsPerSample.Size = New System.Drawing.Size(113, 21)
        Me.ComboBoxBitsPerSample.TabIndex = 7
        '
        'ComboBoxChannels
        '
        Me.ComboBoxChannels.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxChannels.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxChannels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChannels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxChannels.Items.AddRange(New Object() {"Mono", "Stereo", "Stereo+low", "Stereo+center", "Stereo+center+low", "Quadro", "Quadro+low", "Quadro+center", "Dolby"})
        Me.ComboBoxChannels.Location = New System.Drawing.Point(95, 76)
        Me.ComboBoxChannels.Name = "ComboBoxChannels"
        Me.ComboBoxChannels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxChannels.Size = New System.Drawing.Size(113, 21)
        Me.ComboBoxChannels.TabIndex = 6
        '
        'ComboBoxFrequency
        '
        Me.ComboBoxFrequency.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxFrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFrequency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxFrequency.Items.AddRange(New Object() {"8000", "11025", "16000", "22050", "24000", "44100", "32000", "48000", "88200", "96000"})
        Me.ComboBoxFrequency.Location = New System.Drawing.Point(95, 51)
        Me.ComboBoxFrequency.Name = "ComboBoxFrequency"
        Me.ComboBoxFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxFrequency.Size = New System.Drawing.Size(113, 21)
        Me.ComboBoxFrequency.TabIndex = 5
        '
        'ComboBoxDevPlayback
        '
        Me.ComboBoxDevPlayback.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxDevPlayback.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxDevPlayback.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDevPlayback.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxDevPlayback.Location = New System.Drawing.Point(95, 25)
        Me.ComboBoxDevPlayback.Name = "ComboBoxDevPlayback"
        Me.ComboBoxDevPlayback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxDevPlayback.Size = New System.Drawing.Size(113, 21)
        Me.ComboBoxDevPlayback.TabIndex = 4
        '
        'cmd_Escutar
        '
        Me.cmd_Escutar.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Escutar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_Escutar.Enabled = False
        Me.cmd_Escutar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_Escutar.Location = New System.Drawing.Point(-10, 44)
        Me.cmd_Escutar.Name = "cmd_Escutar"
        Me.cmd_Escutar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_Escutar.Size = New System.Drawing.Size(70, 21)
        Me.cmd_Escutar.TabIndex = 45
        Me.cmd_Escutar.Text = "Escutar"
        Me.cmd_Escutar.UseVisualStyleBackColor = False
        Me.cmd_Escutar.Visible = False
        '
        'LabelBitsPerSample
        '
        Me.LabelBitsPerSample.BackColor = System.Drawing.SystemColors.Control
        Me.LabelBitsPerSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelBitsPerSample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelBitsPerSample.Location = New System.Drawing.Point(3, 102)
        Me.LabelBitsPerSample.Name = "LabelBitsPerSample"
        Me.LabelBitsPerSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelBitsPerSample.Size = New System.Drawing.Size(89, 17)
        Me.LabelBitsPerSample.TabIndex = 11
        Me.LabelBitsPerSample.Text = "SampleSize (bps):"
        Me.LabelBitsPerSample.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelChannels
        '
        Me.LabelChannels.BackColor = System.Drawing.SystemColors.Control
        Me.LabelChannels.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelChannels.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelChannels.Location = New System.Drawing.Point(3, 76)
        Me.LabelChannels.Name = "LabelChannels"
        Me.LabelChannels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelChannels.Size = New System.Drawing.Size(89, 17)
        Me.LabelChannels.TabIndex = 10
        Me.LabelChannels.Text = "Channels:"
        Me.LabelChannels.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelFrequency
        '
        Me.LabelFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelFrequency.Location = New System.Drawing.Point(3, 52)
        Me.LabelFrequency.Name = "LabelFrequency"
        Me.LabelFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelFrequency.Size = New System.Drawing.Size(89, 17)
        Me.LabelFrequency.TabIndex = 9
        Me.LabelFrequency.Text = "SampleRate (Hz):"
        Me.LabelFrequency.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDevices
        '
        Me.LabelDevices.BackColor = System.Drawing.SystemColors.Control
        Me.LabelDevices.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelDevices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDevices.Location = New System.Drawing.Point(3, 24)
        Me.LabelDevices.Name = "LabelDevices"
        Me.LabelDevices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelDevices.Size = New System.Drawing.Size(89, 17)
        Me.LabelDevices.TabIndex = 8
        Me.LabelDevices.Text = "Devices:"
        Me.LabelDevices.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WinsockUdpAudio
        '
        Me.WinsockUdpAudio.Enabled = True
        Me.WinsockUdpAudio.Location = New System.Drawing.Point(815, 36)
        Me.WinsockUdpAudio.Name = "WinsockUdpAudio"
        Me.WinsockUdpAudio.OcxState = CType(resources.GetObject("WinsockUdpAudio.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WinsockUdpAudio.Size = New System.Drawing.Size(28, 28)
        Me.WinsockUdpAudio.TabIndex = 41
        '
        'WinsockControle
        '
        Me.WinsockControle.Enabled = True
        Me.WinsockControle.Location = New System.Drawing.Point(815, 6)
        Me.WinsockControle.Name = "WinsockControle"
        Me.WinsockControle.OcxState = CType(resources.GetObject("WinsockControle.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WinsockControle.Size = New System.Drawing.Size(28, 28)
        Me.WinsockControle.TabIndex = 42
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me._ProgressBarMeter_0)
        Me.GroupBox2.Controls.Add(Me._ProgressBarMeter_1)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(6, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(263, 55)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Nível de áudio"
        '
        '_ProgressBarMeter_0
        '
        Me._ProgressBarMeter_0.Location = New System.Drawing.Point(9, 15)
        Me._ProgressBarMeter_0.Name = "_ProgressBarMeter_0"
        Me._ProgressBarMeter_0.Size = New System.Drawing.Size(243, 9)
        Me._ProgressBarMeter_0.TabIndex = 42
        '
        '_ProgressBarMeter_1
        '
        Me._ProgressBarMeter_1.Location = New System.Drawing.Point(9, 31)
        Me._ProgressBarMeter_1.Name = "_ProgressBarMeter_1"
        Me._ProgressBarMeter_1.Size = New System.Drawing.Size(243, 9)
        Me._ProgressBarMeter_1.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(743, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Volume"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnStopPlay)
        Me.GroupBox1.Controls.Add(Me.BtnPause)
        Me.GroupBox1.Controls.Add(Me.ddl_pas)
        Me.GroupBox1.Controls.Add(Me.lbl_PA)
        Me.GroupBox1.Controls.Add(Me.cmd_PararEscuta)
        Me.GroupBox1.Controls.Add(Me.BtnPlay)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(284, 55)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'BtnStopPlay
        '
        Me.BtnStopPlay.BackColor = System.Drawing.SystemColors.Control
        Me.BtnStopPlay.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnStopPlay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnStopPlay.Image = CType(resources.GetObject("BtnStopPlay.Image"), System.Drawing.Image)
        Me.BtnStopPlay.Location = New System.Drawing.Point(223, 16)
        Me.BtnStopPlay.Name = "BtnStopPlay"
        Me.BtnStopPlay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnStopPlay.Size = New System.Drawing.Size(33, 29)
        Me.BtnStopPlay.TabIndex = 42
        Me.BtnStopPlay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnStopPlay.UseVisualStyleBackColor = False
        Me.BtnStopPlay.Visible = False
        '
        'BtnPause
        '
        Me.BtnPause.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnPause.Image = CType(resources.GetObject("BtnPause.Image"), System.Drawing.Image)
        Me.BtnPause.Location = New System.Drawing.Point(187, 15)
        Me.BtnPause.Name = "BtnPause"
        Me.BtnPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnPause.Size = New System.Drawing.Size(30, 30)
        Me.BtnPause.TabIndex = 41
        Me.BtnPause.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPause.UseVisualStyleBackColor = False
        Me.BtnPause.Visible = False
        '
        'ddl_pas
        '
        Me.ddl_pas.BackColor = System.Drawing.SystemColors.Window
        Me.ddl_pas.Cursor = System.Windows.Forms.Cursors.Default
        Me.ddl_pas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ddl_pas.Location = New System.Drawing.Point(31, 21)
        Me.ddl_pas.Name = "ddl_pas"
        Me.ddl_pas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ddl_pas.Size = New System.Drawing.Size(70, 21)
        Me.ddl_pas.TabIndex = 39
        Me.ddl_pas.Text = "1"
        '
        'lbl_PA
        '
        Me.lbl_PA.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_PA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_PA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_PA.Location = New System.Drawing.Point(11, 23)
        Me.lbl_PA.Name = "lbl_PA"
        Me.lbl_PA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_PA.Size = New System.Drawing.Size(31, 16)
        Me.lbl_PA.TabIndex = 40
        Me.lbl_PA.Text = "PA:"
        '
        'cmd_PararEscuta
        '
        Me.cmd_PararEscuta.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_PararEscuta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_PararEscuta.Enabled = False
        Me.cmd_PararEscuta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_PararEscuta.Image = CType(resources.GetObject("cmd_PararEscuta.Image"), System.Drawing.Image)
        Me.cmd_PararEscuta.Location = New System.Drawing.Point(149, 15)
        Me.cmd_PararEscuta.Name = "cmd_PararEscuta"
        Me.cmd_PararEscuta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_PararEscuta.Size = New System.Drawing.Size(32, 30)
        Me.cmd_PararEscuta.TabIndex = 38
        Me.cmd_PararEscuta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_PararEscuta.UseVisualStyleBackColor = False
        Me.cmd_PararEscuta.Visible = False
        '
        'BtnPlay
        '
        Me.BtnPlay.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPlay.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnPlay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnPlay.Image = CType(resources.GetObject("BtnPlay.Image"), System.Drawing.Image)
        Me.BtnPlay.Location = New System.Drawing.Point(107, 15)
        Me.BtnPlay.Name = "BtnPlay"
        Me.BtnPlay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnPlay.Size = New System.Drawing.Size(36, 30)
        Me.BtnPlay.TabIndex = 37
        Me.BtnPlay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPlay.UseVisualStyleBackColor = False
        Me.BtnPlay.Visible = False
        '
        'txt_lista
        '
        Me.txt_lista.BackColor = System.Drawing.SystemColors.Window
        Me.txt_lista.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_lista.Cursor = System.Windows.Forms.Cursors.Default
        Me.txt_lista.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_lista.Location = New System.Drawing.Point(307, 70)
        Me.txt_lista.Name = "txt_lista"
        Me.txt_lista.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_lista.Size = New System.Drawing.Size(260, 93)
        Me.txt_lista.TabIndex = 46
        Me.txt_lista.Visible = False
        '
        'sb_status
        '
        Me.sb_status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Status0, Me.Status1, Me.Status2, Me.Status5})
        Me.sb_status.Location = New System.Drawing.Point(0, 322)
        Me.sb_status.Name = "sb_status"
        Me.sb_status.Size = New System.Drawing.Size(597, 22)
        Me.sb_status.TabIndex = 2
        '
        'Status0
        '
        Me.Status0.AutoSize = False
        Me.Status0.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.Status0.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.Status0.Margin = New System.Windows.Forms.Padding(0)
        Me.Status0.Name = "Status0"
        Me.Status0.Size = New System.Drawing.Size(180, 22)
        Me.Status0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Status1
        '
        Me.Status1.AutoSize = False
        Me.Status1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.Status1.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.Status1.Margin = New System.Windows.Forms.Padding(0)
        Me.Status1.Name = "Status1"
        Me.Status1.Size = New System.Drawing.Size(90, 22)
        Me.Status1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Status2
        '
        Me.Status2.AutoSize = False
        Me.Status2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.Status2.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.Status2.Margin = New System.Windows.Forms.Padding(0)
        Me.Status2.Name = "Status2"
        Me.Status2.Size = New System.Drawing.Size(60, 22)
        Me.Status2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Status5
        '
        Me.Status5.AutoSize = False
        Me.Status5.Name = "Status5"
        Me.Status5.Size = New System.Drawing.Size(80, 17)
        Me.Status5.Text = "0 Bps"
        '
        'Timer_status
        '
        Me.Timer_status.Enabled = True
        Me.Timer_status.Interval = 1000
        '
        'tmrConexao
        '
        Me.tmrConexao.Interval = 2000
        '
        'tmrMedidor
        '
        Me.tmrMedidor.Enabled = True
        Me.tmrMedidor.Interval = 1000
        '
        'tmrLigEncerrada
        '
        Me.tmrLigEncerrada.Interval = 2000
        '
        'frmCEscutaAoVivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 344)
        Me.Controls.Add(Me.sb_status)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCEscutaAoVivo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Escuta ao vivo"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.SliderVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxAudioSettings.ResumeLayout(False)
        CType(Me.WinsockUdpAudio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinsockControle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.sb_status.ResumeLayout(False)
        Me.sb_status.PerformLayout()
        CType(Me.ProgressBarMeter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
