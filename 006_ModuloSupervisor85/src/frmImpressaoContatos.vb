''' <summary>
''' Print window of a contact: shows the fields the contacts window sets and prints them. The
''' printer is a device, so Imprimir opens the print preview.
''' </summary>
Public Class frmImpressaoContatos

    Public Property Nome As String = ""
    Public Property Endereço As String = ""
    Public Property Telefone1 As String = ""
    Public Property Telefone2 As String = ""
    Public Property Telefone3 As String = ""
    Public Property Telefone4 As String = ""
    Public Property Observação As String = ""

    ''' <summary>The contact as printed, one field a line.</summary>
    Public Function fnTextoDaFicha() As String
        Dim linhas As New List(Of String) From {
            "Nome:        " & Nome,
            "Endereço:    " & Endereço,
            "Telefone 1:  " & Telefone1,
            "Telefone 2:  " & Telefone2,
            "Telefone 3:  " & Telefone3,
            "Telefone 4:  " & Telefone4,
            "Observação:  " & Observação}
        Return String.Join(vbCrLf, linhas)
    End Function

    Private Sub frmImpressaoContatos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFicha.Text = fnTextoDaFicha()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Using fonte As New Font("Courier New", 10)
            e.Graphics.DrawString(fnTextoDaFicha(), fonte, Brushes.Black, e.MarginBounds)
        End Using
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        PrintPreviewDialog1.ShowDialog(Me)
    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Close()
    End Sub

End Class
