' Searches the recorded-call table and shows the results in DataGridView1, with icon cells for
' call direction and importance. The query is built from the date range, call type, channel,
' importance, unheard and free-text controls, uses DateSerial and Mid (Access SQL dialect) and
' returns at most 50 rows. The form-level fields sql, conexao, ds, da, dt and contador are shared
' between building the query, filling through FillDataSet or BackgroundWorker1, and formatting the
' grid, so sql must be built before any fill runs. Loading opens the connection, applies settings,
' runs a first search and closes the connection. Closing the window re-enables and undims
' frmPrincipal.
Imports System.Data.OleDb
Imports ValraVex
Imports NCTAudioFile3Lib


Partial Public Class frmLigacoes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reverses what opening this window did to frmPrincipal: re-enables it, restores full opacity
    ''' when transparency is on and clears the subform flag. Restarting receiveThread sits in an
    ''' empty Catch, so any exception from Start is ignored and closing continues.
    ''' </summary>
    Private Sub frmLigacoes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmPrincipal.Enabled = True

        If Preferencias.HabilitaTransparencia = True Then
            frmPrincipal.Opacity = 1
        End If
        subform = False
        Try
            frmPrincipal.receiveThread.Start()
        Catch

        End Try

    End Sub

    Private Sub frmLigacoes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Escape only requests cancellation; BkwAtualizaDuracao stops only if its own work checks
        ' CancellationPending. An exception from CancelAsync, raised when the worker does not
        ' support cancellation, is swallowed.
        If e.KeyCode = Keys.Escape Then
            Try
                Me.BkwAtualizaDuracao.CancelAsync()
            Catch

            End Try


        End If
    End Sub


    Private Sub frmLigacoes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkLigacoesSemArquivosVermelho.Enabled = True
        ' The form is shown before the slower steps so it can paint while the connection opens and
        ' the first search runs; the DoEvents call below processes those paint messages.
        Me.Show()
        If Preferencias.HabilitaTransparencia = True Then
            frmPrincipal.Opacity = 0.7
        End If
        Application.DoEvents()
        ' Disabling cross-thread checks lets worker code touch controls directly; several methods
        ' below repeat the same switch.
        Control.CheckForIllegalCrossThreadCalls = False
        conexao.ConnectionString = modDefinicoes.ConexaoGeral
        ' The connection stays open through the first search and is closed right after it.
        conexao.Open()
        fnCarregaConfigurações()
        Me.fnAplicaConfigurações()
        AxNCTWavRecord1.Play("XXXX-XXXX-XXXX")
        Me.fnDesativaControleTextbox()
        Me.fnDesativaBotoes()

        Try
            ' Dividing by 655 maps the volume onto the slider's scale, e.g. 32750 / 655 = 50. A
            ' result outside the slider's Minimum..Maximum throws and is swallowed, leaving the
            ' slider unchanged.
            SliderVolume.Value = VolumeAtualAPI / 655
        Catch ex As Exception

        End Try
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        nomeTabelaPrincipal = "ligacoes"
        ' The channel is set before the search so the first query already filters by it; the combo
        ' has no items yet and accepts free text at this point.
        If CanalPesquisaEvento <> 0 Then
            ddlCanais.Text = CanalPesquisaEvento
        End If
        cmdPesquisar_Click(Nothing, Nothing)
        fnLimpaControles()
        fnDesativaBotoes()
        fnDesativaControleTextbox()
        Me.conexao.Close()
        txtPesquisa.Focus()
        ' lbPlStatus follows the shared tocando flag, so reopening the window during playback
        ' shows PLAY.
        If tocando = False Then
            lbPlStatus.Text = "STOP"
        Else
            lbPlStatus.Text = "PLAY"
        End If
        AberturaVolume = True

        txtPesquisa.AutoCompleteSource = AutoCompleteSource.CustomSource
        Dim i As Integer

        ' Adds channel numbers 1 to totalCanais; when totalCanais is below 1 the loop adds
        ' nothing.
        For i = 1 To totalCanais
            ddlCanais.Items.Add(i)
            Application.DoEvents()
        Next

        ' After switching to DropDownList, a Text assignment can only select an existing item,
        ' which is why the channel is assigned again below now that the items exist.
        ddlCanais.DropDownStyle = ComboBoxStyle.DropDownList

        If CanalPesquisaEvento <> 0 Then
            ddlCanais.Text = CanalPesquisaEvento
        End If

    End Sub


    ''' <summary>
    ''' Only direct children of GroupBox1 whose exact runtime type name is TextBox, MaskedTextBox or
    ''' ComboBox are matched; subclasses and controls inside nested containers are skipped.
    ''' fnAtivaControleTextbox and fnLimpaControles use the same test, so the three always act on
    ''' the same set.
    ''' </summary>
    Public Sub fnDesativaControleTextbox()

        For Each ctrl As Control In GroupBox1.Controls

            If ctrl.GetType().ToString() = "System.Windows.Forms.TextBox" Or _
            ctrl.GetType().ToString() = "System.Windows.Forms.MaskedTextBox" Or _
            ctrl.GetType().ToString() = "System.Windows.Forms.ComboBox" Then
                ctrl.Enabled = False
            End If
        Next
    End Sub

    Public Sub fnAtivaControleTextbox()

        For Each ctrl As Control In GroupBox1.Controls

            If ctrl.GetType().ToString() = "System.Windows.Forms.TextBox" Or _
            ctrl.GetType().ToString() = "System.Windows.Forms.MaskedTextBox" Or _
              ctrl.GetType().ToString() = "System.Windows.Forms.ComboBox" Then
                ctrl.Enabled = True
            End If

        Next
    End Sub

    Public Sub fnLimpaControles()
        For Each ctrl As Control In GroupBox1.Controls
            If ctrl.GetType().ToString() = "System.Windows.Forms.TextBox" Or _
            ctrl.GetType().ToString() = "System.Windows.Forms.MaskedTextBox" Or _
              ctrl.GetType().ToString() = "System.Windows.Forms.ComboBox" Then
                ctrl.Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' Me.Controls is not recursive, so only buttons placed directly on the form are disabled;
    ''' buttons inside group boxes are not reached.
    ''' </summary>
    Public Sub fnDesativaBotoes()
        For Each ctrl As Control In Me.Controls
            If ctrl.GetType().ToString() = "System.Windows.Forms.Button" Then
                ctrl.Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the search SQL into the shared sql field, then fills, formats and decorates the grid.
    ''' dtInicio and dtFinal are read as day/month/year text split on "/", so text with fewer than
    ''' three parts raises IndexOutOfRangeException here.
    ''' </summary>
    Public Sub fnPopulaDataAdapterEDataSet()
        Dim vHoraDia As String
        vHoraDia = ""

        'Inicio
        Dim datain As String() = Split(dtInicio.Text, "/")
        Dim dataiiDia As String = datain(0)
        Dim dataiiMes As String = datain(1)
        Dim dataiiAno As String = datain(2)

        ' Day and month are zero-padded, e.g. "5" becomes "05", although fnParteData later turns
        ' them back into plain integers.
        If dataiiDia.Length = 1 Then
            dataiiDia = "0" + dataiiDia
        End If
        If dataiiMes.Length = 1 Then
            dataiiMes = "0" + dataiiMes
        End If

        ' A two-digit year takes the century of the current year: in 2024, "23" becomes "20" +
        ' "23" = "2023".
        If dataiiAno.Length = 2 Then
            Dim date1 As Date = Now
            Dim ano = date1.Year
            dataiiAno = ano.ToString.Substring(0, 2) + dataiiAno
        End If

        'final

        Dim dataf As String() = Split(dtFinal.Text, "/")
        Dim dataifDia As String = dataf(0)
        Dim dataifMes As String = dataf(1)
        Dim dataifAno As String = dataf(2)

        If dataifDia.Length = 1 Then
            dataifDia = "0" + dataifDia
        End If
        If dataifMes.Length = 1 Then
            dataifMes = "0" + dataifMes
        End If

        If dataifAno.Length = 2 Then
            Dim date1 As Date = Now
            Dim ano = date1.Year
            dataifAno = ano.ToString.Substring(0, 2) + dataifAno
        End If

        ' Single quotes in the term are doubled so the term stays inside the quoted LIKE literals
        ' below, e.g. O'Neil becomes O''Neil.
        Dim termo As String = txtPesquisa.Text.Replace("'", "''")

        ' The field order here fixes the reader positions 0 to 12 used in
        ' BackgroundWorker1_DoWork, and the aliases become the grid column names used by
        ' fnFormataGrid and fnColocaIcones.
        sql = "Select top 50 "
        sql = sql & "id as [Código]," ' 0
        sql = sql & "importante as [Importante],"   '1
        sql = sql & "ouvida as [Ouvida],"           '2
        sql = sql & "pa_atendimento as [Canal],"
        sql = sql & "arquivo as [Arquivo] ,"
        sql = sql & "tipo as [Tipo], "            '5
        sql = sql & "data_lig as [Data],"         '6
        sql = sql & "hora as [Hora],"             '7
        sql = sql & "duracao as [Duração],"
        sql = sql & "ramal as [Ramal],"
        sql = sql & "telefone as [Telefone],"
        sql = sql & "contato as [Contato],"
        sql = sql & "observacao as [Observação] "

        sql = sql & "from ligacoes where "
        ' The bounds are passed to DateSerial as bare integers, e.g. 05/03/2024 becomes
        ' dateserial(2024,3,5); both ends are compared with >= and <=.
        sql = sql & "(data_lig>=dateserial(" & fnParteData(dataiiAno) & "," & fnParteData(dataiiMes) & "," & fnParteData(dataiiDia) & ")) and "
        ' The clause ends with "and (", leaving one parenthesis open. Each optional filter below
        ' closes it and reopens another with ") and (", so the free-text OR group always sits
        ' inside the last open parenthesis, which the final tipo clause closes.
        sql = sql & "(data_lig<=dateserial(" & fnParteData(dataifAno) & "," & fnParteData(dataifMes) & "," & fnParteData(dataifDia) & ")) and ("

        ' Each checked type radio adds an exact tipo filter; when none of the three is checked no
        ' type filter is added.
        If rdOriginadas.Checked Then
            sql = sql & " (tipo='originada')) and ("
        End If

        If rdRecebidas.Checked Then
            sql = sql & " (tipo='recebida')) and ("
        End If

        If rdNaoAtendidas.Checked Then
            sql = sql & " (tipo='nao_atendida')) and ("
        End If

        If (ddlCanais.Text <> "Todos") Then
            sql = sql & " (pa_atendimento=" & ddlCanais.Text & ")) and ("

        End If

        ' Importance and unheard filters compare against the boolean literals True and False.
        If chkApenasImportantes.Checked Then
            sql = sql & " (importante=True)) and ("
        End If

        If chkNaoOuvidas.Checked Then
            sql = sql & " (ouvida=False)) and ("
        End If

        ' The term is matched as %term% against every listed column; an empty term gives '%%',
        ' which matches any non-null value, so only the filters above restrict the rows.
        sql = sql & "(arquivo like '%" & termo & "%') or "
        sql = sql & "(contato like '%" & termo & "%') or "
        sql = sql & "(data_lig like '%" & termo & "%') or "
        sql = sql & "(duracao like '%" & termo & "%') or "
        sql = sql & "(hora like '%" & termo & "%') or "
        sql = sql & "(id like '%" & termo & "%') or "
        sql = sql & "(importante like '%" & termo & "%') or "
        sql = sql & "(observacao like '%" & termo & "%') or "
        sql = sql & "(ouvida like '%" & termo & "%') or "
        sql = sql & "(pa_atendimento like '%" & termo & "%') or "

        ' rdRamal and rdTelefone decide whether the extension or the phone column joins the text
        ' match.
        If rdRamal.Checked Then
            sql = sql & "(ramal like '%" & termo & "%') or "
        End If

        If rdTelefone.Checked Then
            sql = sql & "(telefone like '%" & termo & "%') or "
        End If


        ' Hora is ordered by the pieces Mid takes at positions 1, 4 and 7, i.e. hh, mm and ss of
        ' an hh:mm:ss text, giving newest date first and latest time first within a day.
        sql = sql & "(tipo like '%" & termo & "%')) " & _
            "ORDER BY data_lig DESC, mid(hora,1,2) DESC,mid(hora,4,2) DESC,mid(hora,7,2) DESC;"


        fnFillDataSet()
        ' Formatting and icons come after the fill because they address the grid columns the fill
        ' produces.
        fnFormataGrid()
        fnColocaIcones()

    End Sub

    ''' <summary>
    ''' NumberStyles.None with the invariant culture accepts digits only, so "07" yields "7" and
    ''' "2024" stays "2024"; an empty or non-numeric part throws FormatException to the caller,
    ''' stopping the search before the SQL is complete.
    ''' </summary>
    Private Shared Function fnParteData(ByVal parte As String) As String
        Dim valor As Integer = Integer.Parse(parte.Trim(), Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture)
        Return valor.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' When called off the grid's thread, re-enters itself through Invoke with coluna and width
    ''' packed in the argument array.
    ''' </summary>
    Public Sub DefinirWidthGrid(ByVal coluna As Integer, ByVal width As Integer)

        If DataGridView1.InvokeRequired Then
            Dim d As New AtribuiGridWidth(AddressOf DefinirWidthGrid)
            DataGridView1.Invoke(d, New Object() {coluna, width})
        Else
            Me.DataGridView1.Columns(coluna).Width = width
        End If

    End Sub
    ''' <summary>
    ''' Index-based widths are set first and then overwritten by the name-based widths. Importancia,
    ''' direcao, NomeAtendente and duracao are not query fields, so they must already exist as grid
    ''' columns; any missing name throws and the outer Catch silently skips the remaining
    ''' formatting.
    ''' </summary>
    Public Function fnFormataGrid() As Boolean
        Control.CheckForIllegalCrossThreadCalls = False
        Try
            DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            DataGridView1.Columns(0).Width = 30
            DataGridView1.Columns(1).Width = 30
            DataGridView1.Columns(8).Width = 68
            DataGridView1.Columns(9).Width = 53
            DataGridView1.Columns(5).Width = 40
            DataGridView1.Columns(10).Width = 55
            DataGridView1.Columns(11).Width = 55
            ' DisplayIndex assignments shift other columns, so the final order depends on this
            ' sequence; Importancia and Duração both ask for 0 and the later one, Duração, ends at
            ' position 0.
            With Me.DataGridView1
                .Columns("Importancia").DisplayIndex = 0
                .Columns("direcao").DisplayIndex = 1
                .Columns("Importante").DisplayIndex = 2
                .Columns("Ouvida").DisplayIndex = 3
                .Columns("Arquivo").DisplayIndex = 5
                .Columns("Tipo").DisplayIndex = 6
                .Columns("Data").DisplayIndex = 7
                .Columns("Hora").DisplayIndex = 8
                .Columns("Duração").DisplayIndex = 0
                .Columns("Ramal").DisplayIndex = 10
                .Columns("Telefone").DisplayIndex = 11
                .Columns("Contato").DisplayIndex = 12
                .Columns("Observação").DisplayIndex = 13
                .Columns("duracao").DisplayIndex = 10
                ' With the option on, NomeAtendente and Canal both target index 4; Canal is
                ' assigned last and so ends in front.
                If chkSubstituirCanalNomePa.Checked = True Then
                    .Columns("NomeAtendente").DisplayIndex = 4
                    .Columns("Canal").DisplayIndex = 4
                Else
                    .Columns("Canal").DisplayIndex = 4
                End If
            End With

            With Me.DataGridView1
                .Columns("Importancia").Width = 30
                .Columns("direcao").Width = 30
                .Columns("Importante").Width = 5
                .Columns("Ouvida").Width = 5
                .Columns("Canal").Width = 40
                .Columns("Arquivo").Width = 5
                .Columns("Tipo").Width = 6
                .Columns("Data").Width = 68
                .Columns("Hora").Width = 53
                .Columns("Duração").Width = 5
                .Columns("Ramal").Width = 40
                .Columns("Telefone").Width = 90
                .Columns("Contato").Width = 200
                .Columns("Observação").Width = 1000
                .Columns("duracao").Width = 55
                ' The inner Try keeps a missing NomeAtendente column from aborting the rest of the
                ' formatting.
                Try
                    If chkSubstituirCanalNomePa.Checked = True Then
                        .Columns("NomeAtendente").Width = 80
                    Else
                        .Columns("Canal").Width = 40
                    End If
                Catch
                End Try


            End With

            With Me.DataGridView1
                Try
                    ' With the option on, Canal is shrunk to 5 pixels but stays visible beside
                    ' NomeAtendente; Canal is made visible again below in both cases.
                    If chkSubstituirCanalNomePa.Checked = False Then
                        .Columns("Canal").Visible = True
                        .Columns("NomeAtendente").Visible = False
                    Else
                        .Columns("Canal").Width = 5
                        .Columns("Canal").Visible = True
                        .Columns("NomeAtendente").Visible = True
                    End If
                Catch
                End Try
                .Columns("Importancia").Visible = True
                .Columns("direcao").Visible = True
                .Columns("Importante").Visible = False
                .Columns("Código").Visible = False
                .Columns("Ouvida").Visible = False
                .Columns("Canal").Visible = True
                .Columns("Arquivo").Visible = False
                .Columns("Tipo").Visible = False
                .Columns("Data").Visible = True
                .Columns("Hora").Visible = True
                .Columns("Duração").Visible = True
                .Columns("Ramal").Visible = True
                .Columns("Telefone").Visible = True
                .Columns("Contato").Visible = True
                .Columns("Observação").Visible = True
                .Columns("duracao").Visible = True
            End With
            DataGridView1.ScrollBars = ScrollBars.Vertical
        Catch

        End Try
    End Function

    ''' <summary>
    ''' Clears bindings on the direct children of both group boxes so they can be bound to a new
    ''' source; binding a property that is already bound raises an exception.
    ''' </summary>
    Private Sub fnRemoveDataBinding()
        For Each ctrl As Control In GroupBox1.Controls
            ctrl.DataBindings.Clear()
        Next
        For Each ctrl As Control In GroupBox2.Controls
            ctrl.DataBindings.Clear()
        Next
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. A cancel requested before the work starts resets the bindings and
    ''' re-enables the search button without querying.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Control.CheckForIllegalCrossThreadCalls = False

        If BackgroundWorker1.CancellationPending Then

            bindSource.ResetBindings(True)
            e.Cancel = True
            cmdPesquisar.Enabled = True
        Else

            ' The shared connection is opened for this read; the Finally closes reader and
            ' connection even when reading fails.
            Dim comand As OleDbCommand = New OleDbCommand(sql, conexao)
            conexao.Open()
            Dim reader As OleDbDataReader = Nothing

            Try
                reader = comand.ExecuteReader()

                ' ds and da are recreated but not filled here; only dt receives rows.
                ds = New DataSet()
                da = New OleDbDataAdapter(sql, conexao)
                dt = New DataTable(nomeTabelaPrincipal)

                Dim column As New DataColumn


                ' New DataColumn(12) in VB declares 13 elements, indexes 0 to 12, one per SELECT
                ' field; columns created by name alone are typed String, so every value is stored
                ' as text.
                dt.Columns.AddRange(New DataColumn(12) {New DataColumn("Código"), _
                                                        New DataColumn("Importante"), _
                                                        New DataColumn("Ouvida"), _
                                                        New DataColumn("Canal"), _
                            New DataColumn("Arquivo"), _
                            New DataColumn("Tipo"), _
                            New DataColumn("Data"), _
                            New DataColumn("Hora"), _
                            New DataColumn("Duração"), _
                            New DataColumn("Ramal"), _
                            New DataColumn("Telefone"), _
                            New DataColumn("Contato"), _
                             New DataColumn("Observação")})

                ' Cancellation is checked before each row; on cancel the command is cancelled and
                ' the rows already read remain in dt.
                While reader.Read()
                    If BackgroundWorker1.CancellationPending Then
                        comand.Cancel()
                        e.Cancel = True
                        Exit While
                    Else
                        ' Values are copied by position, so the SELECT field order must match the
                        ' column list above.
                        dt.Rows.Add(reader(0), reader(1), reader(2), reader(3), _
                                    reader(4), reader(5), reader(6), reader(7), _
                                    reader(8), reader(9), reader(10), reader(11), _
                                    reader(12))

                    End If

                End While
            Finally
                If reader IsNot Nothing Then reader.Close()
                conexao.Close()
            End Try
        End If
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Control.CheckForIllegalCrossThreadCalls = False
        ' The reported value must lie within the bar's Minimum..Maximum or the assignment throws.
        ProgressBar1.Value = e.ProgressPercentage
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Also runs after a cancelled DoWork, so the partial dt is still bound by CarregaDados before
    ''' the search button is re-enabled.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        bindSource.ResetBindings(False)
        If e.Cancelled Then
            MsgBox("Pesquisa cancelada!")
        End If
        Control.CheckForIllegalCrossThreadCalls = False
        Call CarregaDados()
        cmdPesquisar.Enabled = True
    End Sub

    ''' <summary>
    ''' Binding must come before fnFormataGrid and fnColocaIcones because both look up columns by
    ''' the query's alias names.
    ''' </summary>
    Private Sub CarregaDados()
        bindSource.DataSource = dt
        DataGridView1.DataSource = bindSource
        fnFormataGrid()
        fnColocaIcones()
        DefinirTextoCmd("Pesquisar")
    End Sub

    ''' <summary>
    ''' Sets the image cells row by row from the text of Tipo and Importante. The shared cancelar
    ''' flag ends the loop early, leaving the caption on the progress text.
    ''' </summary>
    Public Function fnColocaIcones() As Boolean
        Control.CheckForIllegalCrossThreadCalls = False
        Dim str As String = Me.Text
        Dim i As Long
        Try
            i = 0

            For Each row As DataGridViewRow In DataGridView1.Rows

                If cancelar = True Then
                    Exit Function
                End If

                ' originada gives image 1 and recebida image 0; nao_atendida contains neither
                ' word, so only the later check applies, setting image 4.
                If row.Cells("Tipo").Value.ToString().Contains("originada") Then
                    row.Cells("direcao").Value = ImageList1.Images(1)
                ElseIf row.Cells("Tipo").Value.ToString().Contains("recebida") Then
                    row.Cells("direcao").Value = ImageList1.Images(0)
                End If

                ' Importante text False gives image 3 and True gives image 2.
                If row.Cells("Importante").Value.ToString().Contains("False") Then
                    row.Cells("Importancia").Value = ImageList1.Images(3)
                ElseIf row.Cells("Importante").Value.ToString().Contains("True") Then
                    row.Cells("Importancia").Value = ImageList1.Images(2)
                End If

                If row.Cells("Tipo").Value.ToString().Contains("nao_atendida") Then
                    row.Cells("direcao").Value = ImageList1.Images(4)
                End If

                ' i starts at 0 and is incremented before reporting. With contador = 50, the first
                ' row shows (1 / 50) * 100 = 2.00%.
                i = i + 1
                ' Progress is measured against contador, the row count stored by FillDataSet, so
                ' it reaches 100% only when contador equals the grid's row count.
                DefinirTextoForm(((i / contador) * 100).ToString("0.00") & "% concluído, por favor aguarde... ")
                Try
                    ' ReportProgress throws when the worker does not report progress; that is
                    ' ignored.
                    BackgroundWorker1.ReportProgress((i / contador) * 100)
                Catch

                End Try

                ' DoEvents after each row keeps the window repainting and lets a click that sets
                ' cancelar be handled during the loop.
                Application.DoEvents()
            Next
            ' Restores the caption saved before the loop.
            DefinirTextoForm(str)
            Application.DoEvents()
        Catch
            ' Any error in the loop lands here. PrivateMemorySize is in bytes, so dividing by 1024
            ' shows kilobytes, e.g. 104857600 bytes is shown as 102400kb.
            Dim currentprocess As Process = Process.GetCurrentProcess()

            If MsgBox("A pesquisa atual não é valida ou é muito extensa e excedeu a quantidade de memoria disponível, se for o caso utilize mais critérios ou um intervalo menor entre datas. O uso de memoria pelo aplicativo é de: " & (currentprocess.PrivateMemorySize / 1024) & "kb, Deseja reiniciar o aplicativo para liberar memoria? Caso não ele poderá fechar sozinho no decorrer do uso.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                conexao.Close()
                ' Restart launches a new instance and End then terminates this one at once.
                Application.Restart()
                End
            Else
                conexao.Close()
                ProgressBar1.Visible = False
                ProgressBar1.Value = 0
            End If

        End Try
    End Function

    ''' <summary>
    ''' Marshals through Invoke with AtribuiMeText when called from a non-UI thread.
    ''' </summary>
    Public Sub DefinirTextoForm(ByVal texto As String)
        If (Me.InvokeRequired) Then
            Dim d As New AtribuiMeText(AddressOf DefinirTextoForm)
            Me.Invoke(d, New Object() {texto})
        Else
            Me.Text = texto
        End If
    End Sub

    Public Sub DefinirTextoCmd(ByVal texto As String)
        ' The check uses the form while the call goes through cmdPesquisar; both belong to the
        ' same UI thread.
        If (Me.InvokeRequired) Then
            Dim d As New AtribuiCmdPesquisarText(AddressOf DefinirTextoCmd)
            Me.cmdPesquisar.Invoke(d, New Object() {texto})
        Else
            cmdPesquisar.Text = texto
        End If
    End Sub

    ''' <summary>
    ''' Fills a new DataSet synchronously on the UI thread from the sql parameter, which shadows the
    ''' form's sql field. contador and the progress bar Maximum take the row count, and the grid is
    ''' bound straight to the table rather than through bindSource.
    ''' </summary>
    Private Function FillDataSet(ByVal sql As String) As DataTable
        Me.Text = "Pesquisa por ligações, Aguarde..."

        Try
            ProgressBar1.Visible = True
            Application.DoEvents()
            ProgressBar1.Minimum = 0

            ds = New DataSet
            Application.DoEvents()
            da = New OleDbDataAdapter(sql, conexao)
            Application.DoEvents()
            ' Fill opens a closed connection and closes it again; the explicit Close below also
            ' covers a connection that was already open.
            da.Fill(ds, nomeTabelaPrincipal)
            contador = ds.Tables(0).Rows.Count

            ProgressBar1.Maximum = contador

            DataGridView1.DataSource = ds.Tables(nomeTabelaPrincipal)
            Me.Text = contador & " ligações encontradas pelos dados informados na pesquisa."
            conexao.Close()
            ProgressBar1.Visible = False
            ProgressBar1.Value = 0
            lblIntervalo.Text = "INICIO 00:00:00 FIM 00:00:00 (00:00:00)"
        Catch

            ' A collection is forced before the process's memory use is read for the message.
            System.GC.Collect()
            Dim currentprocess As Process = Process.GetCurrentProcess()

            If MsgBox("A pesquisa atual não é valida ou é muito extensa e excedeu a quantidade de memoria disponível, se for o caso utilize mais critérios ou um intervalo menor entre datas. O uso de memoria pelo aplicativo é de: " & (currentprocess.PrivateMemorySize / 1024) & "kb, Deseja reiniciar o aplicativo para liberar memoria? Caso não ele poderá fechar sozinho no decorrer do uso.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                conexao.Close()
                Application.Restart()
                End
            Else
                conexao.Close()
                ProgressBar1.Visible = False
                ProgressBar1.Value = 0
            End If
        End Try

    End Function

End Class
