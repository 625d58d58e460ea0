' Loads call records from an OLE DB source into DataGridView1, adds direction and importance icons
' to each row, and drives audio playback and per-row actions for the selected calls. fnFillDataSet
' fills the form-level ds through the shared sql and conexao, binds the grid, formats it and then
' runs fnColocaIconesSBCW. The icon pass reads the shared contador and linhasProcessadas counters
' to report progress and stops when cancelar is set. Player buttons move the current grid row and
' play it through DataGridView1_CellContentDoubleClick or AxNCTWavRecord1, with
' cmdPausePressionado choosing between a fresh start and a resume. Context-menu handlers update
' the ligacoes table by id, save player preferences to the registry, and send or inspect the audio
' files named in the Arquivo column.
Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmLigacoes
    Inherits System.Windows.Forms.Form

#Region "Declarações"


    ''' <summary>
    ''' Walks every grid row and sets the direcao and Importancia image cells from the text in Tipo
    ''' and Importante: images 1 and 0 for originada and recebida, and 3 and 2 for False and True.
    ''' Progress is linhasProcessadas over contador, which fnFillDataSet sets to the row count. For
    ''' example, 50 of 200 rows gives (50/200)*100 = 25, shown as "25.00% concluído".
    ''' </summary>
    Public Function fnColocaIconesSBCW() As Boolean
        ProgressBar1.Visible = True
        ' DoEvents lets the progress bar paint before the loop keeps the UI thread busy.
        Application.DoEvents()
        Dim tx As String = Me.Text
        Try
            For Each row As System.Windows.Forms.DataGridViewRow In DataGridView1.Rows
                ' The DoEvents calls in this loop let other handlers run, so cancelar can change
                ' mid-loop. Once it is set, the method leaves at the next row and the remaining
                ' rows get no icons.
                If cancelar = True Then
                    Exit Function
                End If
                ' Contains is used, so any Tipo text that includes originada or recebida matches.
                ' Text containing neither leaves direcao as it was.
                If row.Cells("Tipo").Value.ToString().Contains("originada") Then
                    row.Cells("direcao").Value = ImageList1.Images(1)
                ElseIf row.Cells("Tipo").Value.ToString().Contains("recebida") Then
                    row.Cells("direcao").Value = ImageList1.Images(0)
                End If
                ' Importante is compared by its text form, so a Boolean True and the string 'True'
                ' both match. These are the two forms MarcarComoImportante writes, depending on
                ' TipoDatabase.
                If row.Cells("Importante").Value.ToString().Contains("False") Then
                    row.Cells("Importancia").Value = ImageList1.Images(3)
                ElseIf row.Cells("Importante").Value.ToString().Contains("True") Then
                    row.Cells("Importancia").Value = ImageList1.Images(2)
                End If

                ' This test runs after the direction test, so a missed call shows image 4 even
                ' when its Tipo also contains originada or recebida.
                If row.Cells("Tipo").Value.ToString().Contains("nao_atendida") Then
                    row.Cells("direcao").Value = ImageList1.Images(4)
                End If
                linhasProcessadas += 1
                ' Any error while updating the caption or the bar is swallowed so the icon loop
                ' goes on. One such error is linhasProcessadas going past contador, which pushes
                ' Value above Maximum.
                Try
                    Me.Text = ((linhasProcessadas / contador) * 100).ToString("0.00") & "% concluído, por favor aguarde... "
                    ProgressBar1.Maximum = contador
                    ProgressBar1.Value = linhasProcessadas
                    Application.DoEvents()
                Catch : End Try
            Next
            Try
                Application.DoEvents()
            Catch
            End Try
        Catch ex As Exception
            ' Any failure in the loop is treated as memory exhaustion. A collection is forced and
            ' the private memory is shown in kilobytes, e.g. 52428800 bytes appears as 51200kb.
            GC.Collect()
            Dim proc As Process = Process.GetCurrentProcess()
            If MsgBox("A pesquisa atual não é valida ou é muito extensa e excedeu a quantidade de memoria disponível, se for o caso utilize mais critérios ou um intervalo menor entre datas. O uso de memoria pelo aplicativo é de: " & proc.PrivateMemorySize / 1024 & "kb, Deseja reiniciar o aplicativo para liberar memoria? Caso não ele poderá fechar sozinho no decorrer do uso.", vbYesNo) = vbYes Then
                conexao.Close()
                ' Application.Restart closes this instance and launches a new one; End then stops
                ' this process at once.
                Application.Restart()
                End
            Else
                ' When the user answers No, only the connection and the progress bar are reset,
                ' and the caption keeps its last percentage.
                conexao.Close()
                ProgressBar1.Visible = False
                ProgressBar1.Value = 0
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs the form-level sql against conexao into a fresh form-level ds, under the table name
    ''' nomeTabelaPrincipal, and binds that table to the grid. It then formats the grid and adds the
    ''' icons in that order, because fnColocaIconesSBCW works on the bound rows and uses the
    ''' contador set here.
    ''' </summary>
    Private Function fnFillDataSet() As DataSet
        Dim ds2 As New DataSet
        Me.Text = "Por favor aguarde..."
        Application.DoEvents()
        Try

            ds = New DataSet
            da = New System.Data.OleDb.OleDbDataAdapter(sql, conexao)
            da.Fill(ds, nomeTabelaPrincipal)
            ' contador first holds the table's row count, which is the denominator of the progress
            ' ratio in fnColocaIconesSBCW.
            contador = ds.Tables(0).Rows.Count

            DataGridView1.DataSource = ds.Tables(nomeTabelaPrincipal)

            ' OleDbDataAdapter.Fill opens a closed connection itself and restores its earlier
            ' state afterwards, so this Close matters only if conexao was already open.
            conexao.Close()

            fnFormataGrid()


            fnColocaIconesSBCW()

            ' contador is recounted from the grid after the icon pass, so the caption reports what
            ' the grid holds.
            contador = DataGridView1.Rows.Count
            Me.Text = contador & " ligações encontradas pelos dados da pesquisa informados."
            cmdPesquisar.Text = "Pesquisar"
            cmdPesquisar.Enabled = True

            Me.Cursor = Cursors.Default
            ProgressBar1.Visible = False
            Application.DoEvents()

            ' cancelar is cleared only on success, so the next search starts without a pending
            ' cancel.
            cancelar = False
        Catch ex As Exception
            GC.Collect()
            ' Only this exact localized provider message triggers the repair path, and the same
            ' error in another language falls through to the memory prompt. The repair calls
            ' frmAssistente.sbAlteraTabelaRamal, sets configSolicitaRestart and restarts the
            ' application.
            If ex.Message = "Referência circular causada pelo alias 'Ramal' na lista SELECT da definição da consulta." Then
                frmAssistente.sbAlteraTabelaRamal()
                configSolicitaRestart = True
                MsgBox("O Módulo Supervisor fez uma reconfiguração e precisa de ser reiniciado. Clique em ok para reinicia-lo.", MsgBoxStyle.Exclamation, "Módulo Supervisor 8.5")
                Application.Restart()
                ' Restart does not end this method, so Exit Try skips the memory prompt below.
                Exit Try
            End If
            Dim proc As Process = Process.GetCurrentProcess()
            If MsgBox("A pesquisa atual não é valida ou é muito extensa e excedeu a quantidade de memoria disponível, se for o caso utilize mais critérios ou um intervalo menor entre datas. O uso de memoria pelo aplicativo é de: " & proc.PrivateMemorySize / 1024 & "kb, Deseja reiniciar o aplicativo para liberar memoria? Caso não ele poderá fechar sozinho no decorrer do uso.", vbYesNo) = vbYes Then
                conexao.Close()
                Application.Restart()
                End
            Else
                conexao.Close()
                ProgressBar1.Visible = False
                ProgressBar1.Value = 0
            End If

        End Try
        Return ds2
    End Function

    ''' <summary>
    ''' Fills a new DataSet from the given sql, binds its table to the grid and returns it, without
    ''' the formatting and icon passes of fnFillDataSet. ConexaoGeral is also passed to New
    ''' OleDbConnection elsewhere here, which makes it a connection string, so this adapter opens
    ''' and closes its own connection.
    ''' </summary>
    Private Function fnFillDataSetMedia(ByVal sql As String, ByVal tabela As String) As DataSet
        Dim ds As New DataSet
        Try
            Dim da As OleDbDataAdapter
            Dim dsMedia As New DataSet
            da = New System.Data.OleDb.OleDbDataAdapter(sql, ConexaoGeral)
            da.Fill(dsMedia, nomeTabelaPrincipal)
            contador = dsMedia.Tables(0).Rows.Count
            DataGridView1.DataSource = dsMedia.Tables(nomeTabelaPrincipal)

            conexao.Close()
            ' contador is recounted from the grid after binding, as in fnFillDataSet.
            contador = DataGridView1.Rows.Count
            ds = dsMedia

            cmdPesquisar.Text = "Pesquisar"
            cmdPesquisar.Enabled = True
            Me.Cursor = Cursors.Default
            ProgressBar1.Visible = False
            Application.DoEvents()
            cancelar = False
        Catch ex As Exception
            GC.Collect()
            ' Error handling matches fnFillDataSet: the localized circular-alias message leads to
            ' a repair and restart, and anything else leads to the memory prompt.
            If ex.Message = "Referência circular causada pelo alias 'Ramal' na lista SELECT da definição da consulta." Then
                frmAssistente.sbAlteraTabelaRamal()
                configSolicitaRestart = True
                MsgBox("O Módulo Supervisor fez uma reconfiguração e precisa de ser reiniciado. Clique em ok para reinicia-lo.", MsgBoxStyle.Exclamation, "Módulo Supervisor 8.5")
                Application.Restart()
                Exit Try
            End If

            Dim proc As Process = Process.GetCurrentProcess()
            If MsgBox("A pesquisa atual não é valida ou é muito extensa e excedeu a quantidade de memoria disponível, se for o caso utilize mais critérios ou um intervalo menor entre datas. O uso de memoria pelo aplicativo é de: " & proc.PrivateMemorySize / 1024 & "kb, Deseja reiniciar o aplicativo para liberar memoria? Caso não ele poderá fechar sozinho no decorrer do uso.", vbYesNo) = vbYes Then
                conexao.Close()
                Application.Restart()
                End
            Else
                conexao.Close()
                ProgressBar1.Visible = False
                ProgressBar1.Value = 0
            End If

        End Try
        ' If the fill fails and the user declines the restart, the caller gets the empty DataSet
        ' created at the start.
        Return ds
    End Function
