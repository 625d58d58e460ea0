''' <summary>
''' Print window of the calls list: a preview of the list its owner window shows (the visible
''' columns of its grid), which Imprimir sends to a printer.
''' </summary>
Public Class Impressao

    ''' <summary>
    ''' Text lines to print, filled on Load by fnLinhasDaLista and read by PrintPage through
    ''' proximaLinha.
    ''' </summary>
    Private linhas As New List(Of String)
    ''' <summary>
    ''' Index of the next entry in linhas to draw. It carries over between PrintPage calls so each
    ''' page resumes where the last one stopped.
    ''' </summary>
    Private proximaLinha As Integer

    Private Sub Impressao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Owner must already be a frmLigacoes here. Otherwise the list is empty and only the title
        ' line prints. InvalidatePreview redraws the preview now that the lines exist.
        linhas = fnLinhasDaLista()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    ''' <summary>The owner grid's header and rows, one text line each, columns separated by " | ".</summary>
    Public Function fnLinhasDaLista() As List(Of String)
        Dim texto As New List(Of String)
        Dim lista As frmLigacoes = TryCast(Owner, frmLigacoes)
        If lista Is Nothing Then Return texto
        ' Image columns are left out. Ordering by DisplayIndex makes the text follow the column
        ' order on screen rather than the collection order.
        Dim colunas As List(Of DataGridViewColumn) = lista.DataGridView1.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible AndAlso TypeOf c IsNot DataGridViewImageColumn).OrderBy(Function(c) c.DisplayIndex).ToList()
        texto.Add(String.Join(" | ", colunas.Select(Function(c) c.HeaderText)))
        For Each linha As DataGridViewRow In lista.DataGridView1.Rows
            ' The placeholder row for adding new entries holds no data.
            If linha.IsNewRow Then Continue For
            texto.Add(String.Join(" | ", colunas.Select(Function(c) Convert.ToString(linha.Cells(c.Index).FormattedValue))))
        Next
        Return texto
    End Function

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Each print run, preview or real, restarts from the first line.
        proximaLinha = 0
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Using fonte As New Font("Courier New", 8)
            ' Each page opens with the window title and the current time. A gap of one line height
            ' follows, so with height h the first list line sits at Top + 2h.
            Dim y As Single = e.MarginBounds.Top
            e.Graphics.DrawString(Text & " - " & Now.ToString("dd/MM/yyyy HH:mm"), fonte, Brushes.Black, e.MarginBounds.Left, y)
            y += fonte.GetHeight(e.Graphics) * 2
            ' A line is drawn only if it ends above the bottom margin. For example, with Bottom =
            ' 1000, y = 990 and h = 12, 1002 is not under 1000, so that line moves to the next
            ' page.
            While proximaLinha < linhas.Count AndAlso y + fonte.GetHeight(e.Graphics) < e.MarginBounds.Bottom
                e.Graphics.DrawString(linhas(proximaLinha), fonte, Brushes.Black, e.MarginBounds.Left, y)
                y += fonte.GetHeight(e.Graphics)
                proximaLinha += 1
            End While
            ' True makes PrintDocument raise PrintPage again. The next page continues at
            ' proximaLinha and repeats the title.
            e.HasMorePages = proximaLinha < linhas.Count
        End Using
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        ' Cancelling the dialog prints nothing.
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then PrintDocument1.Print()
    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Close()
    End Sub

End Class
