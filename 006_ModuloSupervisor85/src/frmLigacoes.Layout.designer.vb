Partial Class frmLigacoes
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer.
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLigacoes))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.MenuContextoMedia = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportarParaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArquivoPdfToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AxNCTWavRecord1 = New AxNorviTix.AxVELRETORWavRecord
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Importancia = New System.Windows.Forms.DataGridViewImageColumn
        Me.NomeAtendente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.direcao = New System.Windows.Forms.DataGridViewImageColumn
        Me.duracao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MenuDeContexto = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OuvirLigaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.SalvarComoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcluirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelecionarTodasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.EnviarPorEmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.UsarPlayerDoWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TocarContinuamenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MarcarComoImportanteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlterarObservaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.GravarEmCDOuDVDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.CopiarRelatórioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopiarNúmeroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SalvarRelatórioComoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArquivoPdfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArquivoCsvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.VerContatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.OpçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RecalcularDuraçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PropriedadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkMesAtual = New System.Windows.Forms.CheckBox
        Me.BtnPlay = New System.Windows.Forms.Button
        Me.cmdPause = New System.Windows.Forms.Button
        Me.ddlCanais = New System.Windows.Forms.ComboBox
        Me.lblCanal = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lbPlStatus = New System.Windows.Forms.Label
        Me.lblIntervalo = New System.Windows.Forms.Label
        Me.lbPlTempo = New System.Windows.Forms.Label
        Me.cmdNextPlay = New System.Windows.Forms.Button
        Me.cmdPrevPlay = New System.Windows.Forms.Button
        Me.chkMedia = New System.Windows.Forms.CheckBox
        Me.rdTodas = New System.Windows.Forms.RadioButton
        Me.rdNaoAtendidas = New System.Windows.Forms.RadioButton
        Me.rdRecebidas = New System.Windows.Forms.RadioButton
        Me.rdOriginadas = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtInicio = New System.Windows.Forms.DateTimePicker
        Me.BtnStopPlay = New System.Windows.Forms.Button
        Me.cmdMudo = New System.Windows.Forms.Button
        Me.SliderVolume = New System.Windows.Forms.TrackBar
        Me.chkNaoOuvidas = New System.Windows.Forms.CheckBox
        Me.chkApenasImportantes = New System.Windows.Forms.CheckBox
        Me.cmdMudoX = New System.Windows.Forms.Button
        Me.SliderPlay = New System.Windows.Forms.TrackBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtFinal = New System.Windows.Forms.DateTimePicker
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdPesquisar = New System.Windows.Forms.Button
        Me.rdRamal = New System.Windows.Forms.RadioButton
        Me.txtPesquisa = New System.Windows.Forms.TextBox
        Me.rdTelefone = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chkFiltrarInternoCaptura = New System.Windows.Forms.CheckBox
        Me.chkFiltraLocal = New System.Windows.Forms.CheckBox
        Me.chkFiltrarDDD = New System.Windows.Forms.CheckBox
        Me.chkSubstituirCanalNomePa = New System.Windows.Forms.CheckBox
        Me.chkRecalcularDuracoes = New System.Windows.Forms.CheckBox
        Me.chkLigacoesFormatoWavAzul = New System.Windows.Forms.CheckBox
        Me.chkLigacoesSemArquivosVermelho = New System.Windows.Forms.CheckBox
        Me.chkNegritarLigacoes = New System.Windows.Forms.CheckBox
        Me.ComboBoxDynamicRange = New System.Windows.Forms.ComboBox
        Me.ComboBoxDevPlayback = New System.Windows.Forms.ComboBox
        Me.ComboBoxFrequency = New System.Windows.Forms.ComboBox
        Me.ComboBoxChannels = New System.Windows.Forms.ComboBox
        Me.ComboBoxBitsPerSample = New System.Windows.Forms.ComboBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.BkwAtualizaDuracao = New System.ComponentModel.BackgroundWorker
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImportarDiretórioComLigaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CaixaImportarDiretorio = New System.Windows.Forms.FolderBrowserDialog
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuContextoMedia.SuspendLayout()
        CType(Me.AxNCTWavRecord1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuDeContexto.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.SliderVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SliderPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(742, 523)
        Me.SplitContainer1.SplitterDistance = 360
        Me.SplitContainer1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ProgressBar1)
        Me.GroupBox1.Controls.Add(Me.DataGridView2)
        Me.GroupBox1.Controls.Add(Me.AxNCTWavRecord1)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(742, 360)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(540, 339)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(177, 15)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 42
        Me.ProgressBar1.Visible = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToOrderColumns = True
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.ContextMenuStrip = Me.MenuContextoMedia
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(736, 341)
        Me.DataGridView2.TabIndex = 43
        Me.DataGridView2.Visible = False
        '
        'MenuContextoMedia
        '
        Me.MenuContextoMedia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarParaToolStripMenuItem})
        Me.MenuContextoMedia.Name = "MenuContextoMedia"
        Me.MenuContextoMedia.Size = New System.Drawing.Size(165, 26)
        '
        'ExportarParaToolStripMenuItem
        '
        Me.ExportarParaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoPdfToolStripMenuItem1})
        Me.ExportarParaToolStripMenuItem.Name = "ExportarParaToolStripMenuItem"
        Me.ExportarParaToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ExportarParaToolStripMenuItem.Text = "Exportar para..."
        '
        'ArquivoPdfToolStripMenuItem1
        '
        Me.ArquivoPdfToolStripMenuItem1.Image = My.Resources.Resources.pdf1
        Me.ArquivoPdfToolStripMenuItem1.Name = "ArquivoPdfToolStripMenuItem1"
        Me.ArquivoPdfToolStripMenuItem1.Size = New System.Drawing.Size(141, 22)
        Me.ArquivoPdfToolStripMenuItem1.Text = "Arquivo pdf"
        '
        'AxNCTWavRecord1
        '
        Me.AxNCTWavRecord1.Enabled = True
        Me.AxNCTWavRecord1.Location = New System.Drawing.Point(218, 492)
        Me.AxNCTWavRecord1.Name = "AxNCTWavRecord1"
        Me.AxNCTWavRecord1.OcxState = CType(resources.GetObject("AxNCTWavRecord1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxNCTWavRecord1.Size = New System.Drawing.Size(32, 32)
        Me.AxNCTWavRecord1.TabIndex = 29
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Importancia, Me.NomeAtendente, Me.direcao, Me.duracao})
        Me.DataGridView1.ContextMenuStrip = Me.MenuDeContexto
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.DarkSeaGreen
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(736, 341)
        Me.DataGridView1.TabIndex = 41
        '
        'Importancia
        '
        Me.Importancia.HeaderText = "Importante"
        Me.Importancia.Name = "Importancia"
        Me.Importancia.ReadOnly = True
        '
        'NomeAtendente
        '
        Me.NomeAtendente.HeaderText = "Nome"
        Me.NomeAtendente.Name = "NomeAtendente"
        Me.NomeAtendente.ReadOnly = True
        '
        'direcao
        '
        Me.direcao.HeaderText = "Tipo"
        Me.direcao.Name = "direcao"
        Me.direcao.ReadOnly = True
        '
        'duracao
        '
        Me.duracao.HeaderText = "Duração"
        Me.duracao.Name = "duracao"
        Me.duracao.ReadOnly = True
        '
        'MenuDeContexto
        '
        Me.MenuDeContexto.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OuvirLigaçãoToolStripMenuItem, Me.ToolStripMenuItem7, Me.SalvarComoToolStripMenuItem, Me.ExcluirToolStripMenuItem, Me.SelecionarTodasToolStripMenuItem, Me.ToolStripMenuItem8, Me.EnviarPorEmailToolStripMenuItem, Me.ToolStripMenuItem6, Me.UsarPlayerDoWindowsToolStripMenuItem, Me.TocarContinuamenteToolStripMenuItem, Me.ToolStripMenuItem1, Me.MarcarComoImportanteToolStripMenuItem, Me.AlterarObservaçãoToolStripMenuItem, Me.ToolStripMenuItem2, Me.GravarEmCDOuDVDToolStripMenuItem, Me.ToolStripMenuItem4, Me.CopiarRelatórioToolStripMenuItem, Me.CopiarNúmeroToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.SalvarRelatórioComoToolStripMenuItem, Me.ToolStripMenuItem5, Me.VerContatoToolStripMenuItem, Me.ToolStripMenuItem3, Me.OpçõesToolStripMenuItem, Me.PropriedadesToolStripMenuItem})
        Me.MenuDeContexto.Name = "MenuDeContexto"
        Me.MenuDeContexto.Size = New System.Drawing.Size(202, 448)
        '
        'OuvirLigaçãoToolStripMenuItem
        '
        Me.OuvirLigaçãoToolStripMenuItem.Image = CType(resources.GetObject("OuvirLigaçãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OuvirLigaçãoToolStripMenuItem.Name = "OuvirLigaçãoToolStripMenuItem"
        Me.OuvirLigaçãoToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.OuvirLigaçãoToolStripMenuItem.Text = "Ouvir ligação"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(198, 6)
        '
        'SalvarComoToolStripMenuItem
        '
        Me.SalvarComoToolStripMenuItem.Image = CType(resources.GetObject("SalvarComoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvarComoToolStripMenuItem.Name = "SalvarComoToolStripMenuItem"
        Me.SalvarComoToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SalvarComoToolStripMenuItem.Text = "Salvar como..."
        '
        'ExcluirToolStripMenuItem
        '
        Me.ExcluirToolStripMenuItem.Image = CType(resources.GetObject("ExcluirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExcluirToolStripMenuItem.Name = "ExcluirToolStripMenuItem"
        Me.ExcluirToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ExcluirToolStripMenuItem.Text = "Excluir"
        '
        'SelecionarTodasToolStripMenuItem
        '
        Me.SelecionarTodasToolStripMenuItem.Name = "SelecionarTodasToolStripMenuItem"
        Me.SelecionarTodasToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SelecionarTodasToolStripMenuItem.Text = "Selecionar todas"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(198, 6)
        '
        'EnviarPorEmailToolStripMenuItem
        '
        Me.EnviarPorEmailToolStripMenuItem.Image = CType(resources.GetObject("EnviarPorEmailToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnviarPorEmailToolStripMenuItem.Name = "EnviarPorEmailToolStripMenuItem"
        Me.EnviarPorEmailToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.EnviarPorEmailToolStripMenuItem.Text = "Enviar por email"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(198, 6)
        '
        'UsarPlayerDoWindowsToolStripMenuItem
        '
        Me.UsarPlayerDoWindowsToolStripMenuItem.Image = CType(resources.GetObject("UsarPlayerDoWindowsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UsarPlayerDoWindowsToolStripMenuItem.Name = "UsarPlayerDoWindowsToolStripMenuItem"
        Me.UsarPlayerDoWindowsToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.UsarPlayerDoWindowsToolStripMenuItem.Text = "Usar player do windows"
        '
        'TocarContinuamenteToolStripMenuItem
        '
        Me.TocarContinuamenteToolStripMenuItem.Image = CType(resources.GetObject("TocarContinuamenteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TocarContinuamenteToolStripMenuItem.Name = "TocarContinuamenteToolStripMenuItem"
        Me.TocarContinuamenteToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.TocarContinuamenteToolStripMenuItem.Text = "Tocar continuamente"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(198, 6)
        '
        'MarcarComoImportanteToolStripMenuItem
        '
        Me.MarcarComoImportanteToolStripMenuItem.Image = CType(resources.GetObject("MarcarComoImportanteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MarcarComoImportanteToolStripMenuItem.Name = "MarcarComoImportanteToolStripMenuItem"
        Me.MarcarComoImportanteToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.MarcarComoImportanteToolStripMenuItem.Text = "Marcar como importante"
        '
        'AlterarObservaçãoToolStripMenuItem
        '
        Me.AlterarObservaçãoToolStripMenuItem.Image = CType(resources.GetObject("AlterarObservaçãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AlterarObservaçãoToolStripMenuItem.Name = "AlterarObservaçãoToolStripMenuItem"
        Me.AlterarObservaçãoToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AlterarObservaçãoToolStripMenuItem.Text = "Alterar observação"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(198, 6)
        '
        'GravarEmCDOuDVDToolStripMenuItem
        '
        Me.GravarEmCDOuDVDToolStripMenuItem.Image = CType(resources.GetObject("GravarEmCDOuDVDToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GravarEmCDOuDVDToolStripMenuItem.Name = "GravarEmCDOuDVDToolStripMenuItem"
        Me.GravarEmCDOuDVDToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.GravarEmCDOuDVDToolStripMenuItem.Text = "Gravar em CD ou DVD"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(198, 6)
        '
        'CopiarRelatórioToolStripMenuItem
        '
        Me.CopiarRelatórioToolStripMenuItem.Image = CType(resources.GetObject("CopiarRelatórioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiarRelatórioToolStripMenuItem.Name = "CopiarRelatórioToolStripMenuItem"
        Me.CopiarRelatórioToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CopiarRelatórioToolStripMenuItem.Text = "Copiar relatório"
        '
        'CopiarNúmeroToolStripMenuItem
        '
        Me.CopiarNúmeroToolStripMenuItem.Name = "CopiarNúmeroToolStripMenuItem"
        Me.CopiarNúmeroToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CopiarNúmeroToolStripMenuItem.Text = "Copiar número"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        Me.ImprimirToolStripMenuItem.Visible = False
        '
        'SalvarRelatórioComoToolStripMenuItem
        '
        Me.SalvarRelatórioComoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoPdfToolStripMenuItem, Me.ArquivoCsvToolStripMenuItem})
        Me.SalvarRelatórioComoToolStripMenuItem.Image = CType(resources.GetObject("SalvarRelatórioComoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvarRelatórioComoToolStripMenuItem.Name = "SalvarRelatórioComoToolStripMenuItem"
        Me.SalvarRelatórioComoToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SalvarRelatórioComoToolStripMenuItem.Text = "Exportar relatório..."
        '
        'ArquivoPdfToolStripMenuItem
        '
        Me.ArquivoPdfToolStripMenuItem.Image = My.Resources.Resources.pdf1
        Me.ArquivoPdfToolStripMenuItem.Name = "ArquivoPdfToolStripMenuItem"
        Me.ArquivoPdfToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ArquivoPdfToolStripMenuItem.Text = "Arquivo pdf."
        '
        'ArquivoCsvToolStripMenuItem
        '
        Me.ArquivoCsvToolStripMenuItem.Name = "ArquivoCsvToolStripMenuItem"
        Me.ArquivoCsvToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ArquivoCsvToolStripMenuItem.Text = "Arquivo csv."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(198, 6)
        '
        'VerContatoToolStripMenuItem
        '
        Me.VerContatoToolStripMenuItem.Image = CType(resources.GetObject("VerContatoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerContatoToolStripMenuItem.Name = "VerContatoToolStripMenuItem"
        Me.VerContatoToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.VerContatoToolStripMenuItem.Text = "Ver contato"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(198, 6)
        '
        'OpçõesToolStripMenuItem
        '
        Me.OpçõesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RecalcularDuraçõesToolStripMenuItem, Me.ImportarDiretórioComLigaçõesToolStripMenuItem})
        Me.OpçõesToolStripMenuItem.Name = "OpçõesToolStripMenuItem"
        Me.OpçõesToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.OpçõesToolStripMenuItem.Text = "Opções"
        '
        'RecalcularDuraçõesToolStripMenuItem
        '
        Me.RecalcularDuraçõesToolStripMenuItem.Name = "RecalcularDuraçõesToolStripMenuItem"
        Me.RecalcularDuraçõesToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.RecalcularDuraçõesToolStripMenuItem.Text = "Recalcular durações"
        '
        'PropriedadesToolStripMenuItem
        '
        Me.PropriedadesToolStripMenuItem.Image = CType(resources.GetObject("PropriedadesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PropriedadesToolStripMenuItem.Name = "PropriedadesToolStripMenuItem"
        Me.PropriedadesToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.PropriedadesToolStripMenuItem.Text = "Propriedades"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TabControl1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(742, 159)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(736, 140)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(728, 114)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Pesquisa"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkMesAtual)
        Me.Panel2.Controls.Add(Me.BtnPlay)
        Me.Panel2.Controls.Add(Me.cmdPause)
        Me.Panel2.Controls.Add(Me.ddlCanais)
        Me.Panel2.Controls.Add(Me.lblCanal)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.cmdNextPlay)
        Me.Panel2.Controls.Add(Me.cmdPrevPlay)
        Me.Panel2.Controls.Add(Me.chkMedia)
        Me.Panel2.Controls.Add(Me.rdTodas)
        Me.Panel2.Controls.Add(Me.rdNaoAtendidas)
        Me.Panel2.Controls.Add(Me.rdRecebidas)
        Me.Panel2.Controls.Add(Me.rdOriginadas)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.dtInicio)
        Me.Panel2.Controls.Add(Me.BtnStopPlay)
        Me.Panel2.Controls.Add(Me.cmdMudo)
        Me.Panel2.Controls.Add(Me.SliderVolume)
        Me.Panel2.Controls.Add(Me.chkNaoOuvidas)
        Me.Panel2.Controls.Add(Me.chkApenasImportantes)
        Me.Panel2.Controls.Add(Me.cmdMudoX)
        Me.Panel2.Controls.Add(Me.SliderPlay)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.dtFinal)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(544, 108)
        Me.Panel2.TabIndex = 1
        '
        'chkMesAtual
        '
        Me.chkMesAtual.AutoSize = True
        Me.chkMesAtual.Location = New System.Drawing.Point(6, 87)
        Me.chkMesAtual.Name = "chkMesAtual"
        Me.chkMesAtual.Size = New System.Drawing.Size(72, 17)
        Me.chkMesAtual.TabIndex = 31
        Me.chkMesAtual.Text = "Mês atual"
        Me.chkMesAtual.UseVisualStyleBackColor = True
        '
        'BtnPlay
        '
        Me.BtnPlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPlay.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnPlay.Image = CType(resources.GetObject("BtnPlay.Image"), System.Drawing.Image)
        Me.BtnPlay.Location = New System.Drawing.Point(360, 71)
        Me.BtnPlay.Name = "BtnPlay"
        Me.BtnPlay.Size = New System.Drawing.Size(36, 33)
        Me.BtnPlay.TabIndex = 16
        '
        'cmdPause
        '
        Me.cmdPause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPause.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPause.Image = CType(resources.GetObject("cmdPause.Image"), System.Drawing.Image)
        Me.cmdPause.Location = New System.Drawing.Point(363, 71)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.Size = New System.Drawing.Size(33, 33)
        Me.cmdPause.TabIndex = 30
        Me.cmdPause.Visible = False
        '
        'ddlCanais
        '
        Me.ddlCanais.FormattingEnabled = True
        Me.ddlCanais.Items.AddRange(New Object() {"Todos"})
        Me.ddlCanais.Location = New System.Drawing.Point(250, 5)
        Me.ddlCanais.Name = "ddlCanais"
        Me.ddlCanais.Size = New System.Drawing.Size(75, 21)
        Me.ddlCanais.TabIndex = 27
        Me.ddlCanais.Text = "Todos"
        '
        'lblCanal
        '
        Me.lblCanal.AutoSize = True
        Me.lblCanal.Location = New System.Drawing.Point(203, 8)
        Me.lblCanal.Name = "lblCanal"
        Me.lblCanal.Size = New System.Drawing.Size(37, 13)
        Me.lblCanal.TabIndex = 28
        Me.lblCanal.Text = "Canal:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Controls.Add(Me.lbPlStatus)
        Me.Panel3.Controls.Add(Me.lblIntervalo)
        Me.Panel3.Controls.Add(Me.lbPlTempo)
        Me.Panel3.Location = New System.Drawing.Point(333, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(208, 38)
        Me.Panel3.TabIndex = 24
        '
        'lbPlStatus
        '
        Me.lbPlStatus.AutoSize = True
        Me.lbPlStatus.BackColor = System.Drawing.Color.Black
        Me.lbPlStatus.Font = New System.Drawing.Font("Arial Black", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPlStatus.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.lbPlStatus.Location = New System.Drawing.Point(8, 0)
        Me.lbPlStatus.Name = "lbPlStatus"
        Me.lbPlStatus.Size = New System.Drawing.Size(70, 27)
        Me.lbPlStatus.TabIndex = 24
        Me.lbPlStatus.Text = "STOP"
        '
        'lblIntervalo
        '
        Me.lblIntervalo.AutoSize = True
        Me.lblIntervalo.BackColor = System.Drawing.Color.Black
        Me.lblIntervalo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntervalo.ForeColor = System.Drawing.Color.SlateGray
        Me.lblIntervalo.Location = New System.Drawing.Point(3, 24)
        Me.lblIntervalo.Name = "lblIntervalo"
        Me.lblIntervalo.Size = New System.Drawing.Size(204, 14)
        Me.lblIntervalo.TabIndex = 26
        Me.lblIntervalo.Text = "INICIO 00:00:00 FIM 00:00:00 (00:00:00)"
        '
        'lbPlTempo
        '
        Me.lbPlTempo.AutoSize = True
        Me.lbPlTempo.BackColor = System.Drawing.Color.Black
        Me.lbPlTempo.Font = New System.Drawing.Font("Arial Black", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPlTempo.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.lbPlTempo.Location = New System.Drawing.Point(99, 0)
        Me.lbPlTempo.Name = "lbPlTempo"
        Me.lbPlTempo.Size = New System.Drawing.Size(102, 27)
        Me.lbPlTempo.TabIndex = 25
        Me.lbPlTempo.Text = "00:00:00"
        '
        'cmdNextPlay
        '
        Me.cmdNextPlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNextPlay.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdNextPlay.Image = CType(resources.GetObject("cmdNextPlay.Image"), System.Drawing.Image)
        Me.cmdNextPlay.Location = New System.Drawing.Point(426, 71)
        Me.cmdNextPlay.Name = "cmdNextPlay"
        Me.cmdNextPlay.Size = New System.Drawing.Size(36, 33)
        Me.cmdNextPlay.TabIndex = 19
        '
        'cmdPrevPlay
        '
        Me.cmdPrevPlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrevPlay.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPrevPlay.Image = CType(resources.GetObject("cmdPrevPlay.Image"), System.Drawing.Image)
        Me.cmdPrevPlay.Location = New System.Drawing.Point(393, 71)
        Me.cmdPrevPlay.Name = "cmdPrevPlay"
        Me.cmdPrevPlay.Size = New System.Drawing.Size(36, 33)
        Me.cmdPrevPlay.TabIndex = 17
        '
        'chkMedia
        '
        Me.chkMedia.AutoSize = True
        Me.chkMedia.Location = New System.Drawing.Point(206, 64)
        Me.chkMedia.Name = "chkMedia"
        Me.chkMedia.Size = New System.Drawing.Size(55, 17)
        Me.chkMedia.TabIndex = 15
        Me.chkMedia.Text = "Média"
        Me.chkMedia.UseVisualStyleBackColor = True
        '
        'rdTodas
        '
        Me.rdTodas.AutoSize = True
        Me.rdTodas.Checked = True
        Me.rdTodas.Location = New System.Drawing.Point(112, 30)
        Me.rdTodas.Name = "rdTodas"
        Me.rdTodas.Size = New System.Drawing.Size(55, 17)
        Me.rdTodas.TabIndex = 12
        Me.rdTodas.TabStop = True
        Me.rdTodas.Text = "Todas"
        Me.rdTodas.UseVisualStyleBackColor = True
        '
        'rdNaoAtendidas
        '
        Me.rdNaoAtendidas.AutoSize = True
        Me.rdNaoAtendidas.Location = New System.Drawing.Point(112, 80)
        Me.rdNaoAtendidas.Name = "rdNaoAtendidas"
        Me.rdNaoAtendidas.Size = New System.Drawing.Size(94, 17)
        Me.rdNaoAtendidas.TabIndex = 11
        Me.rdNaoAtendidas.Text = "Não atendidas"
        Me.rdNaoAtendidas.UseVisualStyleBackColor = True
        '
        'rdRecebidas
        '
        Me.rdRecebidas.AutoSize = True
        Me.rdRecebidas.Location = New System.Drawing.Point(112, 64)
        Me.rdRecebidas.Name = "rdRecebidas"
        Me.rdRecebidas.Size = New System.Drawing.Size(76, 17)
        Me.rdRecebidas.TabIndex = 10
        Me.rdRecebidas.Text = "Recebidas"
        Me.rdRecebidas.UseVisualStyleBackColor = True
        '
        'rdOriginadas
        '
        Me.rdOriginadas.AutoSize = True
        Me.rdOriginadas.Location = New System.Drawing.Point(112, 47)
        Me.rdOriginadas.Name = "rdOriginadas"
        Me.rdOriginadas.Size = New System.Drawing.Size(75, 17)
        Me.rdOriginadas.TabIndex = 9
        Me.rdOriginadas.Text = "Originadas"
        Me.rdOriginadas.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Data início:"
        '
        'dtInicio
        '
        Me.dtInicio.CalendarFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtInicio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtInicio.Location = New System.Drawing.Point(6, 21)
        Me.dtInicio.Name = "dtInicio"
        Me.dtInicio.Size = New System.Drawing.Size(100, 22)
        Me.dtInicio.TabIndex = 5
        '
        'BtnStopPlay
        '
        Me.BtnStopPlay.BackColor = System.Drawing.SystemColors.Control
        Me.BtnStopPlay.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnStopPlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnStopPlay.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnStopPlay.Image = CType(resources.GetObject("BtnStopPlay.Image"), System.Drawing.Image)
        Me.BtnStopPlay.Location = New System.Drawing.Point(329, 71)
        Me.BtnStopPlay.Name = "BtnStopPlay"
        Me.BtnStopPlay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnStopPlay.Size = New System.Drawing.Size(33, 33)
        Me.BtnStopPlay.TabIndex = 18
        Me.BtnStopPlay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnStopPlay.UseVisualStyleBackColor = False
        '
        'cmdMudo
        '
        Me.cmdMudo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMudo.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdMudo.Image = CType(resources.GetObject("cmdMudo.Image"), System.Drawing.Image)
        Me.cmdMudo.Location = New System.Drawing.Point(458, 71)
        Me.cmdMudo.Name = "cmdMudo"
        Me.cmdMudo.Size = New System.Drawing.Size(36, 33)
        Me.cmdMudo.TabIndex = 20
        '
        'SliderVolume
        '
        Me.SliderVolume.LargeChange = 1
        Me.SliderVolume.Location = New System.Drawing.Point(499, 47)
        Me.SliderVolume.Maximum = 100
        Me.SliderVolume.Minimum = 1
        Me.SliderVolume.Name = "SliderVolume"
        Me.SliderVolume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SliderVolume.Size = New System.Drawing.Size(42, 61)
        Me.SliderVolume.TabIndex = 1
        Me.SliderVolume.TickFrequency = 11100
        Me.SliderVolume.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.SliderVolume.Value = 100
        '
        'chkNaoOuvidas
        '
        Me.chkNaoOuvidas.AutoSize = True
        Me.chkNaoOuvidas.Location = New System.Drawing.Point(206, 47)
        Me.chkNaoOuvidas.Name = "chkNaoOuvidas"
        Me.chkNaoOuvidas.Size = New System.Drawing.Size(123, 17)
        Me.chkNaoOuvidas.TabIndex = 14
        Me.chkNaoOuvidas.Text = "Apenas não ouvidas"
        Me.chkNaoOuvidas.UseVisualStyleBackColor = True
        '
        'chkApenasImportantes
        '
        Me.chkApenasImportantes.AutoSize = True
        Me.chkApenasImportantes.Location = New System.Drawing.Point(206, 30)
        Me.chkApenasImportantes.Name = "chkApenasImportantes"
        Me.chkApenasImportantes.Size = New System.Drawing.Size(119, 17)
        Me.chkApenasImportantes.TabIndex = 13
        Me.chkApenasImportantes.Text = "Apenas importantes"
        Me.chkApenasImportantes.UseVisualStyleBackColor = True
        '
        'cmdMudoX
        '
        Me.cmdMudoX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMudoX.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdMudoX.Image = CType(resources.GetObject("cmdMudoX.Image"), System.Drawing.Image)
        Me.cmdMudoX.Location = New System.Drawing.Point(458, 71)
        Me.cmdMudoX.Name = "cmdMudoX"
        Me.cmdMudoX.Size = New System.Drawing.Size(36, 33)
        Me.cmdMudoX.TabIndex = 29
        '
        'SliderPlay
        '
        Me.SliderPlay.Location = New System.Drawing.Point(325, 47)
        Me.SliderPlay.Maximum = 100
        Me.SliderPlay.Name = "SliderPlay"
        Me.SliderPlay.Size = New System.Drawing.Size(175, 42)
        Me.SliderPlay.TabIndex = 21
        Me.SliderPlay.TickFrequency = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Data final:"
        '
        'dtFinal
        '
        Me.dtFinal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFinal.Location = New System.Drawing.Point(6, 62)
        Me.dtFinal.Name = "dtFinal"
        Me.dtFinal.Size = New System.Drawing.Size(100, 22)
        Me.dtFinal.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdPesquisar)
        Me.Panel1.Controls.Add(Me.rdRamal)
        Me.Panel1.Controls.Add(Me.txtPesquisa)
        Me.Panel1.Controls.Add(Me.rdTelefone)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(550, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(175, 108)
        Me.Panel1.TabIndex = 0
        '
        'cmdPesquisar
        '
        Me.cmdPesquisar.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPesquisar.Image = My.Resources.Resources.Pesquisar
        Me.cmdPesquisar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPesquisar.Location = New System.Drawing.Point(3, 56)
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Size = New System.Drawing.Size(171, 52)
        Me.cmdPesquisar.TabIndex = 2
        Me.cmdPesquisar.Text = "Pesquisar"
        Me.cmdPesquisar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPesquisar.UseVisualStyleBackColor = True
        '
        'rdRamal
        '
        Me.rdRamal.AutoSize = True
        Me.rdRamal.Location = New System.Drawing.Point(69, 35)
        Me.rdRamal.Name = "rdRamal"
        Me.rdRamal.Size = New System.Drawing.Size(55, 17)
        Me.rdRamal.TabIndex = 6
        Me.rdRamal.Text = "Ramal"
        Me.rdRamal.UseVisualStyleBackColor = True
        '
        'txtPesquisa
        '
        Me.txtPesquisa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtPesquisa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtPesquisa.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPesquisa.Location = New System.Drawing.Point(3, 3)
        Me.txtPesquisa.Name = "txtPesquisa"
        Me.txtPesquisa.Size = New System.Drawing.Size(168, 29)
        Me.txtPesquisa.TabIndex = 0
        '
        'rdTelefone
        '
        Me.rdTelefone.AutoSize = True
        Me.rdTelefone.Checked = True
        Me.rdTelefone.Location = New System.Drawing.Point(3, 35)
        Me.rdTelefone.Name = "rdTelefone"
        Me.rdTelefone.Size = New System.Drawing.Size(67, 17)
        Me.rdTelefone.TabIndex = 5
        Me.rdTelefone.TabStop = True
        Me.rdTelefone.Text = "Telefone"
        Me.rdTelefone.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkFiltrarInternoCaptura)
        Me.TabPage2.Controls.Add(Me.chkFiltraLocal)
        Me.TabPage2.Controls.Add(Me.chkFiltrarDDD)
        Me.TabPage2.Controls.Add(Me.chkSubstituirCanalNomePa)
        Me.TabPage2.Controls.Add(Me.chkRecalcularDuracoes)
        Me.TabPage2.Controls.Add(Me.chkLigacoesFormatoWavAzul)
        Me.TabPage2.Controls.Add(Me.chkLigacoesSemArquivosVermelho)
        Me.TabPage2.Controls.Add(Me.chkNegritarLigacoes)
        Me.TabPage2.Controls.Add(Me.ComboBoxDynamicRange)
        Me.TabPage2.Controls.Add(Me.ComboBoxDevPlayback)
        Me.TabPage2.Controls.Add(Me.ComboBoxFrequency)
        Me.TabPage2.Controls.Add(Me.ComboBoxChannels)
        Me.TabPage2.Controls.Add(Me.ComboBoxBitsPerSample)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(728, 114)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Preferências"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkFiltrarInternoCaptura
        '
        Me.chkFiltrarInternoCaptura.AutoSize = True
        Me.chkFiltrarInternoCaptura.Location = New System.Drawing.Point(6, 77)
        Me.chkFiltrarInternoCaptura.Name = "chkFiltrarInternoCaptura"
        Me.chkFiltrarInternoCaptura.Size = New System.Drawing.Size(129, 17)
        Me.chkFiltrarInternoCaptura.TabIndex = 34
        Me.chkFiltrarInternoCaptura.Text = "Filtrar Interno/Captura"
        Me.chkFiltrarInternoCaptura.UseVisualStyleBackColor = True
        '
        'chkFiltraLocal
        '
        Me.chkFiltraLocal.AutoSize = True
        Me.chkFiltraLocal.Location = New System.Drawing.Point(5, 54)
        Me.chkFiltraLocal.Name = "chkFiltraLocal"
        Me.chkFiltraLocal.Size = New System.Drawing.Size(76, 17)
        Me.chkFiltraLocal.TabIndex = 33
        Me.chkFiltraLocal.Text = "Filtrar local"
        Me.chkFiltraLocal.UseVisualStyleBackColor = True
        '
        'chkFiltrarDDD
        '
        Me.chkFiltrarDDD.AutoSize = True
        Me.chkFiltrarDDD.Location = New System.Drawing.Point(5, 31)
        Me.chkFiltrarDDD.Name = "chkFiltrarDDD"
        Me.chkFiltrarDDD.Size = New System.Drawing.Size(132, 17)
        Me.chkFiltrarDDD.TabIndex = 32
        Me.chkFiltrarDDD.Text = "Filtrar DDD (Originado)"
        Me.chkFiltrarDDD.UseVisualStyleBackColor = True
        '
        'chkSubstituirCanalNomePa
        '
        Me.chkSubstituirCanalNomePa.AutoSize = True
        Me.chkSubstituirCanalNomePa.Location = New System.Drawing.Point(6, 8)
        Me.chkSubstituirCanalNomePa.Name = "chkSubstituirCanalNomePa"
        Me.chkSubstituirCanalNomePa.Size = New System.Drawing.Size(124, 17)
        Me.chkSubstituirCanalNomePa.TabIndex = 31
        Me.chkSubstituirCanalNomePa.Text = "Exibir nome do canal"
        Me.ToolTip1.SetToolTip(Me.chkSubstituirCanalNomePa, "Substitui o número do canal pelo nome.")
        Me.chkSubstituirCanalNomePa.UseVisualStyleBackColor = True
        '
        'chkRecalcularDuracoes
        '
        Me.chkRecalcularDuracoes.AutoSize = True
        Me.chkRecalcularDuracoes.Enabled = False
        Me.chkRecalcularDuracoes.Location = New System.Drawing.Point(136, 79)
        Me.chkRecalcularDuracoes.Name = "chkRecalcularDuracoes"
        Me.chkRecalcularDuracoes.Size = New System.Drawing.Size(313, 17)
        Me.chkRecalcularDuracoes.TabIndex = 30
        Me.chkRecalcularDuracoes.Text = "Recalcular duração para durações 00:00:00 (processo lento)"
        Me.chkRecalcularDuracoes.UseVisualStyleBackColor = True
        Me.chkRecalcularDuracoes.Visible = False
        '
        'chkLigacoesFormatoWavAzul
        '
        Me.chkLigacoesFormatoWavAzul.AutoSize = True
        Me.chkLigacoesFormatoWavAzul.Enabled = False
        Me.chkLigacoesFormatoWavAzul.Location = New System.Drawing.Point(136, 56)
        Me.chkLigacoesFormatoWavAzul.Name = "chkLigacoesFormatoWavAzul"
        Me.chkLigacoesFormatoWavAzul.Size = New System.Drawing.Size(213, 17)
        Me.chkLigacoesFormatoWavAzul.TabIndex = 29
        Me.chkLigacoesFormatoWavAzul.Text = "Exibir ligações no formato WAV em azul"
        Me.chkLigacoesFormatoWavAzul.UseVisualStyleBackColor = True
        Me.chkLigacoesFormatoWavAzul.Visible = False
        '
        'chkLigacoesSemArquivosVermelho
        '
        Me.chkLigacoesSemArquivosVermelho.AutoSize = True
        Me.chkLigacoesSemArquivosVermelho.Enabled = False
        Me.chkLigacoesSemArquivosVermelho.Location = New System.Drawing.Point(136, 33)
        Me.chkLigacoesSemArquivosVermelho.Name = "chkLigacoesSemArquivosVermelho"
        Me.chkLigacoesSemArquivosVermelho.Size = New System.Drawing.Size(224, 17)
        Me.chkLigacoesSemArquivosVermelho.TabIndex = 28
        Me.chkLigacoesSemArquivosVermelho.Text = "Exibir ligações sem arquivos em vermelho."
        Me.chkLigacoesSemArquivosVermelho.UseVisualStyleBackColor = True
        Me.chkLigacoesSemArquivosVermelho.Visible = False
        '
        'chkNegritarLigacoes
        '
        Me.chkNegritarLigacoes.AutoSize = True
        Me.chkNegritarLigacoes.Enabled = False
        Me.chkNegritarLigacoes.Location = New System.Drawing.Point(136, 10)
        Me.chkNegritarLigacoes.Name = "chkNegritarLigacoes"
        Me.chkNegritarLigacoes.Size = New System.Drawing.Size(223, 17)
        Me.chkNegritarLigacoes.TabIndex = 27
        Me.chkNegritarLigacoes.Text = "Exibir ligações não acessadas em negrito."
        Me.chkNegritarLigacoes.UseVisualStyleBackColor = True
        Me.chkNegritarLigacoes.Visible = False
        '
        'ComboBoxDynamicRange
        '
        Me.ComboBoxDynamicRange.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxDynamicRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxDynamicRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDynamicRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxDynamicRange.Items.AddRange(New Object() {" 48 dB", " 96 dB", "144 dB", "192 dB"})
        Me.ComboBoxDynamicRange.Location = New System.Drawing.Point(547, 10)
        Me.ComboBoxDynamicRange.Name = "ComboBoxDynamicRange"
        Me.ComboBoxDynamicRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxDynamicRange.Size = New System.Drawing.Size(113, 21)
        Me.ComboBoxDynamicRange.TabIndex = 26
        Me.ComboBoxDynamicRange.Visible = False
        '
        'ComboBoxDevPlayback
        '
        Me.ComboBoxDevPlayback.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxDevPlayback.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxDevPlayback.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDevPlayback.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxDevPlayback.Location = New System.Drawing.Point(428, 10)
        Me.ComboBoxDevPlayback.Name = "ComboBoxDevPlayback"
        Me.ComboBoxDevPlayback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxDevPlayback.Size = New System.Drawing.Size(113, 21)
        Me.ComboBoxDevPlayback.TabIndex = 15
        Me.ComboBoxDevPlayback.Visible = False
        '
        'ComboBoxFrequency
        '
        Me.ComboBoxFrequency.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxFrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFrequency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxFrequency.Items.AddRange(New Object() {"8000", "11025", "16000", "22050", "24000", "44100", "32000", "48000", "88200", "96000"})
        Me.ComboBoxFrequency.Location = New System.Drawing.Point(428, 31)
        Me.ComboBoxFrequency.Name = "ComboBoxFrequency"
        Me.ComboBoxFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxFrequency.Size = New System.Drawing.Size(113, 21)
        Me.ComboBoxFrequency.TabIndex = 14
        Me.ComboBoxFrequency.Visible = False
        '
        'ComboBoxChannels
        '
        Me.ComboBoxChannels.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxChannels.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxChannels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChannels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxChannels.Items.AddRange(New Object() {"Mono", "Stereo", "Stereo+low", "Stereo+center", "Stereo+center+low", "Quadro", "Quadro+low", "Quadro+center", "Dolby"})
        Me.ComboBoxChannels.Location = New System.Drawing.Point(428, 54)
        Me.ComboBoxChannels.Name = "ComboBoxChannels"
        Me.ComboBoxChannels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxChannels.Size = New System.Drawing.Size(113, 21)
        Me.ComboBoxChannels.TabIndex = 13
        Me.ComboBoxChannels.Visible = False
        '
        'ComboBoxBitsPerSample
        '
        Me.ComboBoxBitsPerSample.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxBitsPerSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxBitsPerSample.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBitsPerSample.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxBitsPerSample.Items.AddRange(New Object() {"8", "16", "24", "32"})
        Me.ComboBoxBitsPerSample.Location = New System.Drawing.Point(547, 37)
        Me.ComboBoxBitsPerSample.Name = "ComboBoxBitsPerSample"
        Me.ComboBoxBitsPerSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxBitsPerSample.Size = New System.Drawing.Size(113, 21)
        Me.ComboBoxBitsPerSample.TabIndex = 12
        Me.ComboBoxBitsPerSample.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "recebida.ico")
        Me.ImageList1.Images.SetKeyName(1, "originada.ico")
        Me.ImageList1.Images.SetKeyName(2, "important.ico")
        Me.ImageList1.Images.SetKeyName(3, "nao_importante.ico")
        Me.ImageList1.Images.SetKeyName(4, "NaoAtendida.png")
        Me.ImageList1.Images.SetKeyName(5, "pdf.png")
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'BkwAtualizaDuracao
        '
        Me.BkwAtualizaDuracao.WorkerReportsProgress = True
        Me.BkwAtualizaDuracao.WorkerSupportsCancellation = True
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "logo164x39.jpg")
        '
        'ImportarDiretórioComLigaçõesToolStripMenuItem
        '
        Me.ImportarDiretórioComLigaçõesToolStripMenuItem.Name = "ImportarDiretórioComLigaçõesToolStripMenuItem"
        Me.ImportarDiretórioComLigaçõesToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ImportarDiretórioComLigaçõesToolStripMenuItem.Text = "Importar diretório com ligações"
        '
        'CaixaImportarDiretorio
        '
        Me.CaixaImportarDiretorio.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.CaixaImportarDiretorio.ShowNewFolderButton = False
        '
        'frmLigacoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 523)
        Me.Controls.Add(Me.SplitContainer1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmLigacoes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pesquisa por ligações"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuContextoMedia.ResumeLayout(False)
        CType(Me.AxNCTWavRecord1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuDeContexto.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.SliderVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SliderPlay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
