''' <summary>
''' Closes on F11, sets the shared flag pkgDebugAtivo to True whenever it closes, and empties
''' PictureBox1 when the picture is clicked.
''' </summary>
Public Class frmAudio
    Private Sub frmAudio_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close path runs this handler, including F11 and the window's close button.
        pkgDebugAtivo = True
    End Sub

    Private Sub frmAudio_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Unless KeyPreview is on, this only fires when the form itself has focus.
        If e.KeyCode = Keys.F11 Then Me.Close()
    End Sub

    Private Sub frmAudio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        PictureBox1.Image = Nothing
    End Sub
End Class
