<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigurador
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigurador))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ddlOrigem = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ddlPortas = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRamal = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCanal = New System.Windows.Forms.NumericUpDown()
        Me.ddlFormato = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdEscolher = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDiretorio = New System.Windows.Forms.TextBox()
        Me.cmdFechar = New System.Windows.Forms.Button()
        Me.cmdAplicar = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbGravacaoAutomatica = New System.Windows.Forms.RadioButton()
        Me.rbGravacaoManual = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtRamal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCanal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.rbGravacaoManual)
        Me.GroupBox1.Controls.Add(Me.rbGravacaoAutomatica)
        Me.GroupBox1.Controls.Add(Me.ddlOrigem)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ddlPortas)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtRamal)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCanal)
        Me.GroupBox1.Controls.Add(Me.ddlFormato)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmdEscolher)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtDiretorio)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 243)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ddlOrigem
        '
        Me.ddlOrigem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlOrigem.FormattingEnabled = True
        Me.ddlOrigem.Items.AddRange(New Object() {"Entrada de linha", "Microfone", "Placa externa", "Entrada midi", "Automatico"})
        Me.ddlOrigem.Location = New System.Drawing.Point(13, 182)
        Me.ddlOrigem.Name = "ddlOrigem"
        Me.ddlOrigem.Size = New System.Drawing.Size(112, 21)
        Me.ddlOrigem.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Dispositivo de entrada:"
        '
        'ddlPortas
        '
        Me.ddlPortas.FormattingEnabled = True
        Me.ddlPortas.Location = New System.Drawing.Point(137, 92)
        Me.ddlPortas.Name = "ddlPortas"
        Me.ddlPortas.Size = New System.Drawing.Size(121, 21)
        Me.ddlPortas.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.ddlPortas, "Porta padrão de comunicação existente no computador, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "escolha uma porta serial livre e referente a co" & _
                "nexão com o gravador.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(134, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Porta de comunicação:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(136, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Ramal:"
        '
        'txtRamal
        '
        Me.txtRamal.Location = New System.Drawing.Point(139, 143)
        Me.txtRamal.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtRamal.Name = "txtRamal"
        Me.txtRamal.Size = New System.Drawing.Size(120, 20)
        Me.txtRamal.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtRamal, "O número de ramal só deve ser preenchido caso for utililizar o gravador " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "direto em um ramal, exemplo: 303 o" & _
                "u 700.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Número de canal ou PA:"
        '
        'txtCanal
        '
        Me.txtCanal.Location = New System.Drawing.Point(13, 143)
        Me.txtCanal.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtCanal.Name = "txtCanal"
        Me.txtCanal.Size = New System.Drawing.Size(120, 20)
        Me.txtCanal.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtCanal, resources.GetString("txtCanal.ToolTip"))
        '
        'ddlFormato
        '
        Me.ddlFormato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlFormato.FormattingEnabled = True
        Me.ddlFormato.Items.AddRange(New Object() {"wav", "mp3"})
        Me.ddlFormato.Location = New System.Drawing.Point(10, 92)
        Me.ddlFormato.Name = "ddlFormato"
        Me.ddlFormato.Size = New System.Drawing.Size(121, 21)
        Me.ddlFormato.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.ddlFormato, "O formato wav contém mais detalhes de áudio portanto o arquivo é maior, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "já o formato mp3 possui tama" & _
                "nho menor, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e pode ser reproduzido na maioria de equipamentos.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Formato de gravação:"
        '
        'cmdEscolher
        '
        Me.cmdEscolher.Location = New System.Drawing.Point(253, 48)
        Me.cmdEscolher.Name = "cmdEscolher"
        Me.cmdEscolher.Size = New System.Drawing.Size(75, 20)
        Me.cmdEscolher.TabIndex = 2
        Me.cmdEscolher.Text = "Escolher"
        Me.ToolTip1.SetToolTip(Me.cmdEscolher, "Ao clicar poderá escolher outro diretório " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "para armazenamento de gravaçõ" & _
                "es.")
        Me.cmdEscolher.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Diretório de gravações:"
        '
        'txtDiretorio
        '
        Me.txtDiretorio.Location = New System.Drawing.Point(9, 48)
        Me.txtDiretorio.Name = "txtDiretorio"
        Me.txtDiretorio.Size = New System.Drawing.Size(238, 20)
        Me.txtDiretorio.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtDiretorio, "Este é o diretório (pasta) onde o gravador armazenará as gravações, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "se por acaso alterar, as gravaçõ" & _
                "es antigas permanecerão onde estão.")
        '
        'cmdFechar
        '
        Me.cmdFechar.Location = New System.Drawing.Point(268, 250)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(75, 23)
        Me.cmdFechar.TabIndex = 1
        Me.cmdFechar.Text = "Fechar"
        Me.ToolTip1.SetToolTip(Me.cmdFechar, "Ao clicar apenas fechará este aplicativo.")
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'cmdAplicar
        '
        Me.cmdAplicar.Location = New System.Drawing.Point(187, 250)
        Me.cmdAplicar.Name = "cmdAplicar"
        Me.cmdAplicar.Size = New System.Drawing.Size(75, 23)
        Me.cmdAplicar.TabIndex = 2
        Me.cmdAplicar.Text = "Aplicar"
        Me.ToolTip1.SetToolTip(Me.cmdAplicar, "Ao clicar as configurações preenchidas serão gravadas.")
        Me.cmdAplicar.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Escolha o diretório de gravações (onde será gravado as ligações)"
        Me.FolderBrowserDialog1.SelectedPath = "c:\"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 50000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 20
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Dica:"
        '
        'rbGravacaoAutomatica
        '
        Me.rbGravacaoAutomatica.AutoSize = True
        Me.rbGravacaoAutomatica.Checked = True
        Me.rbGravacaoAutomatica.Location = New System.Drawing.Point(13, 220)
        Me.rbGravacaoAutomatica.Name = "rbGravacaoAutomatica"
        Me.rbGravacaoAutomatica.Size = New System.Drawing.Size(127, 17)
        Me.rbGravacaoAutomatica.TabIndex = 14
        Me.rbGravacaoAutomatica.TabStop = True
        Me.rbGravacaoAutomatica.Text = "Gravação automática"
        Me.rbGravacaoAutomatica.UseVisualStyleBackColor = True
        '
        'rbGravacaoManual
        '
        Me.rbGravacaoManual.AutoSize = True
        Me.rbGravacaoManual.Location = New System.Drawing.Point(139, 220)
        Me.rbGravacaoManual.Name = "rbGravacaoManual"
        Me.rbGravacaoManual.Size = New System.Drawing.Size(109, 17)
        Me.rbGravacaoManual.TabIndex = 15
        Me.rbGravacaoManual.Text = "Gravação manual"
        Me.rbGravacaoManual.UseVisualStyleBackColor = True
        '
        'frmConfigurador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 275)
        Me.Controls.Add(Me.cmdAplicar)
        Me.Controls.Add(Me.cmdFechar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmConfigurador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações de gravação"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtRamal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCanal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDiretorio As System.Windows.Forms.TextBox
    Friend WithEvents cmdFechar As System.Windows.Forms.Button
    Friend WithEvents cmdAplicar As System.Windows.Forms.Button
    Friend WithEvents ddlFormato As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdEscolher As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRamal As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCanal As System.Windows.Forms.NumericUpDown
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ddlPortas As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ddlOrigem As System.Windows.Forms.ComboBox
    Friend WithEvents rbGravacaoManual As System.Windows.Forms.RadioButton
    Friend WithEvents rbGravacaoAutomatica As System.Windows.Forms.RadioButton

End Class
