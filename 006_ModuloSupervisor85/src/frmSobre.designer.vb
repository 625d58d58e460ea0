<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSobre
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSobre))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblVersao = New System.Windows.Forms.Label
        Me.lblLinkVesao = New System.Windows.Forms.Label
        Me.AuPx1 = New AUPx.AUPx
        Me.timeOut = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(39, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Módulo Supervisor 8.5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(231, 104)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Copyright (C) 2002 - 2011 - Direitos Reservados" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Projeto e" & _
            " desenvolvimento:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Eng. Carlos M. Andrade" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Apoio da equipe de desenvolvimento Lansaro" & _
            "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 207)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(244, 57)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Este software é freeware e foi desenvolvido para utilização em conjunto com o Gra" & _
            "vador" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " operando em modo PA ou Canal e sua interface."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(268, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "_____________________________________________"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Location = New System.Drawing.Point(98, 267)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblVersao
        '
        Me.lblVersao.AutoSize = True
        Me.lblVersao.Location = New System.Drawing.Point(98, 42)
        Me.lblVersao.Name = "lblVersao"
        Me.lblVersao.Size = New System.Drawing.Size(58, 13)
        Me.lblVersao.TabIndex = 5
        Me.lblVersao.Text = "Versão 8.5"
        '
        'lblLinkVesao
        '
        Me.lblLinkVesao.AutoSize = True
        Me.lblLinkVesao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinkVesao.ForeColor = System.Drawing.Color.Blue
        Me.lblLinkVesao.Location = New System.Drawing.Point(54, 55)
        Me.lblLinkVesao.Name = "lblLinkVesao"
        Me.lblLinkVesao.Size = New System.Drawing.Size(177, 26)
        Me.lblLinkVesao.TabIndex = 6
        Me.lblLinkVesao.Text = "Clique aqui para verificar e atualizar " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "este software onl" & _
            "ine (se disponível)"
        '
        'AuPx1
        '
        Me.AuPx1.AtualizaAutomaticamente = False
        Me.AuPx1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AuPx1.EndereçoArquivoVersao = Nothing
        Me.AuPx1.EndereçoArquivoVersaoLocal = "C:\Arquivos de programas\Microsoft Visual Studio 9.0\Common7\IDE\v.up"
        Me.AuPx1.EndereçoDownload = "http://www.pctelonline.example/update/Supervisor/SetupSupervisor85RC1.exe"
        Me.AuPx1.EndereçoLocal = "AgUpdate.exe"
        Me.AuPx1.Location = New System.Drawing.Point(4, 207)
        Me.AuPx1.Name = "AuPx1"
        Me.AuPx1.Size = New System.Drawing.Size(288, 53)
        Me.AuPx1.TabIndex = 7
        Me.AuPx1.TempoVerificação = 1
        Me.AuPx1.TextoStatus = Nothing
        Me.AuPx1.VersaoNoLocal = Nothing
        Me.AuPx1.Visible = False
        '
        'timeOut
        '
        Me.timeOut.Interval = 15000
        '
        'frmSobre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(296, 298)
        Me.Controls.Add(Me.AuPx1)
        Me.Controls.Add(Me.lblLinkVesao)
        Me.Controls.Add(Me.lblVersao)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSobre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sobre"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblVersao As System.Windows.Forms.Label
    Friend WithEvents lblLinkVesao As System.Windows.Forms.Label
    Friend WithEvents AuPx1 As AUPx.AUPx
    Friend WithEvents timeOut As System.Windows.Forms.Timer
End Class
