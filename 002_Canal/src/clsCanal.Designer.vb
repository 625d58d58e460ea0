<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class clsCanal
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(clsCanal))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AlterarNomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarTipoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinhaTroncoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinhaDigitalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RamalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HabilitarEscutaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopiarNúmeroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GráficosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PesquisarLigaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarTempoOciosoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrTempo = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAlerta = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCanalLigacoes = New System.Windows.Forms.Button()
        Me.cmdEscuta = New System.Windows.Forms.Button()
        Me.lbTempo = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtBinaLabel = New System.Windows.Forms.Label()
        Me.NomeCanal = New System.Windows.Forms.Label()
        Me.tmrTimeOutMouseMove = New System.Windows.Forms.Timer(Me.components)
        Me.CanalPainel = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tmrTempoOcioso = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.CanalPainel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlterarNomeToolStripMenuItem, Me.AlterarTipoToolStripMenuItem, Me.ToolStripMenuItem1, Me.HabilitarEscutaToolStripMenuItem, Me.ToolStripMenuItem2, Me.CopiarNúmeroToolStripMenuItem, Me.ToolStripMenuItem3, Me.GráficosToolStripMenuItem, Me.PesquisarLigaçõesToolStripMenuItem, Me.MostrarTempoOciosoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(189, 176)
        '
        'AlterarNomeToolStripMenuItem
        '
        Me.AlterarNomeToolStripMenuItem.Name = "AlterarNomeToolStripMenuItem"
        Me.AlterarNomeToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.AlterarNomeToolStripMenuItem.Text = "Alterar nome"
        '
        'AlterarTipoToolStripMenuItem
        '
        Me.AlterarTipoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LinhaTroncoToolStripMenuItem, Me.LinhaDigitalToolStripMenuItem, Me.RamalToolStripMenuItem})
        Me.AlterarTipoToolStripMenuItem.Image = My.Resources.Resources.ramal_preto
        Me.AlterarTipoToolStripMenuItem.Name = "AlterarTipoToolStripMenuItem"
        Me.AlterarTipoToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.AlterarTipoToolStripMenuItem.Text = "Tipo"
        '
        'LinhaTroncoToolStripMenuItem
        '
        Me.LinhaTroncoToolStripMenuItem.Image = My.Resources.Resources.ramal_preto
        Me.LinhaTroncoToolStripMenuItem.Name = "LinhaTroncoToolStripMenuItem"
        Me.LinhaTroncoToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.LinhaTroncoToolStripMenuItem.Text = "Linha comum"
        '
        'LinhaDigitalToolStripMenuItem
        '
        Me.LinhaDigitalToolStripMenuItem.Image = My.Resources.Resources.linhadigital_preto
        Me.LinhaDigitalToolStripMenuItem.Name = "LinhaDigitalToolStripMenuItem"
        Me.LinhaDigitalToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.LinhaDigitalToolStripMenuItem.Text = "Linha digital"
        '
        'RamalToolStripMenuItem
        '
        Me.RamalToolStripMenuItem.Image = My.Resources.Resources.celular_preto
        Me.RamalToolStripMenuItem.Name = "RamalToolStripMenuItem"
        Me.RamalToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.RamalToolStripMenuItem.Text = "Celular"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(185, 6)
        '
        'HabilitarEscutaToolStripMenuItem
        '
        Me.HabilitarEscutaToolStripMenuItem.Image = My.Resources.Resources.som
        Me.HabilitarEscutaToolStripMenuItem.Name = "HabilitarEscutaToolStripMenuItem"
        Me.HabilitarEscutaToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.HabilitarEscutaToolStripMenuItem.Text = "Escutar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(185, 6)
        '
        'CopiarNúmeroToolStripMenuItem
        '
        Me.CopiarNúmeroToolStripMenuItem.Name = "CopiarNúmeroToolStripMenuItem"
        Me.CopiarNúmeroToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.CopiarNúmeroToolStripMenuItem.Text = "Copiar número"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(185, 6)
        '
        'GráficosToolStripMenuItem
        '
        Me.GráficosToolStripMenuItem.Enabled = False
        Me.GráficosToolStripMenuItem.Name = "GráficosToolStripMenuItem"
        Me.GráficosToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.GráficosToolStripMenuItem.Text = "Gráficos"
        '
        'PesquisarLigaçõesToolStripMenuItem
        '
        Me.PesquisarLigaçõesToolStripMenuItem.Image = My.Resources.Resources.relatorio_telefone_bkWhite
        Me.PesquisarLigaçõesToolStripMenuItem.Name = "PesquisarLigaçõesToolStripMenuItem"
        Me.PesquisarLigaçõesToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PesquisarLigaçõesToolStripMenuItem.Text = "Pesquisar ligações"
        '
        'MostrarTempoOciosoToolStripMenuItem
        '
        Me.MostrarTempoOciosoToolStripMenuItem.Name = "MostrarTempoOciosoToolStripMenuItem"
        Me.MostrarTempoOciosoToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.MostrarTempoOciosoToolStripMenuItem.Text = "Mostrar tempo ocioso"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ramal_preto1.png")
        Me.ImageList1.Images.SetKeyName(1, "ramal_verde1.png")
        Me.ImageList1.Images.SetKeyName(2, "ramal_vermelho1.png")
        Me.ImageList1.Images.SetKeyName(3, "celular_preto1.png")
        Me.ImageList1.Images.SetKeyName(4, "celular_verde1.png")
        Me.ImageList1.Images.SetKeyName(5, "celular_vermelho1.png")
        Me.ImageList1.Images.SetKeyName(6, "linhadigital_preto1.png")
        Me.ImageList1.Images.SetKeyName(7, "linhadigital_verde1.png")
        Me.ImageList1.Images.SetKeyName(8, "linhadigital_vermelho1.png")
        '
        'tmrTempo
        '
        Me.tmrTempo.Interval = 1000
        '
        'tmrAlerta
        '
        Me.tmrAlerta.Interval = 500
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Dica"
        '
        'cmdCanalLigacoes
        '
        Me.cmdCanalLigacoes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCanalLigacoes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCanalLigacoes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCanalLigacoes.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.cmdCanalLigacoes.Image = My.Resources.Resources.ramal_preto2
        Me.cmdCanalLigacoes.Location = New System.Drawing.Point(6, 14)
        Me.cmdCanalLigacoes.Name = "cmdCanalLigacoes"
        Me.cmdCanalLigacoes.Size = New System.Drawing.Size(48, 53)
        Me.cmdCanalLigacoes.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdCanalLigacoes, "Clique aqui para pesquisar ligações deste canal")
        Me.cmdCanalLigacoes.UseVisualStyleBackColor = False
        '
        'cmdEscuta
        '
        Me.cmdEscuta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEscuta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEscuta.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.cmdEscuta.Image = CType(resources.GetObject("cmdEscuta.Image"), System.Drawing.Image)
        Me.cmdEscuta.Location = New System.Drawing.Point(53, 14)
        Me.cmdEscuta.Name = "cmdEscuta"
        Me.cmdEscuta.Size = New System.Drawing.Size(24, 34)
        Me.cmdEscuta.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.cmdEscuta, "Clique para escutar a ligação em curso")
        Me.cmdEscuta.UseVisualStyleBackColor = False
        '
        'lbTempo
        '
        Me.lbTempo.BackColor = System.Drawing.Color.DarkSlateGray
        Me.lbTempo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTempo.ForeColor = System.Drawing.Color.Gainsboro
        Me.lbTempo.Location = New System.Drawing.Point(67, 0)
        Me.lbTempo.Name = "lbTempo"
        Me.lbTempo.Size = New System.Drawing.Size(73, 35)
        Me.lbTempo.TabIndex = 6
        Me.lbTempo.Text = "00:00:00"
        Me.lbTempo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lbTempo, "Tempo da chamada / Tempo ocioso")
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.Beige
        Me.txtID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtID.ForeColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(48, 34)
        Me.txtID.Multiline = True
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(89, 19)
        Me.txtID.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.txtID, "Número identificado")
        '
        'txtBinaLabel
        '
        Me.txtBinaLabel.BackColor = System.Drawing.Color.Transparent
        Me.txtBinaLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtBinaLabel.ForeColor = System.Drawing.Color.Black
        Me.txtBinaLabel.Image = My.Resources.Resources.fundotexto2
        Me.txtBinaLabel.Location = New System.Drawing.Point(47, 34)
        Me.txtBinaLabel.Name = "txtBinaLabel"
        Me.txtBinaLabel.Size = New System.Drawing.Size(90, 19)
        Me.txtBinaLabel.TabIndex = 15
        Me.txtBinaLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.txtBinaLabel, "Número telefônico identificado")
        '
        'NomeCanal
        '
        Me.NomeCanal.AutoSize = True
        Me.NomeCanal.BackColor = System.Drawing.Color.Transparent
        Me.NomeCanal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeCanal.ForeColor = System.Drawing.Color.DarkBlue
        Me.NomeCanal.Location = New System.Drawing.Point(3, -1)
        Me.NomeCanal.Name = "NomeCanal"
        Me.NomeCanal.Size = New System.Drawing.Size(24, 16)
        Me.NomeCanal.TabIndex = 10
        Me.NomeCanal.Text = "01"
        Me.ToolTip1.SetToolTip(Me.NomeCanal, "Número ou nome do canal (pode ser alterado no menu)")
        '
        'tmrTimeOutMouseMove
        '
        Me.tmrTimeOutMouseMove.Interval = 1000
        '
        'CanalPainel
        '
        Me.CanalPainel.BackColor = System.Drawing.Color.Transparent
        Me.CanalPainel.ContextMenuStrip = Me.ContextMenuStrip1
        Me.CanalPainel.Controls.Add(Me.cmdCanalLigacoes)
        Me.CanalPainel.Controls.Add(Me.cmdEscuta)
        Me.CanalPainel.Controls.Add(Me.Panel1)
        Me.CanalPainel.Controls.Add(Me.NomeCanal)
        Me.CanalPainel.Location = New System.Drawing.Point(0, 0)
        Me.CanalPainel.Name = "CanalPainel"
        Me.CanalPainel.Size = New System.Drawing.Size(146, 71)
        Me.CanalPainel.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.txtBinaLabel)
        Me.Panel1.Controls.Add(Me.lbTempo)
        Me.Panel1.Controls.Add(Me.txtID)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Panel1.Location = New System.Drawing.Point(6, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(137, 53)
        Me.Panel1.TabIndex = 14
        '
        'tmrTempoOcioso
        '
        Me.tmrTempoOcioso.Interval = 1000
        '
        'clsCanal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.CanalPainel)
        Me.Name = "clsCanal"
        Me.Size = New System.Drawing.Size(146, 71)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.CanalPainel.ResumeLayout(False)
        Me.CanalPainel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tmrTempo As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AlterarNomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlterarTipoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinhaTroncoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinhaDigitalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RamalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PesquisarLigaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GráficosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HabilitarEscutaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrAlerta As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrTimeOutMouseMove As System.Windows.Forms.Timer
    Friend WithEvents CanalPainel As System.Windows.Forms.Panel
    Friend WithEvents cmdCanalLigacoes As System.Windows.Forms.Button
    Friend WithEvents cmdEscuta As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbTempo As System.Windows.Forms.Label
    Friend WithEvents NomeCanal As System.Windows.Forms.Label
    Friend WithEvents txtBinaLabel As System.Windows.Forms.Label
    Friend WithEvents CopiarNúmeroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents MostrarTempoOciosoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrTempoOcioso As System.Windows.Forms.Timer
End Class
