' Provides the context-menu actions of the call grid. These save the audio of one or several
' selected calls, delete calls from disk and from the database, and copy the whole grid to the
' clipboard. They also write the grid to a text file and hand selected files to an external
' disc-recording program. Every file action turns the "Arquivo" cell into a path by prefixing
' DiretorioAudio and a backslash. Deletions go through the shared DataSet ds and adapter da, then
' lower the shared counter contador, reset linhasProcessadas and call fnColocaIconesSBCW. Long
' loops call Application.DoEvents so the progress bar and the title repaint while the loop runs.
Imports System.IO

Partial Public Class frmLigacoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a new duration into the ligacoes row whose arquivo column matches the shortened file
    ''' path. Any database error is swallowed, so a failed update looks the same to the caller as a
    ''' successful one.
    ''' </summary>
    Function fnAtualizaDuracaoDB(ByVal arquivo As String, ByVal duracao As String) As Boolean
        Me.Cursor = Cursors.WaitCursor
        Dim ConexaoSql As String = "provider = microsoft.jet.oledb.4.0; Persist Security Info = False; Data Source = ""string-de-base-de-dados-local.mdb"" "
        Dim ConexaoODBC As OleDb.OleDbConnection
        Dim strSQL As String = ""
        Dim sqlComando As New OleDb.OleDbCommand
        Dim leitor As OleDb.OleDbDataReader
        Dim exec As Boolean

        ' Keeps the text from 10 characters before the last backslash to the end, which is the
        ' stored key. Example: "C:\gravacoes\pasta12345\a.wav" has its last backslash at index 23,
        ' so this keeps "pasta12345\a.wav". A path with no backslash, or with its last one in the
        ' first 10 characters, makes Substring throw outside the Try.
        arquivo = arquivo.Substring(arquivo.LastIndexOf("\") - 10)

        strSQL = "update ligacoes set duracao = ? where arquivo = ?"
        Try
            ConexaoODBC = New OleDb.OleDbConnection(ConexaoGeral)
            ConexaoODBC.Open()
            sqlComando.Connection = ConexaoODBC
            sqlComando.CommandText = strSQL
            ' OleDb binds "?" placeholders by position, not by name, so duracao must be added
            ' before arquivo to match the SQL text.
            sqlComando.Parameters.AddWithValue("?", duracao)
            sqlComando.Parameters.AddWithValue("?", arquivo)
            ' CommandBehavior.CloseConnection closes the connection as soon as the reader is
            ' closed on the next line.
            leitor = sqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            leitor.Close()
            ConexaoODBC.Close()
        Catch e As Exception
        End Try
        Me.Cursor = Cursors.Default

        Return exec
    End Function

    ''' <summary>
    ''' Saves call audio. A single selected row goes through a save dialog, with .wav recordings
    ''' converted to .mp3 at the destination. Several selected rows are copied as they are into a
    ''' chosen folder. Rows of type "nao_atendida" are refused because they have no audio.
    ''' </summary>
    Sub SalvarComoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarComoToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        If fnVerificaPermissao("baixar_ligacoes") = False Then
            MsgBox("Sem permissão para acessar esta função.", MsgBoxStyle.Information, "Aviso")
            Return
        End If
        ' Reads the type of the current row, not of the selection, so a current row is required
        ' here.
        If DataGridView1.Item(DataGridView1.Columns("Tipo").Index, DataGridView1.CurrentRow.Index).Value = "nao_atendida" Then
            MsgBox("Esta é uma ligação não atendida, este tipo de registro de ligação não possui arquivo de áudio correspondente.", MsgBoxStyle.Information, "Informação")
            Return
        End If
        Dim arquivo As String

        If DataGridView1.SelectedRows.Count = 1 Then
            arquivo = DataGridView1.Item(DataGridView1.Columns("Arquivo").Index, DataGridView1.CurrentRow.Index).Value
            If arquivo = "" Then
                Return
            Else
                arquivo = DiretorioAudio & "\" & arquivo
            End If
            ' When the recorded file is missing, the other extension is tried. Example: "x.mp3"
            ' absent makes this look for "x.wav" with a wav filter. The row turns red to show the
            ' recorded name did not match the disk.
            If Not System.IO.File.Exists(arquivo) Then
                If Path.GetExtension(arquivo).ToLower.Contains("mp3") Then
                    Me.SaveFileDialog1.Filter = "Audio wav (*.wav)|*.wav"
                    arquivo = Path.ChangeExtension(arquivo, "wav")
                Else
                    Me.SaveFileDialog1.Filter = "Audio mp3 (*.mp3)|*.mp3"
                    arquivo = Path.ChangeExtension(arquivo, "mp3")
                End If

                DataGridView1.Rows(DataGridView1.CurrentRow.Index).DefaultCellStyle.ForeColor = System.Drawing.Color.Red
            End If
            ' Second check after the extension swap. Only when neither variant exists does the
            ' user get the path that was last tried.
            If Not System.IO.File.Exists(arquivo) Then
                MsgBox("Não é possível salvar a ligação. O arquivo selecionado não existe no disco, pode ter sido removido ou possui extensão diferente." & vbCrLf & "Procure por " & arquivo, MsgBoxStyle.Exclamation, "Informações do arquivo selecionado")
                Return
            End If

            ' The dialog suggests a .mp3 name. The .wav is copied under the chosen name and handed
            ' to the converter, and once the .mp3 is there the .wav copy is removed. An error in
            ' these steps is shown to the user.
            If arquivo.ToLower.Contains(".wav") Then
                Me.SaveFileDialog1.FileName = Path.ChangeExtension(arquivo, ".mp3")
                Me.SaveFileDialog1.Title = "Salvar arquivo de ligação..."
                Dim resultado As DialogResult = Me.SaveFileDialog1.ShowDialog
                If resultado = DialogResult.OK Then
                    Try
                        ' Example: choosing "D:\saida\call.mp3" copies the source to
                        ' "D:\saida\call.wav", and the converter is then given that .wav path.
                        FileCopy(arquivo, Path.ChangeExtension(Me.SaveFileDialog1.FileName, ".wav"))

                        Dim converter As New clsCompressao
                        converter.fnConverteMidiaPorChamadaAComando(Path.ChangeExtension(Me.SaveFileDialog1.FileName, ".wav"))

                        ' If the conversion leaves no .mp3 beside it, the .wav copy stays at the
                        ' destination.
                        If System.IO.File.Exists(Path.ChangeExtension(Me.SaveFileDialog1.FileName, ".mp3")) Then
                            Kill(Path.ChangeExtension(Me.SaveFileDialog1.FileName, ".wav"))
                        End If

                    Catch ex As Exception
                        MsgBox("Não foi possível salvar a ligação. " & ex.Message, MsgBoxStyle.Exclamation, "Salvar arquivo de ligação...")
                    End Try
                End If
            Else
                ' Non-wav files, normally .mp3, are copied byte for byte under the chosen name.
                Me.SaveFileDialog1.FileName = arquivo
                Me.SaveFileDialog1.Title = "Salvar arquivo de ligação..."
                Dim resultado As DialogResult = Me.SaveFileDialog1.ShowDialog
                If resultado = DialogResult.OK Then
                    Try
                        FileCopy(arquivo, Me.SaveFileDialog1.FileName)
                    Catch ex As Exception
                        MsgBox("Não foi possível salvar a ligação. " & ex.Message, MsgBoxStyle.Exclamation, "Salvar arquivo de ligação...")
                    End Try
                End If
            End If

        Else
            ' This branch also runs when no row is selected. Maximum is then 0, the loop does
            ' nothing and the message reports 0 copied and 0 not copied.
            Me.ProgressBar1.Minimum = 0
            Me.ProgressBar1.Maximum = DataGridView1.SelectedRows.Count
            Me.ProgressBar1.Value = 0
            Dim copiado As Long = 0
            Dim n_copiado As Long = 0
            Me.FolderBrowserDialog1.Description = "Selecione um diretório para salvar os arquivos selecionados..."
            Dim selecionar As DialogResult = Me.FolderBrowserDialog1.ShowDialog
            If selecionar = DialogResult.OK Then

                Dim pasta As String = Me.FolderBrowserDialog1.SelectedPath

                ProgressBar1.Visible = True
                For Each row As DataGridViewRow In DataGridView1.SelectedRows
                    ' Unlike the single-row branch, there is no extension swap here. A missing
                    ' file simply counts as not copied.
                    arquivo = DiretorioAudio & "\" & row.Cells("Arquivo").Value
                    Try
                        ' Only the part after the last backslash becomes the destination name, so
                        ' subfolders inside Arquivo are flattened into the chosen folder.
                        FileCopy(arquivo, pasta & "\" & arquivo.Substring(arquivo.LastIndexOf("\") + 1))
                        Me.ProgressBar1.Value += 1
                        Application.DoEvents()
                        copiado += 1
                    Catch ex As Exception
                        ' The increment is wrapped again because raising the bar past Maximum
                        ' throws. Without this, a progress failure would escape the row loop.
                        Try
                            n_copiado += 1
                            Me.ProgressBar1.Value += 1
                            Application.DoEvents()
                        Catch
                        End Try
                    End Try
                Next
                MsgBox(copiado & " arquivos copiados." & vbCrLf & n_copiado & " arquivos não copiados.", MsgBoxStyle.Information, "Cópia dos arquivos")
            End If
        End If
        Me.ProgressBar1.Visible = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the four Preferencias flags onto the matching menu check marks and checkboxes.
    ''' ExibirAtendente drives chkSubstituirCanalNomePa. It only reads the preferences and never
    ''' writes them back.
    ''' </summary>
    Function fnAplicaConfigurações()
        If Preferencias.UsarPlayerDoWindows Then
            Me.UsarPlayerDoWindowsToolStripMenuItem.Checked = True
        Else
            Me.UsarPlayerDoWindowsToolStripMenuItem.Checked = False
        End If
        If Preferencias.TocarContinuadamente Then
            Me.TocarContinuamenteToolStripMenuItem.Checked = True
        Else
            Me.TocarContinuamenteToolStripMenuItem.Checked = False
        End If
        If Preferencias.ExibirAtendente Then
            Me.chkSubstituirCanalNomePa.Checked = True
        Else
            Me.chkSubstituirCanalNomePa.Checked = False
        End If
        If Preferencias.FiltrarDDD Then
            Me.chkFiltrarDDD.Checked = True
        Else
            Me.chkFiltrarDDD.Checked = False
        End If
    End Function

    ''' <summary>
    ''' Deletes the selected calls. Audio files are removed first where possible, then the table
    ''' rows go and the database is updated through da. The audit entry is written once per click,
    ''' guarded by foiRegistradoAuditoria, so with several rows only the first deleted file is
    ''' audited. Every successful file deletion is also logged to exm.exlg with the logged-in user.
    ''' </summary>
    Private Sub ExcluirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirToolStripMenuItem.Click
        If fnVerificaPermissao("excluir_ligacoes") = False Then
            MsgBox("Não há permissão de excluir arquivos. Nenhum arquivo foi excluído.", MsgBoxStyle.Information, "Aviso")
            Return
        End If
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim foiRegistradoAuditoria As Boolean = False
        Dim arquivo As String = ""
        ' Counts the failed file deletions of this click.
        Dim auxExcluirdosCount As Long = 0
        If DataGridView1.SelectedRows.Count = 1 Then
            arquivo = DataGridView1.Item(DataGridView1.Columns("Arquivo").Index, DataGridView1.CurrentRow.Index).Value
            If arquivo = "" Then
                Return
            Else
                arquivo = DiretorioAudio & "\" & arquivo
            End If
            If MsgBox("Deseja realmente excluir o registro " & arquivo & " ?", MsgBoxStyle.YesNo, Me.Text) = vbYes Then
                Me.ProgressBar1.Maximum = DataGridView1.SelectedRows.Count
                Me.Cursor = Cursors.WaitCursor
                ProgressBar1.Visible = True
                Application.DoEvents()
                Try
                    ' An .mp3 record may still have its source .wav beside it, so that companion
                    ' file is removed as well.
                    If Path.GetExtension(arquivo).ToLower.Contains("mp3") Then
                        Try
                            ' File.Delete does not throw for a missing file, so a record whose
                            ' audio is already gone still reaches the record deletion below.
                            System.IO.File.Delete(Path.ChangeExtension(arquivo, "wav"))
                            If foiRegistradoAuditoria = False Then
                                fnAuditaOperacao("Excluiu, " & arquivo)
                                foiRegistradoAuditoria = True
                            End If
                        Catch
                            auxExcluirdosCount += 1
                        End Try
                    End If
                    Try
                        System.IO.File.Delete(arquivo)
                        If foiRegistradoAuditoria = False Then
                            fnAuditaOperacao("Excluiu, " & arquivo)
                            foiRegistradoAuditoria = True
                        End If
                        fnSalvaLog("Arquivo excluído: " & arquivo & " Usuário:" & usuarioLogado, Application.StartupPath & "\exm.exlg", True, True, "SI")
                    Catch ex As Exception
                        auxExcluirdosCount += 1
                        ' Failure details and the stack trace go to Supervisor.log. The record is
                        ' still deleted below, so a row can disappear while its file stays on
                        ' disk.
                        fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
                    End Try

                    Try

                        ' The DataTable row is picked through the default view the grid shows, so
                        ' the right record is removed also when the grid is sorted.
                        ds.Tables(nomeTabelaPrincipal).DefaultView(DataGridView1.CurrentRow.Index).Row.Delete()
                        Dim bld As OleDb.OleDbCommandBuilder
                        ' Creating the OleDbCommandBuilder on da is what supplies the DELETE
                        ' command that Update needs. The bld variable itself is never read again.
                        bld = New OleDb.OleDbCommandBuilder(da)
                        da.Update(ds, nomeTabelaPrincipal)
                        ' AcceptChanges runs only after a successful Update, so a failed Update
                        ' keeps the row marked deleted.
                        ds.AcceptChanges()

                        ' ProgressBar1.Maximum holds the number of selected rows, which is 1 in
                        ' this branch, so contador drops by one.
                        contador = contador - ProgressBar1.Maximum
                        linhasProcessadas = 0
                        fnColocaIconesSBCW()
                        ' The title counts rows still in the first table after the deletion was
                        ' accepted.
                        Me.Text = ds.Tables(0).Rows.Count & " ligações encontradas pelos dados da pesquisa informados."
                        Application.DoEvents()

                    Catch ex As Exception
                        MsgBox("A pesar do arquivo ter sido excluído do disco, não pode ser excluido o registro referente a ligação.", MsgBoxStyle.Critical)
                    End Try

                Catch log1 As Exception
                    ' This handler only receives exceptions raised outside the inner Try blocks,
                    ' such as from Path.GetExtension. A message containing the English text "could
                    ' not find a part of the path" still removes the record. Any other message
                    ' aborts without touching the database.
                    If log1.Message.ToLower.Contains("could not find a part of the path") Then
                        Try
                            ds.Tables(nomeTabelaPrincipal).DefaultView(DataGridView1.CurrentRow.Index).Row.Delete()
                            Dim bld As OleDb.OleDbCommandBuilder
                            bld = New OleDb.OleDbCommandBuilder(da)
                            da.Update(ds, nomeTabelaPrincipal)
                            ds.AcceptChanges()

                            contador = contador - ProgressBar1.Maximum
                            linhasProcessadas = 0
                            fnColocaIconesSBCW()
                            Me.Text = ds.Tables(0).Rows.Count & " ligações encontradas pelos dados da pesquisa informados."
                            Application.DoEvents()

                        Catch ex As Exception
                            MsgBox("A pesar do arquivo ter sido excluído do disco, não pode ser excluido o registro referente a ligação.", MsgBoxStyle.Critical)
                        End Try
                    Else
                        MsgBox("O arquivo não pode ser excluído, pode estar em uso no momento ou as permissões de disco impedem a exclusão.", MsgBoxStyle.Critical)
                        Return
                    End If
                End Try
            End If
        Else
            ' For several rows, each row is marked deleted in the table inside the loop, and one
            ' Update after the loop sends all the deletions together.
            If MsgBox("Deseja realmente excluir os registros selecionados?", MsgBoxStyle.YesNo, "Excluir " & DataGridView1.SelectedRows.Count & " registros.") = vbYes Then
                Me.ProgressBar1.Maximum = DataGridView1.SelectedRows.Count
                Me.Cursor = Cursors.WaitCursor
                ProgressBar1.Visible = True
                Application.DoEvents()
                For Each row As DataGridViewRow In DataGridView1.SelectedRows
                    Try
                        arquivo = DiretorioAudio & "\" & row.Cells("Arquivo").Value.ToString()
                        ' Debug.Print is compiled only into debug builds, so release builds skip
                        ' this line.
                        Debug.Print(row.Cells("Telefone").Value.ToString)
                        ProgressBar1.Increment(1)
                        ' The row is marked deleted before its files are touched. A file error
                        ' therefore does not keep the record, and an error here skips that row's
                        ' files through the outer empty Catch.
                        ds.Tables(nomeTabelaPrincipal).DefaultView(row.Index).Row.Delete()

                        If Path.GetExtension(arquivo).ToLower.Contains("mp3") Then
                            Try
                                System.IO.File.Delete(Path.ChangeExtension(arquivo, "wav"))
                                If foiRegistradoAuditoria = False Then
                                    fnAuditaOperacao("Excluiu, " & arquivo)
                                    foiRegistradoAuditoria = True
                                End If
                            Catch
                                auxExcluirdosCount += 1
                            End Try
                        End If
                        Try
                            System.IO.File.Delete(arquivo)
                            If foiRegistradoAuditoria = False Then
                                fnAuditaOperacao("Excluiu, " & arquivo)
                                foiRegistradoAuditoria = True
                            End If
                            fnSalvaLog("Arquivo excluído: " & arquivo & " Usuário:" & usuarioLogado, Application.StartupPath & "\exm.exlg", True, True, "SI")
                        Catch ex As Exception
                            auxExcluirdosCount += 1
                            fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
                        End Try
                        Application.DoEvents()
                    Catch
                    End Try
                Next
                ProgressBar1.Visible = False
                Application.DoEvents()
                Try
                    Dim bld As OleDb.OleDbCommandBuilder
                    bld = New OleDb.OleDbCommandBuilder(da)
                    ' A single Update call pushes every row marked deleted in the loop. If it
                    ' fails, none of them are accepted, although their files may already be gone.
                    da.Update(ds, nomeTabelaPrincipal)
                    ds.AcceptChanges()
                    ProgressBar1.Visible = False
                    Application.DoEvents()

                    ' contador drops by the number of rows that were selected, not by the number
                    ' actually deleted.
                    contador = contador - ProgressBar1.Maximum
                    linhasProcessadas = 0
                    fnColocaIconesSBCW()
                    Me.Text = ds.Tables(0).Rows.Count & " ligações encontradas pelos dados da pesquisa informados."
                    Application.DoEvents()

                Catch ex As Exception
                    MsgBox("Erro ao excluir registro!" & vbCrLf & "Detalhes do erro:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Nothing)
                End Try

            End If
        End If
        ProgressBar1.Visible = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes every grid row as one line of cell texts, each followed by ";". Cells holding a
    ''' Bitmap, such as icon columns, are written as empty text. Output goes through the legacy file
    ''' number 1, so no other code may hold that number open at the same time.
    ''' </summary>
    Private Sub SaveGridDataInFile(ByRef fName As String)
        Me.Cursor = Cursors.WaitCursor
        Dim OutputString As String
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim FinalString As String = ""
        Try
            ' OpenMode.Output creates the file or overwrites an existing one.
            FileOpen(1, fName, OpenMode.Output)
            ' The grid has no new-row line (AllowUserToAddRows is off), so every row is written.
            For j = 0 To Me.DataGridView1.Rows.Count - 1

                For i = 0 To Me.DataGridView1.Columns.Count - 1
                    Try
                        OutputString = Me.DataGridView1.Item(i, j).Value.ToString()
                        If OutputString = "System.Drawing.Bitmap" Then
                            OutputString = ""
                        End If
                    Catch : End Try

                    FinalString = FinalString & OutputString & ";"
                Next i
                ' WriteLine puts the joined text inside double quotes, so each line of the file is
                ' one quoted string.
                WriteLine(1, TAB(0), FinalString)

                FinalString = ""

            Next j
            FileClose(1)

        Catch ex As Exception
            MessageBox.Show("Error occured while writing to the file." + ex.ToString)
        Finally

            ' The Finally block closes file number 1 also when writing fails partway.
            FileClose(1)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Selecting all first makes GetClipboardContent cover every cell. The True argument keeps the
    ''' data on the clipboard after the program exits. Clearing afterwards drops whatever the user
    ''' had selected before.
    ''' </summary>
    Private Sub CopiarRelatórioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarRelatórioToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.DataGridView1.SelectAll()
            Dim dataObj As DataObject = DataGridView1.GetClipboardContent()
            Clipboard.SetDataObject(dataObj, True)
            Me.DataGridView1.ClearSelection()
        Catch ex As Exception
            MsgBox("Não foi possível copiar o relatório inteiro.", MsgBoxStyle.Exclamation, Nothing)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a list of full paths for the selected rows, one per line, and writes it to
    ''' RecordCD.list in the program folder. It then runs acmi.exe with that list path in quotes.
    ''' </summary>
    Private Sub GravarEmCDOuDVDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GravarEmCDOuDVDToolStripMenuItem.Click
        Dim reg As String
        Dim arquivo As String
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            arquivo = DiretorioAudio & "\" & row.Cells("Arquivo").Value.ToString()
            ' reg starts as Nothing, which VB concatenation treats as an empty string.
            reg = reg & arquivo & vbCrLf
        Next
        Try
            fnSalvaLog(reg, Application.StartupPath & "\RecordCD.list", False, False, "SI")
        Catch
        End Try
        Try
            Dim x As Process = Process.Start(Application.StartupPath & "\acmi.exe", " """ & Application.StartupPath & "\RecordCD.list"" ")
            ' WaitForExit blocks the UI thread until the recording program closes.
            x.WaitForExit()

        Catch ex As Exception
            MsgBox("ERRO. Não foi possível encontrar o módulo de gravação de CD/DVD a reinstalação deste software pode resolver este problema. " & vbCrLf & ex.Message, MsgBoxStyle.Critical, Nothing)
        End Try
    End Sub

    Private Sub DataGridView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        Try
            ' Marks the current row as selected on mouse release, so a right-click menu acts on
            ' the row under the pointer. The empty Catch covers the case where there is no current
            ' row.
            Me.DataGridView1.Rows(DataGridView1.CurrentRow.Index).Selected = True
        Catch
        End Try
    End Sub

    Private Sub SelecionarTodasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelecionarTodasToolStripMenuItem.Click
        Me.DataGridView1.SelectAll()
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
End Class
