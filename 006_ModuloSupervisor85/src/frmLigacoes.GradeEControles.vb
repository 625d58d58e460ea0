' Plays, describes and exports the call records listed in the form's grid. Double-clicking a row
' builds the recording path under DiretorioAudio and retries with the other of mp3/wav if that
' file is missing. It then either starts wmplayer.exe or plays the file in the embedded
' AxNCTWavRecord1 control, and afterwards marks the call as heard in the database. While the
' control plays, the shared flags flgSlider, flagStopClick and tocando tie the events together:
' BlockPlay moves the time label and slider, slider drags seek, and EndPlay may advance to the
' next row. CellFormatting rewrites duration, extension, name and phone cells, and the menus
' export the grid to CSV or PDF.
Imports System.Net.Mail
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports AxNorviTix
Imports Microsoft.Win32
Imports System.DBNull
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Threading.Thread
Partial Public Class frmLigacoes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Wired to CellDoubleClick. Before choosing a player it returns early in three cases: there is
    ''' no current row or "Arquivo" column, the row's Tipo is "nao_atendida", or the stored file
    ''' name is empty.
    ''' </summary>
    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Dim diretorio As String = ""

        Try
            ' Any exception here ends the handler with no message. This covers a missing column,
            ' no current row, or a cell value that cannot become a String.
            diretorio = DataGridView1.Item(DataGridView1.Columns.Item("Arquivo").Index, DataGridView1.CurrentRow.Index).Value
        Catch
            Exit Sub 'Não é um arquivo
        End Try

        If DataGridView1.Item(DataGridView1.Columns.Item("Tipo").Index, DataGridView1.CurrentRow.Index).Value = "nao_atendida" Then
            MsgBox("Esta é uma ligação não atendida, este tipo de registro de ligação não possui arquivo de áudio correspondente.", vbInformation, "Informação")
            Exit Sub
        End If

        ' The stored value is joined under DiretorioAudio with a backslash, so "x.wav" with
        ' DiretorioAudio "D:\aud" becomes "D:\aud\x.wav".
        If diretorio = "" Then
            Exit Sub
        Else
            'Ela tocava antes com o diretorio com subdiretorios, agora não toca mais, apenas se o arquivo estiver
            'todo numa pasta so.
            diretorio = DiretorioAudio & "\" & diretorio
        End If

        'Corrige extensão caso não esteja igual com a exigida pelas preferências
        If File.Exists(diretorio) = False Then
            ' Only the extension is swapped between mp3 and wav; folder names are kept. For
            ' example, D:\mp3\x.MP3 becomes D:\mp3\x.wav.
            If Path.GetExtension(diretorio).ToLower.Contains("mp3") Then
                'Tenta trocar a extensão
                diretorio = Path.ChangeExtension(diretorio, "wav")
            Else
                ' Any extension other than mp3, including wav or none at all, is switched to mp3.
                ' Only this one alternative is tried; both players check again whether it exists.
                diretorio = Path.ChangeExtension(diretorio, "mp3")
            End If

            Try
                ' The row turns red as soon as the first path is missing, even if the swapped
                ' extension is then found and plays.
                DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Red
            Catch
            End Try

        End If

        ' Select Case on the Boolean preference: True hands the file to an external process, False
        ' plays it inside the form's control.
        Select Case Preferencias.UsarPlayerDoWindows
            Case True
                'usa o player padrão do windows
                DataGridView1.Rows(DataGridView1.CurrentRow.Index).Selected = True
                If File.Exists(diretorio) = False Then
                    MsgBox("O arquivo selecionado não existe no disco, pode ter sido removido ou possui extensão diferente." & vbCrLf & "Procure por " & diretorio, MsgBoxStyle.Exclamation, "Informações do arquivo selecionado")
                    DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Red
                Else
                    'Se existe, toca o arquivo
                    Try

                        ' The path is wrapped in quotes so a folder or file name with spaces
                        ' reaches the player as one argument. The call is marked heard only if
                        ' Process.Start did not throw.
                        System.Diagnostics.Process.Start("wmplayer.exe", """" & diretorio & """")
                        fnMarcaLigaçãoOuvida()

                    Catch
                        ' Process.Start throws when the executable cannot be started, and that
                        ' failure is reported here as a missing player.
                        MsgBox("Parece não haver um outro programa de reprodução de áudio instalado neste computador, tal como Windows Media Player ou similar.", , "Player não encontrado.")
                        Exit Sub
                    End Try

                End If

            Case False
                'toca com o lansaro player

                Try

                    If File.Exists(diretorio) = False Then
                        DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.Red
                        MsgBox("O arquivo selecionado não existe no disco, pode ter sido removido ou possui extensão diferente." & vbCrLf & "Procure por " & diretorio, MsgBoxStyle.Exclamation, "Informações do arquivo selecionado")
                        Exit Sub
                    End If

                    ' While this flag is True, EndPlay does not jump to the next row. The Stop of
                    ' the previous playback therefore cannot trigger continuous play.
                    flagStopClick = True

                    AxNCTWavRecord1.Stop()

                    lbPlStatus.Text = "PLAY"
                    BtnPlay.Visible = False
                    cmdPause.Visible = True

                    ' With this preference the recording plays from a fixed copy in the startup
                    ' folder. The copy is audio.mp3 or audio.wav, chosen by the path's extension.
                    Select Case Preferencias.CopiarAntesDeTocar
                        Case False
                            lbPlStatus.Text = "PLAY"
                            ' Without copying, the control plays straight from the recording
                            ' folder.
                            AxNCTWavRecord1.Play(diretorio)
                        Case Else
                            lbPlStatus.Text = "COPIA"
                            If Path.GetExtension(diretorio).ToLower.Contains("mp3") Then
                                Try
                                    ' Any previous copy is deleted first and the error is ignored
                                    ' when none exists. File.Copy does not overwrite, so it throws
                                    ' if the old copy could not be removed, and the outer Catch
                                    ' handles that.
                                    Kill(Application.StartupPath & "\audio.mp3")
                                Catch

                                End Try

                                ' Only the copy in the startup folder is opened by the control, so
                                ' the original file in the recording folder is not held while it
                                ' plays.
                                File.Copy(diretorio, Application.StartupPath & "\audio.mp3")
                                lbPlStatus.Text = "PLAY"
                                AxNCTWavRecord1.Play(Application.StartupPath & "\audio.mp3") 'Toca direto
                            Else
                                'toca o WAV
                                'Apaga o arquivo de audio
                                Try
                                    Kill(Application.StartupPath & "\audio.wav")
                                Catch

                                End Try
                                File.Copy(diretorio, Application.StartupPath & "\audio.wav")

                                lbPlStatus.Text = "PLAY"
                                AxNCTWavRecord1.Play(Application.StartupPath & "\audio.wav") 'Toca direto
                            End If
                    End Select

                    ' Lets BlockPlay move SliderPlay as blocks are played.
                    flgSlider = True 'Aqui mexe o slider

                    ' Cleared only after Play returns, so a later natural EndPlay may advance to
                    ' the next row.
                    flagStopClick = False
                    fnMarcaLigaçãoOuvida()
                Catch ex As Exception
                    ' The error is appended to Supervisor.log in the startup folder. The status
                    ' label and buttons then go back to the stopped state set before playback.
                    fnSalvaLog(vbCrLf + " ->" + ex.Message + vbCrLf + "   [" + ex.StackTrace + "]", Application.StartupPath + "\Supervisor.log", True, True)
                    flagStopClick = False
                    lbPlStatus.Text = "STOP"
                    BtnPlay.Visible = True
                    cmdPause.Visible = False
                    Exit Sub
                End Try


        End Select

    End Sub

    ''' <summary>
    ''' Sets ouvida to True for the current row's "Código" id. Only TipoDatabase "0" (the
    ''' OleDb/Access branch) runs an update. Any error, including no current row, leaves the
    ''' function silently.
    ''' </summary>
    Function fnMarcaLigaçãoOuvida() As Boolean

        'Aqui marca como ouvido
        Dim idlig As String = ""

        Dim osql As New OleDbCommand

        Dim sql As String = ""
        'Abre a conexão com o Banco de dados
        'Verifica o tipo de Banco de dados MySql, SQLServer ou Access
        Select Case Preferencias.TipoDatabase
            Case "0"
                'Access
                Try
                    idlig = DataGridView1.Item(DataGridView1.Columns.Item("Código").Index, DataGridView1.CurrentRow.Index).Value
                    ' OleDb matches "?" placeholders by position, not by name, so the single
                    ' parameter added below fills the id.
                    sql = "update ligacoes set ouvida = True where id = ?"
                    Dim conexao As New OleDbConnection(ConexaoGeral)
                    conexao.Open()

                    osql.Connection = conexao
                    osql.CommandText = sql
                    osql.Parameters.AddWithValue("?", idlig)


                    Dim reader As OleDbDataReader
                    ' CommandBehavior.CloseConnection closes the connection together with the
                    ' reader, which is closed straight away once the update has run.
                    reader = osql.ExecuteReader(CommandBehavior.CloseConnection)
                    reader.Close()
                    conexao.Close()
                Catch
                    Exit Function
                End Try
            Case "1"

        End Select

    End Function

    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click


    End Sub

    ''' <summary>
    ''' Wired to CellContentClick. It shows the call's start, the end found by adding the "Duração"
    ''' seconds to "Hora", and the formatted "duracao" text. For example, Hora 10:00:00 with Duração
    ''' 125 gives an end two minutes and five seconds later. Any conversion error leaves the label
    ''' as it was.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CellContentClick
        Try
            Dim DataHr As String = DataGridView1.Item(DataGridView1.Columns.Item("Hora").Index, DataGridView1.CurrentRow.Index).Value
            Dim duracaoSegundos As String = DataGridView1.Item(DataGridView1.Columns.Item("Duração").Index, DataGridView1.CurrentRow.Index).Value
            Dim duracao2 As String = DataGridView1.Item(DataGridView1.Columns.Item("duracao").Index, DataGridView1.CurrentRow.Index).Value
            Dim momento As String = DateAdd("s", Convert.ToDouble(duracaoSegundos), DataHr)
            lblIntervalo.Text = "INICIO " & DataHr & " FIM " & momento & " (" & duracao2 & ")"

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Runs for every cell as it is painted and writes corrected values back into the grid. All of
    ''' this is skipped while chkMedia is checked.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

        If Not chkMedia.Checked Then

            ' CheckForIllegalCrossThreadCalls is a Shared Control property, so this turns off the
            ' cross-thread check for every control in the process, not just this grid.
            CheckForIllegalCrossThreadCalls = False
            'duração
            Try
                ' The raw seconds stay in "Duração" and the readable text goes into the separate
                ' "duracao" column.
                If DataGridView1.Columns(e.ColumnIndex).Name = "Duração" Then
                    Dim txt As String

                    txt = DataGridView1.Rows(e.RowIndex).Cells("Duração").Value
                    ' The string is converted to whole seconds, and a non-numeric value throws and
                    ' is ignored. For example, 3725 becomes 01:02:05, but 90000 seconds shows
                    ' 01:00:00 because ts.Hours wraps at 24.
                    Dim ts = New TimeSpan(0, 0, txt)
                    txt = String.Concat(ts.Hours.ToString("00"), ":", ts.Minutes.ToString("00"), ":", ts.Seconds.ToString("00"))
                    ' Written only when it changes: on Mono a new value repaints the cell and formats it
                    ' again, which would repeat for ever.
                    If Not Equals(DataGridView1.Rows(e.RowIndex).Cells.Item("duracao").Value, txt) Then DataGridView1.Rows(e.RowIndex).Cells.Item("duracao").Value = txt

                End If
            Catch

            End Try

            Try

                ' An extension longer than four characters and without ">" is cut to its last
                ' four, so "123456" is shown as "3456". It is then four long, so this does not
                ' repeat. And evaluates both sides, and a null value throws into the Catch.
                If DataGridView1.Rows(e.RowIndex).Cells.Item("Ramal").Value.ToString.Length > 4 And Not DataGridView1.Rows(e.RowIndex).Cells.Item("Ramal").Value.ToString.Contains(">") Then

                    If DataGridView1.Columns(e.ColumnIndex).Name = "Ramal" Then

                        'Este trem aqui foi feito para o problema da justificativa a esquerda.
                        'Se o ramal vier menor que quatro digitos, ele comeca a passar sub-strings.
                        'Devido a um problema do visual com o RAMAL estar durante muito tempo nulo acho que
                        'apaga sozinho o conteudo. Por isso eu teria que pegar dele direto e não pelo
                        'INDEX que ele possui na Grid.

                        DataGridView1.Rows(e.RowIndex).Cells.Item("Ramal").Value = DataGridView1.Rows(e.RowIndex).Cells.Item("Ramal").Value.Substring(DataGridView1.Rows(e.RowIndex).Cells.Item("Ramal").Value.Length - 4)
                    End If
                End If

            Catch

            End Try

            Try

                If chkSubstituirCanalNomePa.Checked Then

                    If DataGridView1.Columns(e.ColumnIndex).Name = "Canal" Then
                        Try
                            ' canalStatus is indexed by the numeric "Canal" value. A non-numeric
                            ' or out-of-range channel throws, and NomeAtendente is then left
                            ' unchanged.
                            Dim nome As String = canalStatus(CInt(DataGridView1.Rows.Item(e.RowIndex).Cells.Item("Canal").Value)).nome.ToString
                            If Not Equals(DataGridView1.Rows.Item(e.RowIndex).Cells.Item("NomeAtendente").Value, nome) Then DataGridView1.Rows.Item(e.RowIndex).Cells.Item("NomeAtendente").Value = nome
                        Catch

                        End Try
                    End If
                End If

            Catch

            End Try

            If DataGridView1.Columns(e.ColumnIndex).Name = "Telefone" Then

                ' The phone keeps only the text before its last "D", so "3333D12" becomes "3333".
                ' The next formatting pass cuts again at any earlier "D", so "1D2D3" ends as "1".
                If DataGridView1.Rows(e.RowIndex).Cells.Item("Telefone").Value.ToString.Contains("D") Then
                    Try
                        Dim texto As String = DataGridView1.Rows(e.RowIndex).Cells.Item("Telefone").Value
                        DataGridView1.Rows(e.RowIndex).Cells.Item("Telefone").Value = texto.Substring(0, texto.LastIndexOf("D"))
                    Catch

                    End Try

                End If
            End If


            If DataGridView1.Columns(e.ColumnIndex).Name = "Ramal" Then
                If String.IsNullOrEmpty(DataGridView1.Rows(e.RowIndex).Cells.Item("Ramal").Value.ToString) Then
                    Try
                        ' An empty extension is shown as "0000". That value is four long, so the
                        ' trimming rule above never applies to it.
                        DataGridView1.Rows(e.RowIndex).Cells.Item("Ramal").Value = "0000"
                    Catch

                    End Try
                End If
            End If

        End If
    End Sub

    Private Sub DataGridView1_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Sorted
        CheckForIllegalCrossThreadCalls = False
        ' Sorting reorders the rows, so fnColocaIcones is called again afterwards. The same
        ' happens when a column's sort mode changes.
        fnColocaIcones()
    End Sub

    Private Sub DataGridView1_ColumnSortModeChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnSortModeChanged
        CheckForIllegalCrossThreadCalls = False
        fnColocaIcones()
    End Sub

    Private Sub DataGridView1_NewRowNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.NewRowNeeded
        'Para fazer a organizacao dos icones 
        CheckForIllegalCrossThreadCalls = False
        ' newRowNeeded is only set here and never cleared in this handler.
        newRowNeeded = True

    End Sub

    Private Sub DataGridView1_RowPostPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint

    End Sub

    Private Sub frmLigacoes_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub txtPesquisa_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPesquisa.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same search as the button, with Nothing for sender
            ' and arguments. The two date pickers below do the same.
            cmdPesquisar_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub AxNCTWavRecord1_BlockPlay(ByVal sender As System.Object, ByVal e As AxNorviTix._DNCTWavRecordEvents_BlockPlayEvent) Handles AxNCTWavRecord1.BlockPlay
        Dim num As String
        Dim dblTime As Double

        ' BlockToSec's result is divided by 1000 to get seconds. Assigning the Double to a String
        ' and then to TimeSpan rounds it to whole seconds, so 65400 gives 65.4 and is shown as
        ' "00:01:05".
        dblTime = AxNCTWavRecord1.BlockToSec(e.block) / 1000

        num = dblTime

        Dim ts = New TimeSpan(0, 0, num)
        num = String.Concat(ts.Hours.ToString("00"), ":", ts.Minutes.ToString("00"), ":", ts.Seconds.ToString("00"))

        lbPlTempo.Text = num

        tocando = True
        If flgSlider = False Then
        Else
            If Not AxNCTWavRecord1.BlocksCount = 0 Then
                ' Position as a percentage of all blocks: block 50 of 200 sets the slider to 25.
                ' It is skipped while the user holds the slider and when the block count is zero,
                ' which would otherwise divide by zero.
                SliderPlay.Value = CInt(e.block / AxNCTWavRecord1.BlocksCount * 100)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Always resets tocando and the Play/Pause buttons. It advances only when playback ended
    ''' without flagStopClick set and the continuous-play preference is on. On the last row nothing
    ''' further happens.
    ''' </summary>
    Private Sub AxNCTWavRecord1_EndPlay(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxNCTWavRecord1.EndPlay
        tocando = False
        BtnPlay.Visible = True
        cmdPause.Visible = False

        'transfere para outro

        If Not flagStopClick Then
            If Preferencias.TocarContinuadamente Then
                Dim itematual As Long = DataGridView1.CurrentRow.Index
                If itematual + 1 < DataGridView1.Rows.Count Then
                    ' Moving CurrentCell to column 2 of the next row changes CurrentRow before
                    ' BtnPlay_Click runs. Convert.ToInt16 throws OverflowException for a row index
                    ' above 32767.
                    DataGridView1.CurrentCell = DataGridView1.Item(2, Convert.ToInt16(itematual + 1))
                    flgSlider = True 'Não SEEK

                    BtnPlay_Click(Nothing, Nothing)
                End If
            End If
        End If
    End Sub

    Private Sub SliderPlay_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SliderPlay.MouseDown
        ' Suspends the BlockPlay updates so the slider is not moved under the user's drag.
        flgSlider = False
    End Sub

    Private Sub SliderPlay_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SliderPlay.MouseUp
        Dim posicao As Long

        ' The slider percentage is turned back into a block number: 40 with 250 blocks gives 100.
        ' The control is seeked there, and slider updates resume.
        posicao = CLng((SliderPlay.Value * (AxNCTWavRecord1.BlocksCount / 100)))

        AxNCTWavRecord1.Seek(CInt(posicao), 3)

        flgSlider = True

    End Sub

    Private Sub dtInicio_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtInicio.KeyUp
        If e.KeyCode = Keys.Enter Then
            cmdPesquisar_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub dtFinal_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtFinal.KeyUp
        If e.KeyCode = Keys.Enter Then
            cmdPesquisar_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub SliderVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SliderVolume.ValueChanged

        ' The label shows "VOL" plus the value while it changes; MouseUp puts back STOP or PLAY
        ' from tocando.
        lbPlStatus.Text = "VOL" & SliderVolume.Value
        If AberturaVolume = True Then
            ' Applied only when AberturaVolume is True. The value is scaled by 655, so 100 becomes
            ' 65500, and the volume read back is kept in VolumeAtualAPI.
            AudioMixerHelper.SetVolume(SliderVolume.Value * 655)
            VolumeAtualAPI = AudioMixerHelper.GetVolume
        End If

    End Sub

    Private Sub SliderVolume_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SliderVolume.Scroll
    End Sub

    Private Sub SliderVolume_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SliderVolume.MouseUp
        If tocando = False Then
            lbPlStatus.Text = "STOP"
        Else
            lbPlStatus.Text = "PLAY"
        End If
    End Sub

    Private Sub DataGridView1_CellMouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        ' The hand cursor is set for the whole form on entering any cell and reset on leaving it.
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub DataGridView1_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub VerContatoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerContatoToolStripMenuItem.Click
        Try
            ' The row's phone is stored in numeroBinaSelecionado, then frmContatos is shown owned
            ' by this form. Any failure, such as no current row, does nothing.
            numeroBinaSelecionado = DataGridView1.Item(DataGridView1.Columns.Item("Telefone").Index, DataGridView1.CurrentRow.Index).Value
            frmContatos.Show(Me)
        Catch

        End Try
    End Sub

    Private Sub cmdMudo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMudo.Click
        If cmdMudo.Visible = True Then

            cmdMudo.Visible = False
            cmdMudoX.Visible = True
            ' Mute sets the slider to 1 rather than zero. The earlier value is saved only when it
            ' isn't already 1, so muting twice does not overwrite it with 1. cmdMudoX puts the
            ' saved value back.
            If slider_volume_anterior <> 1 Then slider_volume_anterior = SliderVolume.Value
            SliderVolume.Value = 1
        End If
    End Sub

    Private Sub cmdMudoX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMudoX.Click
        If cmdMudoX.Visible = True Then
            cmdMudoX.Visible = False
            cmdMudo.Visible = True
            SliderVolume.Value = slider_volume_anterior
        End If
    End Sub

    Private Sub chkSubstituirCanalNomePa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSubstituirCanalNomePa.CheckedChanged
        If chkSubstituirCanalNomePa.Checked = True Then
            ' Stored as ExibirAtendente under HKLM Software\gravador\<NomeInstancia>\CONFIG.
            fnEscreveNoRegistro(RegistryHive.LocalMachine, "Software\gravador\" & NomeInstancia & "\CONFIG", "ExibirAtendente", True)
        Else
            fnEscreveNoRegistro(RegistryHive.LocalMachine, "Software\gravador\" & NomeInstancia & "\CONFIG", "ExibirAtendente", False)
        End If
    End Sub

    Private Sub chkLigacoesSemArquivosVermelho_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLigacoesSemArquivosVermelho.CheckedChanged
        If chkLigacoesSemArquivosVermelho.Checked = True Then
            ' Only the in-memory preference changes here; nothing is written to the registry.
            Preferencias.ExibirLigacoesSemArquivoVermelho = True
        Else
            Preferencias.ExibirLigacoesSemArquivoVermelho = False
        End If
    End Sub

    Private Sub cmdPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPause.Click
        ' Play and Pause swap visibility. A visible Play means playback is paused, so it
        ' continues; otherwise it pauses. cmdPausePressionado records which state it is in.
        If BtnPlay.Visible = True Then

            BtnPlay.Visible = False
            cmdPause.Visible = True
            cmdPausePressionado = False
            AxNCTWavRecord1.Continue()

            Exit Sub
        Else
            AxNCTWavRecord1.Pause()
            cmdPausePressionado = True
            BtnPlay.Visible = True
            cmdPause.Visible = False
        End If

    End Sub

    Private Sub AtualizarDuraçõesDosArquivosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        Dim imp As New Impressao
        imp.Show(Me)

    End Sub

    Private Sub chkMesAtual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMesAtual.CheckedChanged
        If chkMesAtual.CheckState = CheckState.Checked Then
            ' Checking the box fills the range with the current month and searches at once;
            ' unchecking changes nothing.
            dtInicio.Value = GetFirstDayOfMonth(Now)
            dtFinal.Value = GetLastDayOfMonth(Now)
            cmdPesquisar_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The time of day is kept, so 15 March at 14:30 gives 1 March at 14:30.
    ''' </summary>
    Private Function GetFirstDayOfMonth(ByVal dtDate As DateTime) As DateTime

        ' set return value to the first of the month

        Dim dtFrom As DateTime = dtDate

        ' subtract the number of days to get to the first of the month

        dtFrom = dtFrom.AddDays(-(dtFrom.Day - 1))

        ' return the first day of the month

        Return dtFrom

    End Function 'GetFirstDayOfMonth

    ''' <summary>
    ''' The result is at midnight, so February 2024 gives 29 February at 00:00. With
    ''' GetFirstDayOfMonth(Now), the range runs from the current time of day on the 1st to the start
    ''' of the last day.
    ''' </summary>
    Private Function GetLastDayOfMonth(ByVal dtDate As DateTime) As DateTime

        ' set return value to the last day of the following month

        Dim dtTo As New DateTime(dtDate.Year, dtDate.Month, 1)

        ' AddMonths rolls December over to January of the next year, so the day subtracted next
        ' lands on 31 December.
        dtTo = dtTo.AddMonths(1)

        ' subtract one day from the first of the next month to end up with

        ' last day of the month in question

        dtTo = dtTo.AddDays(-1)

        ' return the last day of the month

        Return dtTo

    End Function 'GetLastDayOfMonth

    Private Sub ArquivoCsvToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArquivoCsvToolStripMenuItem.Click
        SaveFileDialog1.FileName = "ligações.csv"
        SaveFileDialog1.Filter = "Arquivos csv (*.csv)|*.csv"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen path is passed to SaveGridDataInFile; nothing is written if the dialog is
            ' cancelled.
            SaveGridDataInFile(SaveFileDialog1.FileName)
        End If

    End Sub

    Private Sub ArquivoPdfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArquivoPdfToolStripMenuItem.Click
        SaveFileDialog1.FileName = "ligações-" & Now.ToString("yyyy-MM-dd") & ".pdf"
        SaveFileDialog1.Filter = "Arquivos pdf (*.pdf)|*.pdf"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then


            ' A4 with 5-point left and right margins and 25-point top and bottom margins.
            Dim doc As Document = New Document(PageSize.A4, 5, 5, 25, 25)
            ' Rotate swaps width and height, giving landscape. It is set before Open so the first
            ' page uses it.
            doc.SetPageSize(PageSize.A4.Rotate)

            Dim writer As PdfWriter = PdfWriter.GetInstance(doc, New FileStream(SaveFileDialog1.FileName, FileMode.Create))

            ' 4 - document open
            doc.Open()

            Dim logo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(ImageList2.Images.Item(0), BaseColor.BLUE)


            ' PDF coordinates start at the bottom left, so this puts the logo's top edge 10 points
            ' below the top of the page.
            logo.SetAbsolutePosition(10, doc.PageSize.Height - (logo.Height + 10))


            writer.DirectContent.AddImage(logo)

            ' The runs of spaces in monospaced Courier act as indentation for the credit line.
            doc.Add(New iTextSharp.text.Paragraph("                                                ", New iTextSharp.text.Font(iTextSharp.text.Font.FontFamily.COURIER, 6)))
            doc.Add(New iTextSharp.text.Paragraph("                                                Arquivo gerado por Lansaro Módulo Supervisor v." & Application.ProductVersion, New iTextSharp.text.Font(iTextSharp.text.Font.FontFamily.COURIER, 6)))
            doc.Add(New iTextSharp.text.Paragraph("    ", New iTextSharp.text.Font(iTextSharp.text.Font.FontFamily.COURIER, 6)))

            doc.AddAuthor("LANSARO Módulo Supervisor v." & Application.ProductVersion)
            doc.AddCreator("Lansaro Eletronica LTDA")

            ' Each DataTable in ds becomes its own 10-column table with a header row. fnMontaLinha
            ' is called once per data row.
            For i = 0 To ds.Tables.Count - 1
                Dim table As New PdfPTable(10)
                Dim row As Integer = 0
                Dim col As Integer = 0
                table = fnCriaTitulosLigacaoPDF(table)

                Do While row < ds.Tables.Item(i).Rows.Count
                    table = fnMontaLinha(row, table)
                    row += 1
                    col = 0
                Loop
                doc.Add(table)
            Next

            ' The PDF is only complete after Close.
            doc.Close()

            ' Explorer opens the folder with the new file selected.
            Shell("explorer /select, """ & SaveFileDialog1.FileName & """", AppWinStyle.MaximizedFocus)
        End If


    End Sub

    ''' <summary>
    ''' Adds the ten header cells in the order the columns appear and sets their relative widths.
    ''' The same table is changed in place and returned. The width array must stay at ten entries to
    ''' match PdfPTable(10); for example, Contato gets 30 of the 176 units.
    ''' </summary>
    Public Function fnCriaTitulosLigacaoPDF(ByRef tabela As PdfPTable) As PdfPTable

        Dim fonte As iTextSharp.text.Font = New iTextSharp.text.Font(iTextSharp.text.Font.FontFamily.HELVETICA, 10)

        tabela.AddCell(New Phrase("Importante", fonte))
        tabela.AddCell(New Phrase("Tipo", fonte))
        tabela.AddCell(New Phrase("Canal", fonte))
        tabela.AddCell(New Phrase("Data", fonte))
        tabela.AddCell(New Phrase("Hora", fonte))
        tabela.AddCell(New Phrase("Duração", fonte))
        tabela.AddCell(New Phrase("Ramal", fonte))
        tabela.AddCell(New Phrase("Número", fonte))
        tabela.AddCell(New Phrase("Contato", fonte))
        tabela.AddCell(New Phrase("Observação", fonte))

        fonte = Nothing

        Dim withArray() As Integer = {15, 20, 10, 15, 13, 13, 10, 20, 30, 30}

        tabela.SetWidths(withArray)

        Return tabela

    End Function
End Class
