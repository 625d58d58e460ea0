' Runs the call-record search for the ligacoes form against either an Access or a SQL Server
' database and shows the result in one of two grids. cmdPesquisar_Click checks the date text, then
' picks a path from Preferencias.TipoDatabase; the Access path splits further into a per-day
' summary (chkMedia) and a plain listing. Each path builds its SQL by joining strings from the
' form's filter controls, with fnTextoSql doubling apostrophes in the typed text. The button
' caption also holds state: "Pesquisar" starts a search and switches the caption to "Cancelar",
' and a click that arrives through Application.DoEvents during a search takes the Else branch that
' sets the shared cancelar flag. Listing searches leave their query in the shared sql field before
' calling fnFillDataSet, while the summary builds its own table and keeps it in dsMediaPdf.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmLigacoes
    Inherits System.Windows.Forms.Form

#Region "Declarações"

#End Region

#Region "Eventos do Form"

    'utilizar apenas para fill tables simples, as querys mais complexas, manter o dataadapter e o dataset no componente
    Private Function Fill() 'As DataTable
        ' Runs the text in the shared sql field against conexao and fills dt, a new table named
        ' after nomeTabelaPrincipal that replaces whatever dt held before. The function returns no
        ' value, so callers read dt. On failure it resets the progress bar and shows the exception
        ' message instead of rethrowing it.
        Try
            ProgressBar1.Visible = True
            Application.DoEvents()
            'isso evita do progressbar começar no meio da fila
            ProgressBar1.Minimum = 0
            ds = New DataSet
            Application.DoEvents()
            da = New OleDbDataAdapter(sql, conexao)
            dt = New DataTable(nomeTabelaPrincipal)
            da.Fill(dt)
            ' OleDbDataAdapter.Fill leaves a connection open if it was already open, which is why
            ' the connection is closed explicitly here.
            conexao.Close()
            ProgressBar1.Visible = False
            ProgressBar1.Value = 0

        Catch ex As Exception
            If conexao IsNot Nothing Then conexao.Close()
            ProgressBar1.Visible = False
            ProgressBar1.Value = 0
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function


    Private Sub cmdPesquisar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPesquisar.Click

        'http://support.microsoft.com/kb/306022

        If dtInicio.Text.Contains("-") Or dtInicio.Text.Contains(".") Then
            ' A '-' or '.' in the start date means Windows shows dates in a pattern other than
            ' dd/MM/yyyy, and the parsing below depends on that pattern. The user is warned,
            ' regional settings are opened with control.exe INTL.CPL, and the form closes. Only
            ' the start date is checked here.
            MsgBox("Atenção o formato de datas do computador ou o idioma do teclado está sendo exibido de forma incompatível com este software, " &
                    "por favor ajuste o formato no padrão brasileiro com 10 dígitos. Ex. 'dd/MM/aaaa'.", MsgBoxStyle.Exclamation)
            Try
                ' If Shell throws, the empty Catch also skips Me.Close and the form stays open;
                ' Exit Sub stops the search either way.
                Shell(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\control.exe INTL.CPL", AppWinStyle.NormalFocus)
                Me.Close()
            Catch
            End Try
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' A value of 0 selects the Access path and 1 selects the SQL Server path. Any other value
        ' runs no search and only resets the button below.
        If Preferencias.TipoDatabase = 0 Then
            fnPesquisaAccess()

        ElseIf Preferencias.TipoDatabase = 1 Then
            fnPesquisaSqlServer()

        End If

        ' Runs after the chosen search method returns, including after a cancel, so the caption is
        ' back to "Pesquisar" for the next search.
        cmdPesquisar.Text = "Pesquisar"
        cmdPesquisar.Enabled = True
        Me.Cursor = Cursors.Default
        GC.Collect()

    End Sub


    Public Function fnPesquisaAccess() As Boolean
        ' Shows the grid that matches the mode: DataGridView2 for the per-day summary and
        ' DataGridView1 for the call listing. The Boolean result is never assigned, so it is
        ' always False.
        If chkMedia.Checked Then
            DataGridView1.Visible = False
            DataGridView2.Visible = True
            fnPesquisaMediaAccess()

        ElseIf Not chkMedia.Checked Then
            DataGridView1.Visible = True
            DataGridView2.Visible = False

            fnPesquisaLigacoesAccess()
        End If

    End Function


    ''' <summary>
    ''' Builds a per-day table of call count, total duration and average duration for each day from
    ''' the start date to the final date, both included, using one query per day. It then appends a
    ''' blank row and a Total row and binds the table to DataGridView2.
    ''' </summary>
    Private Function fnPesquisaMediaAccess() As Boolean

        Dim dsMedia As New DataSet
        Dim strSql As String = ""

        ' Each search adds the typed text to the search box's autocomplete suggestions.
        txtPesquisa.AutoCompleteCustomSource.Add(txtPesquisa.Text)

        contador = 0
        linhasProcessadas = 0
        Dim inicio As Date
        Dim dia, diaFinal As String
        Dim mes, mesFinal As String
        Dim ano, anoFinal As String

        Dim duracao, Media As String
        Dim totalDuracao, totalMedia As Integer
        Dim totalLigacoes, somaLigacoes As Long
        Dim data, menores, maiores As Date
        Dim dtLigacoes As DataTable
        Dim vetorData(), strTempoIni As String
        Dim dsDia As DataSet
        Dim anoAtual As Date
        ' podeRodar is True when the final date is earlier than the start date, so True blocks the
        ' search. For example, start day 10 and final day 5 of the same month give DateDiff = -5.
        ' CDate reads the text with the current culture.
        Dim podeRodar As Boolean = DateDiff(DateInterval.Day, CDate(dtInicio.Text), CDate(dtFinal.Text)) < 0

        If podeRodar Then
            MsgBox("A data inicial tem que ser anterior ou igual a data final.", MsgBoxStyle.Information)

        ElseIf cmdPesquisar.Text = "Pesquisar" Then
            ' A caption of "Pesquisar" means no search is running. Switching it to "Cancelar"
            ' makes any click that arrives through DoEvents during the loop take the Else branch
            ' and set cancelar.
            cmdPesquisar.Text = "Cancelar"
            cancelar = False
            lblIntervalo.Text = "INICIO 00:00:00 FIM 00:00:00 (00:00:00)"
            Application.DoEvents()

            'obtenho o intervalo de data
            strTempoIni = ""
            vetorData = Split(dtInicio.Text, "/")
            dia = vetorData(0)
            mes = vetorData(1)
            ano = vetorData(2)
            If dia.Length = 1 Then dia = "0" & dia
            If mes.Length = 1 Then mes = "0" & mes
            ' A two-digit year gets the first two digits of the current year put in front of it.
            If ano.Length = 2 Then
                anoAtual = Now
                ano = anoAtual.Year.ToString.Substring(0, 2) & ano
            End If

            vetorData = Split(dtFinal.Text, "/")
            diaFinal = vetorData(0)
            mesFinal = vetorData(1)
            anoFinal = vetorData(2)
            If diaFinal.Length = 1 Then diaFinal = "0" & diaFinal
            If mesFinal.Length = 1 Then mesFinal = "0" & mesFinal
            If anoFinal.Length = 2 Then
                anoAtual = Now
                anoFinal = anoAtual.Year.ToString.Substring(0, 2) & anoFinal
            End If

            ' The text converts to Date implicitly through the current culture. data then walks
            ' from menores to maiores one day at a time, with both ends included.
            menores = dtInicio.Text
            maiores = dtFinal.Text
            data = menores
            DataGridView2.DataSource = Nothing

            Dim linha As Integer = 0

            'Monta a tabela temporária com os campos desejados para o relatório
            'e realiza as consultas
            dtLigacoes = New DataTable("datas")
            dtLigacoes.Columns.Add("Data")
            dtLigacoes.Columns.Add("Ligações")
            dtLigacoes.Columns.Add("Tempo")
            dtLigacoes.Columns.Add("Média")
            totalLigacoes = 0
            duracao = "00:00:00"
            Media = "00:00:00"
            ProgressBar1.Maximum = 30
            ' cancelar is checked before each day's query, so a cancel stops at a day boundary.
            ' The days already done still get the blank and Total rows and are shown.
            Do While data <= maiores
                Application.DoEvents()
                If cancelar Then Exit Do

                Try


                    ' Selects the count, sum and sum/count of duracao for a single day. On a day
                    ' with no matching calls the count is 0 and the sum and average come back
                    ' Null, which read as empty text below.
                    strSql = "SELECT count(duracao) as Ligações,"
                    strSql += "sum(duracao) as Duração,"
                    strSql += "sum(duracao)/count(duracao) as Média"
                    strSql += " from ligacoes where "
                    ' data is a Date turned into text in the current short date format, expected
                    ' as dd/MM/yyyy, so the pieces are day, month and year. DateSerial takes them
                    ' in the order year, month, day.
                    vetorData = Split(data, "/")
                    diaFinal = vetorData(0)
                    mesFinal = vetorData(1)
                    anoFinal = vetorData(2)
                    ' The trailing 'and (' is left open for fnMontaSql. Each of its filters closes
                    ' the previous group and opens the next, and its final ')' closes the last
                    ' one.
                    strSql += " (data_lig=dateserial(" & anoFinal & "," & mesFinal & "," & diaFinal & ")) and ("
                    'insere o resto da String (sql montado de acordo com a escolha do usuário)
                    strSql += fnMontaSql()

                    dsDia = Nothing
                    dsDia = fnFillDataSetMedia(strSql, "ligacoes")
                    ' The count always yields one row. Its text is converted to Long and added to
                    ' somaLigacoes for the Total row.
                    totalLigacoes = CType(dsDia.Tables(0).Rows(0)(0).ToString, Long)
                    somaLigacoes += totalLigacoes

                    duracao = dsDia.Tables(0).Rows(0)(1).ToString
                    If Not String.IsNullOrEmpty(duracao) Then
                        ' totalDuracao is an Integer, so the Double from CDbl is converted back on
                        ' assignment. The day's sum is then displayed through
                        ' modArquivo.fnFormataDuração.
                        totalDuracao += CDbl(duracao)
                        duracao = modArquivo.fnFormataDuração(CInt(duracao))
                    Else
                        duracao = "00:00:00"
                    End If

                    Media = dsDia.Tables(0).Rows(0)(2).ToString
                    If Not String.IsNullOrEmpty(Media) Then
                        ' totalMedia keeps the sum of the daily averages; the Total row averages the
                        ' whole period from totalDuracao and somaLigacoes instead.
                        totalMedia += CDbl(Media)

                        Media = modArquivo.fnFormataDuração(CInt(Media))
                    Else
                        Media = "00:00:00"
                    End If

                    ' data.ToString gives the date followed by the time, and its first 10
                    ' characters are the date. For example, "dd/MM/yyyy HH:mm:ss" is cut to
                    ' "dd/MM/yyyy".
                    dtLigacoes.Rows.Add(data.ToString.Substring(0, 10), totalLigacoes, duracao, Media)
                    linha += 1

                    data = data.AddDays(1)

                Catch
                    ' Any failure for a day, whether in the query or in converting its values,
                    ' yields an "Erro" row. The date still advances here; otherwise the loop would
                    ' retry the same day forever.
                    dtLigacoes.Rows.Add(data.ToString.Substring(0, 10), "Erro", "00:00:00", "00:00:00")
                    data = data.AddDays(1)
                End Try

            Loop


            dtLigacoes.Rows.Add("", "", "", "")

            ' The period average is total duration divided by total calls, rounded by CInt: 900
            ' over 15 calls gives 60. With no calls the guard yields 0, because dividing by zero
            ' with / gives Infinity and CInt would overflow.
            dtLigacoes.Rows.Add("Total", somaLigacoes, modArquivo.fnFormataDuração(totalDuracao), modArquivo.fnFormataDuração(If(somaLigacoes > 0, CInt(totalDuracao / somaLigacoes), 0)))

            dsMediaPdf = New DataSet("dtmedia") 'monta um dataset diferente do selecionado para importar as tabelas de uma query
            dsMediaPdf.Tables.Add(dtLigacoes)
            dsMediaPdf.Namespace = "y" 'nome genérico para name space no arquivo XML
            dsMediaPdf.Prefix = "x"

            ' The caption stays "Cancelar" here; cmdPesquisar_Click resets it to "Pesquisar" after
            ' this method returns.
            cmdPesquisar.Text = "Cancelar"
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' The grid was cleared before the loop and is bound only here, so it stays empty until
            ' all days are done or the search is cancelled.
            DataGridView2.DataSource = dsMediaPdf.Tables("datas")
        Else
            ' Reached only when the caption is not "Pesquisar", that is, when a click re-enters
            ' through DoEvents while a search runs. The flag stops the running loop, and the
            ' button stays disabled until the caller resets it.
            Me.Cursor = Cursors.WaitCursor
            cmdPesquisar.Text = "Cancelando..."
            Me.Cursor = Cursors.WaitCursor
            cancelar = True
            cmdPesquisar.Enabled = False
        End If
    End Function

    ''' <summary>
    ''' Returns the filter part of the per-day query. strSql starts as Nothing, and joining text to
    ''' Nothing gives just the appended text. With rdOriginadas checked and text x, the tail reads
    ''' "... and ( (tipo='originada')) and ((arquivo like '%x%') or ... )", which keeps every group
    ''' balanced.
    ''' </summary>
    Private Function fnMontaSql() As String
        Dim strSql As String
        If rdRamal.Checked Then
            strSql += " (ramal like '%" & fnTextoSql(txtPesquisa.Text) & "%')) and ("
        End If
        If rdTelefone.Checked Then
            strSql += "(telefone like '%" & fnTextoSql(txtPesquisa.Text) & "%')) and ("
        End If

        If rdOriginadas.Checked Then
            strSql += " (tipo='originada')) and ("
        End If
        If rdRecebidas.Checked Then
            strSql += " (tipo='recebida')) and ("
        End If
        If rdNaoAtendidas.Checked Then
            strSql += " (tipo='nao_atendida')) and ("
        End If


        If ddlCanais.Text <> "Todos" Then
            ' Val keeps only the leading number of the channel text, so "3" gives 3 and text with
            ' no leading digits gives 0.
            strSql += " (pa_atendimento=" & Val(ddlCanais.Text) & ")) and ("
        End If

        If chkApenasImportantes.Checked Then
            strSql += " (importante=True)) and ("
        End If

        If chkNaoOuvidas.Checked Then
            strSql += " (ouvida=False)) and ("
        End If

        ' The search text is ORed across the columns below. Unlike the Access listing query, this
        ' group also matches data_lig and duracao.
        If rdRamal.Checked Then
            strSql += "(ramal like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
        End If
        If rdTelefone.Checked Then
            strSql += "(telefone like '%" & fnTextoSql(txtPesquisa.Text) & "%') or"
        End If

        strSql += "(arquivo like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
        strSql += "(contato like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
        strSql += "(data_lig like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
        strSql += "(duracao like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
        strSql += "(hora like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
        strSql += "(observacao like '%" & fnTextoSql(txtPesquisa.Text) & "%')"
        strSql += ")"
        Return strSql
    End Function

    'duplica os apóstrofos para que o texto digitado não altere o comando sql
    Private Function fnTextoSql(ByVal texto As String) As String
        ' Nothing or empty text is returned unchanged. Otherwise "it's" becomes "it''s", which the
        ' database reads as a single apostrophe inside a quoted literal.
        If String.IsNullOrEmpty(texto) Then Return texto
        Return texto.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds the Access listing query in the shared sql field, newest calls first, and hands it to
    ''' fnFillDataSet.
    ''' </summary>
    Private Function fnPesquisaLigacoesAccess() As Boolean
        txtPesquisa.AutoCompleteCustomSource.Add(txtPesquisa.Text)

        contador = 0
        linhasProcessadas = 0
        Dim inicio As Date
        Dim diaInicio, diaFinal As String

        Dim mesInicio, mesFinal As String
        Dim anoInicio, anoFinal As String
        Dim sDataInicio, sDataFinal As String
        Dim vetorData() As String
        Dim anoAtual As Date

        Dim podeRodar As Boolean = DateDiff(DateInterval.Day, CDate(dtInicio.Text), CDate(dtFinal.Text)) < 0
        If podeRodar Then
            MsgBox("A data inicial tem que ser anterior ou igual a data final.", MsgBoxStyle.Information)

        ElseIf cmdPesquisar.Text = "Pesquisar" Then
            cmdPesquisar.Text = "Cancelar"
            cancelar = False
            lblIntervalo.Text = "INICIO 00:00:00 FIM 00:00:00 (00:00:00)"
            Application.DoEvents()

            'obtenho o intervalo de data
            sDataInicio = ""
            sDataFinal = ""
            Try
                ' Builds yyyyMMdd from fixed positions of dd/MM/yyyy text. Text shorter than 10
                ' characters makes Substring throw; the warning is then shown and regional
                ' settings are opened, but the search still goes on.
                sDataInicio = dtInicio.Text.Substring(6, 4) & dtInicio.Text.Substring(3, 2) & dtInicio.Text.Substring(0, 2)
                sDataFinal = dtFinal.Text.Substring(6, 4) & dtFinal.Text.Substring(3, 2) & dtFinal.Text.Substring(0, 2)
            Catch
                MsgBox("Atenção o formato de datas do computador está sendo exibido de forma incompatível com este software, " &
                        "por favor ajuste o formato no padrão brasileiro com 10 dígitos. Ex. 'dd/MM/aaaa'.", MsgBoxStyle.Exclamation)
                Shell(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\control.exe INTL.CPL", AppWinStyle.NormalFocus)
            End Try

            Try

                If dtInicio.ToString.Length < 10 Or dtFinal.ToString.Length < 10 Then
                    MsgBox("Atenção o formato de datas do computador ou o idioma do teclado está sendo exibido de forma incompatível com este software, " &
                        "por favor ajuste o formato no padrão brasileiro com 10 dígitos. Ex. 'dd/MM/aaaa'.", MsgBoxStyle.Exclamation)
                    Try
                        Shell(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\control.exe INTL.CPL", AppWinStyle.NormalFocus)
                    Catch
                    End Try
                End If
            Catch
            End Try


            ' The bracketed aliases become the column names of the result.
            sql = "Select  "
            sql += "id as [Código],"
            sql += "importante as [Importante],"
            sql += "ouvida as [Ouvida],"
            sql += "pa_atendimento as [Canal],"
            sql += "arquivo as [Arquivo] ,"
            sql += "tipo as [Tipo], "
            sql += "data_lig as [Data],"
            sql += "hora as [Hora],"
            sql += "duracao as [Duração],"
            sql += "ramal as [Ramal],"
            sql += "telefone as [Telefone],"
            sql += "contato as [Contato],"
            sql += "observacao as [Observação] "
            sql += "from ligacoes where "


            Dim strTempoIni As String = ""
            ' The date text is split on '/', and a one-digit day or month gets a leading zero. For
            ' example, '5/3/24' yields day 05, month 03 and, while the current year begins with
            ' 20, year 2024.
            vetorData = Split(dtInicio.Text, "/")
            diaInicio = vetorData(0)
            mesInicio = vetorData(1)
            anoInicio = vetorData(2)
            If diaInicio.Length = 1 Then diaInicio = "0" & diaInicio
            If mesInicio.Length = 1 Then mesInicio = "0" & mesInicio
            If anoInicio.Length = 2 Then
                anoAtual = Now
                anoInicio = anoAtual.Year.ToString.Substring(0, 2) & anoInicio
            End If

            vetorData = Split(dtFinal.Text, "/")
            diaFinal = vetorData(0)
            mesFinal = vetorData(1)
            anoFinal = vetorData(2)
            If diaFinal.Length = 1 Then diaFinal = "0" & diaFinal
            If mesFinal.Length = 1 Then mesFinal = "0" & mesFinal
            If anoFinal.Length = 2 Then
                anoAtual = Now
                anoFinal = anoAtual.Year.ToString.Substring(0, 2) & anoFinal
            End If

            ' Optional phone filters, each ANDed ahead of the date range. They require, in turn,
            ' 11 or more characters starting with 0, exactly 8 or 9 characters, or fewer than 5
            ' characters.
            If chkFiltrarDDD.Checked Then sql += "((len(Telefone)>=11) and (MID(Telefone,1,1)= 0 )) and "
            If chkFiltraLocal.Checked Then sql += "((len(Telefone)=9) or (len(Telefone)=8)) and "
            If chkFiltrarInternoCaptura.Checked Then sql += "(len(Telefone)<5) and "

            ' Both ends of the range are inclusive, and DateSerial receives the parts as year,
            ' month, day.
            sql += "((data_lig>=dateserial(" & anoInicio & "," & mesInicio & "," & diaInicio & ")) and "
            sql += "(data_lig<=dateserial(" & anoFinal & "," & mesFinal & "," & diaFinal & "))) and ("

            ' In Ramal or Telefone mode the text must appear in that column, and it is also listed
            ' again in the OR group below. Each segment closes the open group and opens the next,
            ' as in fnMontaSql.
            If rdRamal.Checked Then
                sql += "(ramal like '%" & fnTextoSql(txtPesquisa.Text) & "%')) and ("
            End If
            If rdTelefone.Checked Then
                sql += "(telefone like '%" & fnTextoSql(txtPesquisa.Text) & "%')) and ("
            End If

            If rdOriginadas.Checked Then
                sql += " (tipo='originada')) and ("
            End If
            If rdRecebidas.Checked Then
                sql += " (tipo='recebida')) and ("
            End If
            If rdNaoAtendidas.Checked Then
                sql += " (tipo='nao_atendida')) and ("
            End If


            If ddlCanais.Text <> "Todos" Then
                sql += " (pa_atendimento=" & Val(ddlCanais.Text) & ")) and ("
            End If

            If chkApenasImportantes.Checked Then
                sql += " (importante=True)) and ("
            End If

            If chkNaoOuvidas.Checked Then
                sql += " (ouvida=False)) and ("
            End If

            If rdRamal.Checked Then
                sql += "(ramal like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            End If
            If rdTelefone.Checked Then
                sql += "(telefone like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            End If

            ' Unlike the summary and SQL Server queries, this OR group does not match data_lig or
            ' duracao.
            sql += "(arquivo like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            sql += "(contato like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            sql += "(hora like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            sql += "(observacao like '%" & fnTextoSql(txtPesquisa.Text) & "%')"
            sql += ")"
            ' The logged-in user's blocked numbers, extensions and channels drop out of the list.
            sql += New clsBloqueio().compoeBloqueio() & " "
            ' Within a day, hora is ordered by its characters 1-2, 4-5 and 7-8, which are the hh,
            ' mm and ss of an hh:mm:ss text.
            sql += "ORDER BY data_lig DESC, mid(hora,1,2) DESC,mid(hora,4,2) DESC,mid(hora,7,2) DESC;"


            ' Debug.Print writes the query to the debugger output in Debug builds only.
            Debug.Print(sql)
            DataGridView1.DataSource = Nothing
            cmdPesquisar.Text = "Cancelar"
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' The query reaches fnFillDataSet through the sql field, so sql must be fully built
            ' before this call.
            fnFillDataSet()

        Else
            Me.Cursor = Cursors.WaitCursor
            cmdPesquisar.Text = "Cancelando..."
            Me.Cursor = Cursors.WaitCursor
            cancelar = True
            cmdPesquisar.Enabled = False
        End If

    End Function

    ''' <summary>
    ''' Builds the SQL Server listing query in the shared sql field. It differs from the Access
    ''' listing in its date filter, its leading-zero test, its parentheses and its ordering
    ''' functions.
    ''' </summary>
    Public Function fnPesquisaSqlServer() As Boolean

        txtPesquisa.AutoCompleteCustomSource.Add(txtPesquisa.Text)

        contador = 0
        linhasProcessadas = 0
        Dim inicio As Date

        Dim sDataInicio, sDataFinal, strTempoIni As String
        Dim vetorData() As String


        Dim podeRodar As Boolean = DateDiff(DateInterval.Day, CDate(dtInicio.Text), CDate(dtFinal.Text)) < 0
        If podeRodar Then
            MsgBox("A data inicial tem que ser anterior ou igual a data final.", MsgBoxStyle.Information)

        ElseIf cmdPesquisar.Text = "Pesquisar" Then
            cmdPesquisar.Text = "Cancelar"
            cancelar = False
            lblIntervalo.Text = "INICIO 00:00:00 FIM 00:00:00 (00:00:00)"
            Application.DoEvents()

            'obtenho o intervalo de data
            strTempoIni = ""
            sDataInicio = ""
            sDataFinal = ""
            Try
                ' The yyyyMMdd strings go unquoted into the BETWEEN below, so the dataserial
                ' column is compared with them as numbers, with both ends included.
                sDataInicio = dtInicio.Text.Substring(6, 4) & dtInicio.Text.Substring(3, 2) & dtInicio.Text.Substring(0, 2)
                sDataFinal = dtFinal.Text.Substring(6, 4) & dtFinal.Text.Substring(3, 2) & dtFinal.Text.Substring(0, 2)
            Catch
                MsgBox("Atenção o formato de datas do computador está sendo exibido de forma incompatível com este software, " &
                        "por favor ajuste o formato no padrão brasileiro com 10 dígitos. Ex. 'dd/MM/aaaa'.", MsgBoxStyle.Exclamation)
                Shell(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\control.exe INTL.CPL", AppWinStyle.NormalFocus)
                ' On failure this also runs the main form's close menu handler, and execution then
                ' continues to build the query.
                frmPrincipal.FecharToolStripMenuItem_Click(Nothing, Nothing)
            End Try

            Try
                If dtInicio.ToString.Length < 10 Or dtFinal.ToString.Length < 10 Then
                    MsgBox("Atenção o formato de datas do computador está sendo exibido de forma incompatível com este software, " &
                        "por favor ajuste o formato no padrão brasileiro com 10 dígitos. Ex. 'dd/MM/aaaa'.", MsgBoxStyle.Exclamation)
                    Shell(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\control.exe INTL.CPL", AppWinStyle.NormalFocus)
                End If
            Catch
            End Try




            sql = "Select  "
            sql += "id as [Código],"
            sql += "importante as [Importante],"
            sql += "ouvida as [Ouvida],"
            sql += "pa_atendimento as [Canal],"
            sql += "arquivo as [Arquivo] ,"
            sql += "tipo as [Tipo], "
            sql += "data_lig as [Data],"
            sql += "hora as [Hora],"
            sql += "duracao as [Duração],"
            sql += "ramal as [Ramal],"
            sql += "telefone as [Telefone],"
            sql += "contato as [Contato],"
            sql += "observacao as [Observação] "
            sql += "from ligacoes where "
            ' The leading-0 test uses LIKE '0%' here instead of Access's MID.
            If chkFiltrarDDD.Checked Then sql += "((len(Telefone)>=11) and (telefone like '0%')) and "
            If chkFiltraLocal.Checked Then sql += "((len(Telefone)=9) or (len(Telefone)=8)) and "
            If chkFiltrarInternoCaptura.Checked Then sql += "(len(Telefone)<5) and "
            sql += " (dataserial between " & sDataInicio & " and  " & sDataFinal & ") and ("


            ' Here the Ramal and Telefone segments open a group without closing one, and the '))'
            ' after the OR group closes two groups.
            If rdRamal.Checked Then
                sql += "(ramal like '%" & fnTextoSql(txtPesquisa.Text) & "%') and ("
            End If
            If rdTelefone.Checked Then
                sql += "(telefone like '%" & fnTextoSql(txtPesquisa.Text) & "%') and ("
            End If

            If rdOriginadas.Checked Then
                sql += " (tipo='originada')) and ("
            End If
            If rdRecebidas.Checked Then
                sql += " (tipo='recebida')) and ("
            End If
            If rdNaoAtendidas.Checked Then
                sql += " (tipo='nao_atendida')) and ("
            End If


            If ddlCanais.Text <> "Todos" Then
                sql += " (pa_atendimento=" & Val(ddlCanais.Text) & ")) and ("
            End If

            If chkApenasImportantes.Checked Then
                sql += " (importante=True)) and ("
            End If

            If chkNaoOuvidas.Checked Then
                sql += " (ouvida=False)) and ("
            End If

            If rdRamal.Checked Then
                sql += "(ramal like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            End If
            If rdTelefone.Checked Then
                sql += "(telefone like '%" & fnTextoSql(txtPesquisa.Text) & "%') or"
            End If
            sql += "(arquivo like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            sql += "(contato like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            sql += "(data_lig like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            sql += "(duracao like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            sql += "(hora like '%" & fnTextoSql(txtPesquisa.Text) & "%') or "
            sql += "(observacao like '%" & fnTextoSql(txtPesquisa.Text) & "%') "
            sql += ")) "
            sql += New clsBloqueio().compoeBloqueio()
            ' SUBSTRING takes the place of Access's MID for the same hh, mm, ss ordering within a
            ' day.
            sql += " ORDER BY data_lig DESC, SUBSTRING(hora,1,2) DESC,SUBSTRING(hora,4,2) DESC,SUBSTRING(hora,7,2) DESC;"

            Debug.Print(sql)
            DataGridView1.DataSource = Nothing
            cmdPesquisar.Text = "Cancelar"
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            fnFillDataSet()

        Else
            Me.Cursor = Cursors.WaitCursor
            cmdPesquisar.Text = "Cancelando..."
            Me.Cursor = Cursors.WaitCursor
            cancelar = True
            cmdPesquisar.Enabled = False
        End If

    End Function


#End Region

End Class
