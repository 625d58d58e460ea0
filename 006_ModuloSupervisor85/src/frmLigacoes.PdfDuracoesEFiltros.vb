' Helper code for the call-list form: it exports call and average data to PDF with iTextSharp,
' rechecks stored call durations against the recordings on a background worker, copies a phone
' number, keeps the three filter checkboxes exclusive, and imports a folder of recordings into the
' ligacoes table. The PDF helpers read the form's datasets ds and dsMediaPdf and add cells in
' order to a PdfPTable they return. The duration check starts from a menu item, runs in
' BkwAtualizaDuracao_DoWork, advances ProgressBar1 through ProgressChanged, and ends in
' RunWorkerCompleted. After the duration check and after an import, cmdPesquisar_Click is re-run
' so the grid shows the new data.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class frmLigacoes
    Inherits System.Windows.Forms.Form
#Region " Código gerado pelo Windows Form Designer "


#End Region

    'Funções do PDF

    Public Function fnPegaColunaPDF(ByVal coluna) As String

        ' Maps a grid column index to the heading used in the PDF. Indexes 4 and 5 both give
        ' "Canal". Index 2, index 0 and anything above 11 match no Case, so the function returns
        ' Nothing.
        Select Case coluna
            Case 1  'Coluna 0 é Código (seleção foi alterada, começando na coluna 1)
                fnPegaColunaPDF = "Importante"
            Case 3
                fnPegaColunaPDF = "Tipo"
            Case 4
                fnPegaColunaPDF = "Canal"
            Case 5
                fnPegaColunaPDF = "Canal"
            Case 6
                fnPegaColunaPDF = "Data"
            Case 7
                fnPegaColunaPDF = "Hora"
            Case 8
                fnPegaColunaPDF = "Duração"
            Case 9
                fnPegaColunaPDF = "Ramal"
            Case 10
                fnPegaColunaPDF = "Telefone"
            Case 11
                fnPegaColunaPDF = "Contato"

        End Select
    End Function

    Public Function fnValidaColuna(ByVal Nome As String) As Boolean

        ' Código, Arquivo and Ouvida give False and every other name gives True, so only those
        ' three columns are marked as left out.
        Select Case Nome
            Case "Código"
                Return False
            Case "Arquivo"
                Return False
            Case "Ouvida"
                Return False
            Case Else
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Adds one PDF row of ten cells for row linha of ds.Tables(0), in a fixed column order. The
    ''' table must have ten columns for each call to fill exactly one row, and the same table object
    ''' is returned.
    ''' </summary>
    Public Function fnMontaLinha(ByVal linha As Integer, ByRef tabela As PdfPTable) As PdfPTable

        'Coloca todos os campos
        'de cada linha, na tabela
        Dim fontecontrole As Font

        fontecontrole = New Font(iTextSharp.text.Font.FontFamily.COURIER, 8)


        tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Importante").ToString, fontecontrole))
        tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Tipo").ToString, fontecontrole))
        tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Canal").ToString, fontecontrole))
        ' Keeps the first 10 characters of the date text and drops any time part. Text shorter
        ' than 10 characters throws.
        tabela.AddCell(New Phrase(CType(ds.Tables(0).Rows(linha)("Data").ToString, String).Substring(0, 10), fontecontrole))
        tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Hora").ToString, fontecontrole))
        ' The stored duration must be an integer count; an empty or non-numeric value makes CInt
        ' throw before any later cell is added.
        tabela.AddCell(New Phrase(fnFormataDuração(CInt(ds.Tables(0).Rows(linha)("Duração").ToString)), fontecontrole))
        tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Ramal").ToString, fontecontrole))

        ' Phones longer than 13 characters are cut to 8 plus "...". For example, a 14-character
        ' number prints as 11 characters.
        If ds.Tables(0).Rows(linha)("Telefone").ToString.Length > 13 Then
            tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Telefone").ToString.Substring(0, 8) + "...", fontecontrole))
        Else
            tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Telefone").ToString, fontecontrole))
        End If

        ' Contato and Observação are cut to 16 characters plus "...", so a 20-character name
        ' prints as 19 characters.
        If ds.Tables(0).Rows(linha)("Contato").ToString.Length > 16 Then
            tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Contato").ToString.Substring(0, 16) + "...", fontecontrole))
        Else
            tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Contato").ToString, fontecontrole))
        End If

        If ds.Tables(0).Rows(linha)("Observação").ToString.Length > 16 Then
            tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Observação").ToString.Substring(0, 16) + "...", fontecontrole))
        Else
            tabela.AddCell(New Phrase(ds.Tables(0).Rows(linha)("Observação").ToString, fontecontrole))
        End If

        fontecontrole = Nothing

        Return tabela

    End Function


    Private Sub MenuContextoMediaArquivoPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArquivoPdfToolStripMenuItem1.Click
        Dim documentoPdf As Document
        Dim tabela As PdfPTable
        Dim linha As Integer
        Dim coluna As Integer

        ' The dialog offers "Média.pdf" as the file name and lists only .pdf files.
        SaveFileDialog1.FileName = "Média.pdf"
        SaveFileDialog1.Filter = "Arquivos pdf (*.pdf)|*.pdf"

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Uses A4 with 5-point left and right margins and 25-point top and bottom margins,
            ' then rotates the page to landscape.
            documentoPdf = New Document(PageSize.A4, 5.0F, 5.0F, 25.0F, 25.0F)
            documentoPdf.SetPageSize(PageSize.A4.Rotate)

            Dim fsPdf As New FileStream(SaveFileDialog1.FileName, FileMode.Create)
            Try
                ' GetInstance links the writer to the document and the stream; it must run before
                ' Open so the content goes into the file.
                Dim gerapdf As PdfWriter = PdfWriter.GetInstance(documentoPdf, fsPdf)
                documentoPdf.Open()

                ' Each DataTable in dsMediaPdf becomes its own four-column table with its own
                ' heading row, added one after another.
                For counttables As Integer = 0 To dsMediaPdf.Tables.Count - 1

                    tabela = New PdfPTable(4)
                    ' Row numbering restarts at zero for each DataTable, because the rows are read
                    ' by their index inside that table.
                    linha = 0 'Coloquei porque, como são vários datagrids, isto estava me
                    'despistando, pois na linha 1 do segundo datagrid eu procurava pela
                    'linha 1+ o que sobrou do primeiro datagrid
                    coluna = 0
                    tabela = fnCriaTitulosMediaPDF(tabela)

                    While linha < dsMediaPdf.Tables(counttables).Rows.Count

                        tabela = fnMontaLinhaPdf(linha, tabela, counttables)
                        linha = linha + 1
                        coluna = 0

                    End While
                    documentoPdf.Add(tabela)
                Next

                ' Close writes out the finished PDF. The Finally then releases the file stream
                ' even if building the tables throws.
                documentoPdf.Close()
            Finally
                fsPdf.Close()
            End Try

        End If

    End Sub

    Public Function fnCriaTitulosMediaPDF(ByRef tabela As PdfPTable) As PdfPTable

        ' Four equal relative widths of 15 give each column a quarter of the table width. The
        ' array length must match the table's four columns for SetWidths to accept it.
        Dim tamanhoColunas() As Integer = {15, 15, 15, 15}
        Dim fontecontrole As Font

        fontecontrole = New Font(iTextSharp.text.Font.FontFamily.HELVETICA, 10)

        tabela.AddCell(New Phrase("Data", fontecontrole))
        tabela.AddCell(New Phrase("Ligações", fontecontrole))
        tabela.AddCell(New Phrase("Duração", fontecontrole))
        tabela.AddCell(New Phrase("Média", fontecontrole))

        fontecontrole = Nothing

        tabela.SetWidths(tamanhoColunas)
        fnCriaTitulosMediaPDF = tabela

    End Function

    ''' <summary>
    ''' Adds columns 0 to 3 of row linha of table indiceTabela by position, so their order must
    ''' match the titles.
    ''' </summary>
    Public Function fnMontaLinhaPdf(ByVal linha As Integer, ByRef tabela As PdfPTable, ByVal indiceTabela As Integer) As PdfPTable

        Dim fontecontrole As Font
        fontecontrole = New Font(iTextSharp.text.Font.FontFamily.COURIER, 8)

        ' Each call adds exactly four cells, which completes one row of the four-column table
        ' started by fnCriaTitulosMediaPDF.
        tabela.AddCell(New Phrase(dsMediaPdf.Tables(indiceTabela).Rows(linha)(0).ToString, fontecontrole))
        tabela.AddCell(New Phrase(dsMediaPdf.Tables(indiceTabela).Rows(linha)(1).ToString, fontecontrole))
        tabela.AddCell(New Phrase(dsMediaPdf.Tables(indiceTabela).Rows(linha)(2).ToString, fontecontrole))
        tabela.AddCell(New Phrase(dsMediaPdf.Tables(indiceTabela).Rows(linha)(3).ToString, fontecontrole))
        fontecontrole = Nothing
        fnMontaLinhaPdf = tabela

    End Function
    Public Delegate Sub AtribuiCmdPesquisarText(ByVal texto As String)
    Public Delegate Sub AtribuiGridWidth(ByVal coluna As Int32, ByVal width As Int32)
    Public Delegate Sub AtribuiMeText(ByVal texto As String)

    Private Sub RecalcularDuraçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecalcularDuraçõesToolStripMenuItem.Click

        ' A second click while the worker is running is ignored; RunWorkerAsync would throw on a
        ' busy worker.
        If BkwAtualizaDuracao.IsBusy Then Exit Sub

        Dim strOriginalText As String = Me.Text

        ' The title tells the user that ESC cancels; the worker checks CancellationPending once
        ' per row.
        Me.Text = "Recalculando durações... [ESC para cancelar]."

        ' Zera o ProgressBar
        ProgressBar1.Value = 0

        ' Exibe o ProgressBar
        ProgressBar1.Visible = True

        ' Processamento de eventos pendentes
        Application.DoEvents()

        ' The work then continues in BkwAtualizaDuracao_DoWork, off the UI thread.
        BkwAtualizaDuracao.RunWorkerAsync()

    End Sub

    Private Sub BkwAtualizaDuracao_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BkwAtualizaDuracao.DoWork

        Dim Contador As Long
        Dim dgvrLinha As DataGridViewRow
        Dim sNomeArquivo As String
        Dim sDuração As String

        Dim sDurManual As String
        Dim sDurArquivo As String

        ' Volta para o primeiro item
        Try
            ' The worker thread cannot set controls directly, so selecting the first cell and
            ' setting the bar's Maximum to the row count are marshalled through Invoke.
            Me.Invoke(New MethodInvoker(AddressOf PreparaProgressoDuracao))
        Catch

        End Try

        For Each dgvrLinha In DataGridView1.Rows
            ' The recording path is the audio folder joined with the row's Arquivo cell.
            sNomeArquivo = DiretorioAudio & "\" & dgvrLinha.Cells("Arquivo").Value

            ' Pressionado ESC ?
            If BkwAtualizaDuracao.CancellationPending Then
                ' Leva o progresso para zero e esconde o ProgressBar
                Me.Invoke(New MethodInvoker(AddressOf EscondeProgressoDuracao))
                ' When cancelled, the worker hides the bar and returns. RunWorkerCompleted still
                ' runs afterwards and re-runs the search.
                Exit Sub
            End If

            If File.Exists(sNomeArquivo) Then

                ' Rows whose Tipo contains "nao_atendida" are skipped and do not advance Contador.
                If Not dgvrLinha.Cells("Tipo").Value.ToString.Contains("nao_atendida") Then
                    ' Ligação atendida
                    Try
                        ' le a duração do arquivo WAV
                        sDuração = ""
                        Try
                            ' If the duration cannot be read, sDuração stays "" and the CInt below
                            ' throws. The catch that follows then skips the update for that row.
                            sDuração = fnPegaCampoDuracao(sNomeArquivo)
                        Catch

                        End Try

                        Try
                            sDurManual = fnFormataDuração(CInt(DataGridView1(DataGridView1.Columns("Duração").Index, dgvrLinha.Index).Value))
                            sDurArquivo = fnFormataDuração(CInt(sDuração))
                            ' The stored value is updated only when the file's duration is not
                            ' zero and its formatted text differs from the grid's formatted value.
                            If sDurArquivo <> "00:00:00" Then
                                If sDurManual <> sDurArquivo Then 'Se a duração foi alterada então atualiza
                                    fnAtualizaDuracaoDB(sNomeArquivo, sDuração)
                                End If
                            End If
                        Catch

                        End Try

                        ' Atualiza o contador do ProgressBar
                        Contador = Contador + 1L
                        ' The value passed is a row count, not a percentage. ProgressChanged puts
                        ' it straight into ProgressBar1.Value, whose Maximum was set to the row
                        ' count.
                        BkwAtualizaDuracao.ReportProgress(CInt(Contador))

                        ' Manda processar eventos pendentes
                        Application.DoEvents()

                    Catch ex As Exception
                        ' The progress step is repeated here so that a row that failed still moves
                        ' the bar forward.
                        Try
                            ' Atualiza o contador do ProgressBar
                            Contador = Contador + 1L
                            BkwAtualizaDuracao.ReportProgress(CInt(Contador))

                            ' Manda processar eventos pendentes
                            Application.DoEvents()
                        Catch
                        End Try
                    End Try
                Else
                    ' Ligação não atendida (não tem duração)
                End If
            Else
                ' Arquivo não é uma ligação gravada
                Try
                    ' Atualiza o contador do ProgressBar
                    Contador = Contador + 1L
                    ' Rows whose file does not exist still advance the bar.
                    BkwAtualizaDuracao.ReportProgress(CInt(Contador))

                    ' Manda processar eventos pendentes
                    Application.DoEvents()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub PreparaProgressoDuracao()
        Try
            ' Selecting cell (0, 0) throws on an empty grid; the Catch then also skips setting
            ' Maximum.
            Me.DataGridView1(0, 0).Selected = True
            ProgressBar1.Maximum = DataGridView1.Rows.Count
        Catch
        End Try
    End Sub

    Private Sub EscondeProgressoDuracao()
        ' Leva o progresso para zero
        ProgressBar1.Value = 0
        ' Esconde o ProgressBar
        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' This event runs on the UI thread. A value above Maximum throws and is swallowed, leaving the
    ''' bar where it was.
    ''' </summary>
    Private Sub BkwAtualizaDuracao_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BkwAtualizaDuracao.ProgressChanged
        Try
            ' Atualiza o ProgressBar
            ProgressBar1.Value = e.ProgressPercentage
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' This handler runs after both normal completion and cancellation. It hides the bar and
    ''' re-runs the search so the grid reloads the durations.
    ''' </summary>
    Private Sub BkwAtualizaDuracao_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BkwAtualizaDuracao.RunWorkerCompleted
        Try
            BkwAtualizaDuracao.CancelAsync()
            'Termina o processo de pesquisa e faz as atualizações necessárias
            ' Leva o progresso para zero
            ProgressBar1.Value = 0
            ' Esconde o ProgressBar
            ProgressBar1.Visible = False
        Catch
        End Try
        cmdPesquisar_Click(Nothing, Nothing)
    End Sub

    Private Sub CopiarNúmeroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarNúmeroToolStripMenuItem.Click
        Try
            Clipboard.Clear()
            ' Copies the Telefone cell of the current row. A missing current row or an empty
            ' number throws inside the Try, and the clipboard is left cleared.
            Clipboard.SetText(Convert.ToString(DataGridView1(DataGridView1.Columns("Telefone").Index, DataGridView1.CurrentRow().Index).Value))
        Catch
        End Try
    End Sub

    Private Sub chkFiltrarDDD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltrarDDD.CheckedChanged
        ' The three filter checkboxes are mutually exclusive. Unchecking the others raises their
        ' handlers, but those act only when Checked is True, so nothing loops. All three can still
        ' be off together.
        If chkFiltrarDDD.Checked = True Then
            chkFiltraLocal.Checked = False
            chkFiltrarInternoCaptura.Checked = False
        End If
    End Sub

    Private Sub chkFiltraLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltraLocal.CheckedChanged
        If chkFiltraLocal.Checked = True Then
            chkFiltrarDDD.Checked = False
            chkFiltrarInternoCaptura.Checked = False
        End If
    End Sub

    Private Sub chkFiltrarInternoCaptura_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltrarInternoCaptura.CheckedChanged
        If chkFiltrarInternoCaptura.Checked Then
            chkFiltraLocal.Checked = False
            chkFiltrarDDD.Checked = False
        End If
    End Sub

    Private Sub ImportarDiretórioComLigaçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarDiretórioComLigaçõesToolStripMenuItem.Click
        If CaixaImportarDiretorio.ShowDialog() = DialogResult.OK Then
            ' The count returned by the import is not used here; the search is re-run so the new
            ' calls appear in the grid.
            fnImportaDiretorio(CaixaImportarDiretorio.SelectedPath)
            cmdPesquisar_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Adds to ligacoes the recordings of the folder's day folders (yyyy_MM_dd) between the search
    ''' dates, as their file names describe them (clsDiretorio); a recording already in the table is
    ''' skipped. arquivo holds the day folder and the file name, as for the recorder's own rows.
    ''' Returns how many calls were added.
    ''' </summary>
    Public Function fnImportaDiretorio(ByVal pasta As String) As Integer
        Dim gravacoes As List(Of clsLigacao) = New clsGeraListaGravacoes().execPesquisar(New clsDiretorio, True, dtInicio.Text, dtFinal.Text, 0, "0", "", pasta)
        Dim adicionadas As Integer
        Using conexaoImportacao As New OleDb.OleDbConnection(ConexaoGeral)
            conexaoImportacao.Open()
            For Each ligacao As clsLigacao In gravacoes
                Dim arquivo As String = ligacao.Arquivo.Replace("/", "\")
                ' Keeps the 10 characters before the last backslash, plus the rest. For example,
                ' "...\yyyy_MM_dd\name.wav" becomes "yyyy_MM_dd\name.wav". A path with no
                ' backslash, or fewer than 10 characters before it, throws.
                arquivo = arquivo.Substring(arquivo.LastIndexOf("\") - 10)
                ' OleDb binds "?" parameters by position, so the order of the AddWithValue calls
                ' must match the column order in each SQL text.
                Dim existe As New OleDb.OleDbCommand("select count(*) from ligacoes where arquivo = ?", conexaoImportacao)
                existe.Parameters.AddWithValue("?", arquivo)
                ' A file already stored is skipped, so importing the same folder twice adds
                ' nothing new.
                If CInt(existe.ExecuteScalar()) > 0 Then Continue For
                Dim insere As New OleDb.OleDbCommand("insert into ligacoes (importante, ouvida, pa_atendimento, arquivo, tipo, data_lig, hora, duracao, ramal, telefone) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", conexaoImportacao)
                insere.Parameters.AddWithValue("?", False)
                insere.Parameters.AddWithValue("?", False)
                ' The channel must be numeric. Otherwise CInt throws, the import stops, and rows
                ' already inserted stay in the table.
                insere.Parameters.AddWithValue("?", CInt(ligacao.Canal))
                insere.Parameters.AddWithValue("?", arquivo)
                ' The recorder's own values, which the search filters and the list's icons read.
                Select Case ligacao.Tipo
                    Case "Originada" : insere.Parameters.AddWithValue("?", "originada")
                    Case "Não atendida" : insere.Parameters.AddWithValue("?", "nao_atendida")
                    Case Else : insere.Parameters.AddWithValue("?", "recebida")
                End Select
                ' The date must be exactly dd/MM/yyyy; any other shape throws.
                insere.Parameters.AddWithValue("?", Date.ParseExact(ligacao.Data, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture))
                insere.Parameters.AddWithValue("?", ligacao.Hora)
                ' Stores the duration as whole seconds. For example, "00:02:05" is parsed to 125.
                insere.Parameters.AddWithValue("?", CInt(TimeSpan.Parse(ligacao.Duração).TotalSeconds))
                insere.Parameters.AddWithValue("?", ligacao.Ramal)
                ' The Bina value is stored in the telefone column.
                insere.Parameters.AddWithValue("?", ligacao.Bina)
                insere.ExecuteNonQuery()
                adicionadas += 1
            Next
        End Using
        Return adicionadas
    End Function


End Class
