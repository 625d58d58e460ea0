''' <summary>
''' Form that shows a marquee progress bar and stays above other windows; a timer tick forces it to
''' repaint.
''' </summary>
Public Class frmEnvio
	Private Sub frmEnvio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		System.Windows.Forms.Application.DoEvents()
		Me.ProgressBar1.Style = ProgressBarStyle.Marquee
		Me.ProgressBar1.Enabled = True
		Me.TopMost = True
	End Sub
	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		Me.Refresh()
	End Sub

End Class
