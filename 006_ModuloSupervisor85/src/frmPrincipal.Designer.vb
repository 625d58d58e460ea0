<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.cmdMenu = New System.Windows.Forms.Button()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExibirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LigacoesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracoesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SobreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FecharToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Status01 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status02 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrVerificaLogados = New System.Windows.Forms.Timer(Me.components)
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdMenu
        '
        Me.cmdMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMenu.Location = New System.Drawing.Point(0, 0)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(784, 24)
        Me.cmdMenu.TabIndex = 0
        Me.cmdMenu.Text = "&Menu"
        Me.cmdMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExibirToolStripMenuItem, Me.LigacoesToolStripMenuItem, Me.ContatosToolStripMenuItem, Me.ConfiguracoesToolStripMenuItem, Me.SobreToolStripMenuItem, Me.ToolStripSeparator1, Me.FecharToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(181, 142)
        '
        'ExibirToolStripMenuItem
        '
        Me.ExibirToolStripMenuItem.Name = "ExibirToolStripMenuItem"
        Me.ExibirToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExibirToolStripMenuItem.Text = "Exibir supervisor"
        '
        'LigacoesToolStripMenuItem
        '
        Me.LigacoesToolStripMenuItem.Image = Global.ModuloSupervisor85.My.Resources.Resources.Pesquisar
        Me.LigacoesToolStripMenuItem.Name = "LigacoesToolStripMenuItem"
        Me.LigacoesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LigacoesToolStripMenuItem.Text = "Ligações"
        '
        'ContatosToolStripMenuItem
        '
        Me.ContatosToolStripMenuItem.Image = Global.ModuloSupervisor85.My.Resources.Resources.userUnico
        Me.ContatosToolStripMenuItem.Name = "ContatosToolStripMenuItem"
        Me.ContatosToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ContatosToolStripMenuItem.Text = "Contatos"
        '
        'ConfiguracoesToolStripMenuItem
        '
        Me.ConfiguracoesToolStripMenuItem.Image = Global.ModuloSupervisor85.My.Resources.Resources.Configuraões
        Me.ConfiguracoesToolStripMenuItem.Name = "ConfiguracoesToolStripMenuItem"
        Me.ConfiguracoesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ConfiguracoesToolStripMenuItem.Text = "Configurações"
        '
        'SobreToolStripMenuItem
        '
        Me.SobreToolStripMenuItem.Name = "SobreToolStripMenuItem"
        Me.SobreToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SobreToolStripMenuItem.Text = "Sobre"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'FecharToolStripMenuItem
        '
        Me.FecharToolStripMenuItem.Name = "FecharToolStripMenuItem"
        Me.FecharToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FecharToolStripMenuItem.Text = "Fechar"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Supervisor 8.5"
        Me.NotifyIcon1.Visible = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Status01, Me.Status02})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 3
        '
        'Status01
        '
        Me.Status01.Name = "Status01"
        Me.Status01.Size = New System.Drawing.Size(100, 17)
        Me.Status01.Text = "Usuário:"
        '
        'Status02
        '
        Me.Status02.Name = "Status02"
        Me.Status02.Size = New System.Drawing.Size(100, 17)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "supervisor.png")
        Me.ImageList1.Images.SetKeyName(1, "userUnico.png")
        Me.ImageList1.Images.SetKeyName(2, "userVarios.png")
        '
        'tmrVerificaLogados
        '
        Me.tmrVerificaLogados.Interval = 30000
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(784, 455)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox1.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.TextBox1.Location = New System.Drawing.Point(0, 479)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(784, 60)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Visible = False
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supervisor 8.5"
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExibirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LigacoesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguracoesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SobreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FecharToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Status01 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Status02 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tmrVerificaLogados As System.Windows.Forms.Timer
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