#End Region

#Region "CONTROLES DO PLAYER"


    ''' <summary>
    ''' Reads about one second of audio from AudioFile, queues it on AudioPlayer and moves
    ''' SliderPlay to the new read position. The size is bytes per second divided by CompressRate:
    ''' 8000 Hz, 1 channel and 16-bit samples give 8000*1*16/8 = 16000 bytes, and a CompressRate of
    ''' 4 cuts that to 4000. The / operator yields a Double, which is rounded when assigned to the
    ''' Integer.
    ''' </summary>
    Private Sub LoadPlayBuffer()
        Dim bytes As Byte() = Nothing

        Dim iBufferSize As Integer

        iBufferSize = (AudioFile.AudioInfo.SampleRate * _
             AudioFile.AudioInfo.Channels * _
             AudioFile.AudioInfo.SampleSize / 8)

        iBufferSize = iBufferSize / AudioFile.AudioInfo.CompressRate
        AudioFile.ReadFile(iBufferSize, bytes)

        ' An empty read sends nothing to the player.
        If bytes.Length > 0 Then
            AudioPlayer.SendAudioArray(bytes)

        End If
        ' While FileSliderBusy is set, this update leaves the slider alone. A zero Size skips the
        ' division entirely. Example: Position 30000 of Size 120000 with Maximum 100 gives 25.
        If (Not FileSliderBusy) And AudioFile.AudioInfo.Size > 0 Then
            Dim iSlider As Integer
            iSlider = (AudioFile.AudioInfo.Position / AudioFile.AudioInfo.Size) * SliderPlay.Maximum
            ' The position can pass Size after the last read, so the value is clamped to keep
            ' SliderPlay.Value in range.
            If iSlider > SliderPlay.Maximum Then iSlider = SliderPlay.Maximum
            SliderPlay.Value = iSlider
        End If
    End Sub

    ''' <summary>
    ''' Disables the playback device, frequency, channel and sample-size selectors.
    ''' </summary>
    Private Sub LockSettings()
        ComboBoxDevPlayback.Enabled = False
        ComboBoxFrequency.Enabled = False
        ComboBoxChannels.Enabled = False
        ComboBoxBitsPerSample.Enabled = False
    End Sub

    ''' <summary>
    ''' If the Pause button was showing, this restores Play. It then stops AxNCTWavRecord1 and
    ''' resets the slider, the time label and the status label. Errors are only appended to
    ''' Supervisor.log in the startup folder.
    ''' </summary>
    Private Sub BtnStopPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStopPlay.Click
        If BtnPlay.Visible = True Then
        Else
            BtnPlay.Visible = True
            cmdPause.Visible = False
        End If
        Try
            SliderPlay.Value = 0
            ' The flag is set before Stop is called, so it is already true during anything that
            ' Stop triggers.
            flagStopClick = True
            AxNCTWavRecord1.Stop()
            lbPlTempo.Text = "00:00:00"
            lbPlStatus.Text = "STOP"

        Catch ex As Exception
            fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try

    End Sub

    ''' <summary>
    ''' Swaps the Play and Pause buttons. Without a pending pause it starts the current row through
    ''' the grid double-click handler; otherwise it clears cmdPausePressionado and resumes
    ''' AxNCTWavRecord1. The previous and next handlers call this with Nothing, and the same swap
    ''' applies to them.
    ''' </summary>
    Private Sub BtnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlay.Click

        If BtnPlay.Visible = True Then
            BtnPlay.Visible = False
            cmdPause.Visible = True
        Else
            BtnPlay.Visible = True
            cmdPause.Visible = False
        End If
        Try
            If cmdPausePressionado = False Then
                DataGridView1_CellContentDoubleClick(Nothing, Nothing)
            Else
                cmdPausePressionado = False
                AxNCTWavRecord1.Continue()
            End If

        Catch ex As Exception
            fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try

    End Sub

    ''' <summary>
    ''' Clears tocando, moves the current cell to column 2 of the row above, sets flgSlider and
    ''' plays that row. On the first row the index becomes -1, the indexer throws, and the error is
    ''' only logged.
    ''' </summary>
    Private Sub cmdPrevPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevPlay.Click
        Try
            tocando = False
            Dim curriculo As Long
            curriculo = DataGridView1.CurrentRow.Index
            DataGridView1.CurrentCell = DataGridView1(2, Convert.ToInt16(curriculo - 1))
            flgSlider = True
            BtnPlay_Click(Nothing, Nothing)
        Catch ex As Exception
            fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try
    End Sub

    ''' <summary>
    ''' Same as the previous-call button, but one row down. On the last row the index falls outside
    ''' the grid and the error is only logged.
    ''' </summary>
    Private Sub cmdNextPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNextPlay.Click
        Try
            tocando = False
            Dim curriculo As Long
            curriculo = DataGridView1.CurrentRow.Index
            DataGridView1.CurrentCell = DataGridView1(2, Convert.ToInt16(curriculo + 1))
            flgSlider = True
            BtnPlay_Click(Nothing, Nothing)
        Catch ex As Exception
            fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Flips the menu check and stores the new state both in the CONFIG key of this instance under
    ''' HKLM and in Preferencias. The two branches differ only in the new Checked value.
    ''' </summary>
    Private Sub UsarPlayerDoWindowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsarPlayerDoWindowsToolStripMenuItem.Click
        If UsarPlayerDoWindowsToolStripMenuItem.Checked = False Then
            UsarPlayerDoWindowsToolStripMenuItem.Checked = True

            ' The check is flipped first, so the registry value ("True" or "False", as
            ' fnCarregaConfigurações reads it) and Preferencias both receive the new state.
            fnEscreveNoRegistro(RegistryHive.LocalMachine, _
                                "Software\gravador\" & NomeInstancia & "\CONFIG", _
                                "UsarPlayerDoWindows", _
                                UsarPlayerDoWindowsToolStripMenuItem.Checked)

            Preferencias.UsarPlayerDoWindows = IIf(UsarPlayerDoWindowsToolStripMenuItem.Checked, True, False)
        Else
            UsarPlayerDoWindowsToolStripMenuItem.Checked = False

            fnEscreveNoRegistro(RegistryHive.LocalMachine, _
                                "Software\gravador\" & NomeInstancia & "\CONFIG", _
                                "UsarPlayerDoWindows", _
                                UsarPlayerDoWindowsToolStripMenuItem.Checked)

            Preferencias.UsarPlayerDoWindows = IIf(UsarPlayerDoWindowsToolStripMenuItem.Checked, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Works like the Windows-player toggle, but writes the literal True or False under
    ''' TocarContinuamente and sets Preferencias.TocarContinuadamente.
    ''' </summary>
    Private Sub TocarContinuamenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TocarContinuamenteToolStripMenuItem.Click
        If TocarContinuamenteToolStripMenuItem.Checked = False Then
            TocarContinuamenteToolStripMenuItem.Checked = True

            fnEscreveNoRegistro(RegistryHive.LocalMachine, _
                                "Software\gravador\" & NomeInstancia & "\CONFIG", _
                                "TocarContinuamente", _
                                True)

            Preferencias.TocarContinuadamente = True
        Else
            TocarContinuamenteToolStripMenuItem.Checked = False

            fnEscreveNoRegistro(RegistryHive.LocalMachine, _
                               "Software\gravador\" & NomeInstancia & "\CONFIG", _
                               "TocarContinuamente", _
                               False)

            Preferencias.TocarContinuadamente = False

        End If
    End Sub


#Region "Menu de ações"

    ''' <summary>
    ''' Plays the current row exactly as a double-click in the grid does.
    ''' </summary>
    Private Sub OuvirLigaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OuvirLigaçãoToolStripMenuItem.Click
        DataGridView1_CellContentDoubleClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Toggles the Importante flag of the current row's call. It reads the stored value, writes the
    ''' opposite by id, then reads it back to pick the icon, so the icon shows what the database
    ''' holds. fnConsultaImportancia returns False on any error, so a failed read leads to writing
    ''' True.
    ''' </summary>
    Private Sub MarcarComoImportanteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarcarComoImportanteToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Dim codigoLig = ""
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim sql As String = ""

        ' Código holds the call id; CLng throws if its value is not numeric.
        codigoLig = Me.DataGridView1.Item(Me.DataGridView1.Columns("Código").Index, Me.DataGridView1.CurrentRow.Index).Value
        If fnConsultaImportancia(CLng(codigoLig)) = False Then

            ' TipoDatabase 1 stores the flag as quoted text, while other database types take the
            ' bare Boolean literal.
            If (Preferencias.TipoDatabase) = 1 Then
                sql = "update ligacoes set importante = 'True' where id = " & CLng(codigoLig)
            Else
                sql = "update ligacoes set importante = True where id = " & CLng(codigoLig)
            End If

        Else
            If (Preferencias.TipoDatabase) = 1 Then
                sql = "update ligacoes set importante = 'False' where id = " & CLng(codigoLig)
            Else
                sql = "update ligacoes set importante = False where id = " & CLng(codigoLig)
            End If
        End If

        fnExecutaOledbSql(sql, ConexaoGeral)

        If fnConsultaImportancia(CLng(codigoLig)) = True Then
            Me.DataGridView1.Item(Me.DataGridView1.Columns("Importancia").Index, Me.DataGridView1.CurrentRow.Index).Value = ImageList1.Images(2)
        Else
            Me.DataGridView1.Item(Me.DataGridView1.Columns("Importancia").Index, Me.DataGridView1.CurrentRow.Index).Value = ImageList1.Images(3)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads Importante for one id through conexao into the form-level ds1. The value is compared
    ''' late-bound, so text 'True' converts to Boolean True. Any error, including no row for that
    ''' id, ends in the default False after an attempt to close conexao.
    ''' </summary>
    Public Function fnConsultaImportancia(ByVal codigo As Long) As Boolean
        Try
            Dim da1 As New OleDb.OleDbDataAdapter
            ds1 = New DataSet
            da1 = New System.Data.OleDb.OleDbDataAdapter("Select Importante from ligacoes where id = " & codigo, conexao)
            da1.Fill(ds1, nomeTabelaPrincipal)
            If ds1.Tables(0).Rows(0).Item(0) = True Then
                fnConsultaImportancia = True
            Else
                fnConsultaImportancia = False
            End If
            conexao.Close()
        Catch ex As Exception
            Try
                conexao.Close()
            Catch
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Prompts for the observation with the current text as the default, writes the result by id,
    ''' then copies it into the grid cell. InputBox returns an empty string on Cancel, and that
    ''' empty text is written as well, clearing the observation. Any failure is swallowed and leaves
    ''' the grid unchanged.
    ''' </summary>
    Private Sub AlterarObservaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlterarObservaçãoToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Dim codigoLig = ""
        Dim obs As String
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim sql As String = ""


        obs = ""
        obs = Convert.ToString(Me.DataGridView1.Item(DataGridView1.Columns("Observação").Index, Me.DataGridView1.CurrentRow.Index).Value)
        codigoLig = Me.DataGridView1.Item(DataGridView1.Columns("Código").Index, Me.DataGridView1.CurrentRow.Index).Value

        obs = InputBox("Digite ou altere a observação do registro da ligação.", "Observação", obs)

        ' OleDb parameters are positional, so the two AddWithValue calls below must stay in the
        ' order of the ? marks.
        sql = "update ligacoes set observacao = ? where id = ?"

        Try
            Dim conn As New OleDb.OleDbConnection(ConexaoGeral)
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@observacao", obs)
            cmd.Parameters.AddWithValue("@id", CLng(codigoLig))
            ' ExecuteReader runs the UPDATE, and CommandBehavior.CloseConnection makes dr.Close
            ' close conn too.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            dr.Close()
            conn.Close()

            Me.DataGridView1.Item(Me.DataGridView1.Columns("Observação").Index, Me.DataGridView1.CurrentRow.Index).Value = obs
        Catch
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Collects the audio path of every selected row and passes them all in one call to
    ''' EnviaEmail.exe in the startup folder. For example, two rows give -a
    ''' "&lt;dir&gt;\x.mp3";"&lt;dir&gt;\y.wav"; with a trailing separator. If the program cannot be
    ''' started, the user sees an error message.
    ''' </summary>
    Private Sub EnviarPorEmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarPorEmailToolStripMenuItem.Click
        Dim args As String
        ' The menu is closed before the wait below: on Mono an open menu keeps the mouse, and the
        ' sender program could not be used.
        MenuDeContexto.Close()
        Application.DoEvents()

        For Each row As System.Windows.Forms.DataGridViewRow In DataGridView1.SelectedRows
            ' When the file is missing, its extension is swapped between mp3 and wav. The swapped
            ' path is sent even if it does not exist either, and the row turns red.
            Dim arquivoAudio As String = DiretorioAudio & "\" & row.Cells("Arquivo").Value.ToString
            If Not (File.Exists(arquivoAudio)) Then
                If Path.GetExtension(arquivoAudio).ToLower.Contains("mp3") Then
                    arquivoAudio = Path.ChangeExtension(arquivoAudio, "wav")
                Else
                    arquivoAudio = Path.ChangeExtension(arquivoAudio, "mp3")
                End If
                Try
                    Me.DataGridView1.Rows(row.Index).DefaultCellStyle.ForeColor = Color.Red
                Catch : End Try
            End If
            ' Paths are joined with ";" and passed after -a, each in quotes so that its
            ' backslashes and spaces reach the program as they are. An initially unset args acts
            ' as empty with &.
            args = args & Chr(34) & arquivoAudio & Chr(34) & ";"
        Next
        Try
            ' WaitForExit blocks this form until the sender program closes. The path is joined with the
            ' system's separator: Mono takes the program's folder from it.
            Process.Start(IO.Path.Combine(Application.StartupPath, "EnviaEmail.exe"), " -a " & args).WaitForExit()
        Catch ex As Exception
            MsgBox("Erro ao enviar email, " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Shows the path, dates, size and duration of the current row's audio file, and only when
    ''' exactly one row is selected. As in the email handler, a missing file is retried with mp3 and
    ''' wav swapped and its row turns red.
    ''' </summary>
    Private Sub PropriedadesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropriedadesToolStripMenuItem.Click
        Dim arquivoAudio As String
        Dim retorno As String = ""
        If Me.DataGridView1.SelectedRows.Count = 1 Then
            ' This is an exact match on nao_atendida, unlike the Contains test used for the icons.
            If Me.DataGridView1.Item(Me.DataGridView1.Columns("Tipo").Index, Me.DataGridView1.CurrentRow.Index).Value = "nao_atendida" Then
                MsgBox("Esta é uma ligação não atendida, este tipo de registro de ligação não possui arquivo de áudio correspondente.", MsgBoxStyle.Information, "Informação")
                Exit Sub
            End If
            arquivoAudio = Me.DataGridView1.Item(Me.DataGridView1.Columns("Arquivo").Index, Me.DataGridView1.CurrentRow.Index).Value
            If arquivoAudio = "" Then Exit Sub
            arquivoAudio = DiretorioAudio & "\" & arquivoAudio
            If Not File.Exists(arquivoAudio) Then
                If Path.GetExtension(arquivoAudio).ToLower.Contains("mp3") Then
                    arquivoAudio = Path.ChangeExtension(arquivoAudio, "wav")
                Else
                    arquivoAudio = Path.ChangeExtension(arquivoAudio, "mp3")
                End If
                Me.DataGridView1.Rows(Me.DataGridView1.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Red
            End If
            ' The FileInfo is created before the existence check, but its Length is read only when
            ' the file exists.
            Dim fileInfo As New System.IO.FileInfo(arquivoAudio)
            If Not File.Exists(arquivoAudio) Then
                MsgBox("O arquivo selecionado não existe no disco, pode ter sido removido ou possui extensão diferente." & vbCrLf & "Procure por " & arquivoAudio, MsgBoxStyle.Exclamation, "Informações do arquivo selecionado")
            Else
                retorno = "Nome do arquivo: " & arquivoAudio & vbCrLf
                retorno = retorno & "Data de modificação: " & vbTab & File.GetLastWriteTime(arquivoAudio) & vbCrLf
                retorno = retorno & "Data de criação: " & vbTab & vbTab & File.GetCreationTime(arquivoAudio) & vbCrLf
                retorno = retorno & "Tamanho do arquivo: " & vbTab & FormatFileSize(fileInfo.Length) & vbCrLf

                Dim duração As String = ""
                Dim durFormatada As String
                Dim duracaoDB As String
                ' If the duration cannot be read, the box is shown without that line and duração
                ' stays empty for the sync below.
                Try
                    duração = fnPegaCampoDuracao(arquivoAudio)
                    retorno = retorno & "Duração do arquivo: " & vbTab & fnFormataDuração(duração)

                Catch
                End Try

                MsgBox(retorno, MsgBoxStyle.Information, "Propriedades do arquivo")

                ' After the box closes, a measured duration that differs from the grid's formatted
                ' Duração is saved through fnAtualizaDuracaoDB and copied into the duracao cell.
                ' Errors in this step are swallowed.
                Try
                    duracaoDB = fnFormataDuração(Me.DataGridView1.Item(Me.DataGridView1.Columns("Duração").Index, Me.DataGridView1.CurrentRow.Index).Value)
                    durFormatada = fnFormataDuração(duração)
                    ' A formatted 00:00:00 is never written back, so a zero measure does not
                    ' overwrite the stored duration.
                    If Not durFormatada = "00:00:00" Then
                        If Not duracaoDB = durFormatada Then
                            fnAtualizaDuracaoDB(arquivoAudio, duração)
                            Me.DataGridView1.Item(Me.DataGridView1.Columns("duracao").Index, Me.DataGridView1.CurrentRow.Index).Value = durFormatada
                        End If
                    End If
                Catch
                End Try

            End If
        End If


    End Sub
End Class
