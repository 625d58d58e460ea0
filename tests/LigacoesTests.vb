Imports Xunit
Imports ModuloSupervisor85

''' <summary>
''' The calls list (frmLigacoes) through its own handlers, on a data file made from the schema and
''' recordings in its folder, as the recorder keeps them (yyyy_MM_dd day folders).
''' </summary>
Public Class LigacoesTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own data file, and the recordings go into its folder.
    ''' </summary>
    Private ReadOnly banco As New BancoDeTeste()
    ''' <summary>
    ''' dia names the day folder the recordings are written to; hoje is the date part inside their
    ''' file names.
    ''' </summary>
    Private ReadOnly dia As String = Now.ToString("yyyy_MM_dd")
    Private ReadOnly hoje As String = Now.ToString("yyyyMMdd")
    Private ReadOnly lista As frmLigacoes

    Public Sub New()
        ' One user has both permissions and the other has neither. The tests log in as the first.
        banco.Executa("insert into usuarios (usuario, excluir_ligacoes, baixar_ligacoes) values ('admin', True, True), ('ana', False, False)")
        modDefinicoes.usuarioLogado = "admin"
        ' A fresh xconfig, so preferences turned on by another test (continuous play, the Windows
        ' player, copy before playing) do not carry over.
        Preferencias = New xconfig()
        totalCanais = 4
        lista = Global.ModuloSupervisor85.My.MyProject.Forms.frmLigacoes
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        banco.Dispose()
    End Sub

    ''' <summary>
    ''' Writes a WAV of the given length into today's day folder and returns its full path.
    ''' </summary>
    Private Function Gravacao(ByVal nome As String, Optional ByVal segundos As Double = 1) As String
        Dim caminho As String = IO.Path.Combine(banco.Pasta, dia, nome)
        CriaWav(caminho, segundos)
        Return caminho
    End Function

    ''' <summary>Runs the list's search and returns the calls it shows.</summary>
    Private Function Pesquisa() As List(Of DataGridViewRow)
        Chama(lista, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        Return lista.DataGridView1.Rows.Cast(Of DataGridViewRow).ToList()
    End Function

    ''' <summary>
    ''' The insert is built with String.Format. importante and ouvida become 1 or 0, data_lig is
    ''' midnight of the day diasAtras before today, and every row gets hour 10:00:00 and duration 5.
    ''' </summary>
    Private Sub Insere(ByVal canal As Integer, ByVal tipo As String, ByVal telefone As String, ByVal ramal As String, Optional ByVal importante As Boolean = False, Optional ByVal ouvida As Boolean = False, Optional ByVal arquivo As String = "x.wav", Optional ByVal diasAtras As Integer = 0)
        banco.Executa(String.Format("insert into ligacoes (pa_atendimento, tipo, telefone, ramal, importante, ouvida, arquivo, data_lig, hora, duracao) values ({0}, '{1}', '{2}', '{3}', {4}, {5}, '{6}', '{7:yyyy-MM-dd} 00:00:00', '10:00:00', 5)",
            canal, tipo, telefone, ramal, If(importante, 1, 0), If(ouvida, 1, 0), arquivo, Now.AddDays(-diasAtras)))
    End Sub

    <Fact>
    Public Sub Importar_GravacoesDaPastaViramLigacoesDaLista()
        ' One name in each of the three layouts, all dated today, plus a text file that must not
        ' be imported.
        Gravacao("0001" & hoje & "093000TXE201B1133224455.wav", 2)
        Gravacao("0002" & hoje & "101500RXEN2NB1144556677D61.wav")
        Gravacao("003_" & hoje & "_113000_RO_B11987654321_D3725_S.wav")
        IO.File.WriteAllText(IO.Path.Combine(banco.Pasta, dia, "leia-me.txt"), "")
        lista.Show()
        ' Recordings on disk do not show in the list until they are imported.
        Assert.Empty(Pesquisa())

        ' The first import adds three calls and the second adds none, so files already imported
        ' are not inserted again.
        Assert.Equal(3, lista.fnImportaDiretorio(banco.Pasta))
        Assert.Equal(0, lista.fnImportaDiretorio(banco.Pasta))
        Assert.Equal(3, Pesquisa().Count)
        ' arquivo is stored relative to the data folder, as day folder, backslash, name. This name
        ' has no D part, so the stored 2 comes from the recording itself.
        Assert.Equal({dia & "\0001" & hoje & "093000TXE201B1133224455.wav", "originada", "1133224455", "201", "2"},
                     banco.Consulta("select arquivo || '|' || tipo || '|' || telefone || '|' || ramal || '|' || duracao from ligacoes where pa_atendimento = 1").Single().ToString().Split("|"c))
        ' The v3 name's D61 is stored as 61 seconds, and the type as nao_atendida.
        Assert.Equal("nao_atendida|1144556677|020|61", banco.Consulta("select tipo || '|' || telefone || '|' || ramal || '|' || duracao from ligacoes where pa_atendimento = 2").Single())
        ' The v4 name's D3725 becomes the duration, and the date part of data_lig is today.
        Assert.Equal("recebida|11987654321|3725|" & Now.ToString("yyyy-MM-dd"), banco.Consulta("select tipo || '|' || telefone || '|' || duracao || '|' || substr(data_lig, 1, 10) from ligacoes where pa_atendimento = 3").Single())
    End Sub

    <Fact>
    Public Sub Pesquisa_CadaFiltroRestringeALista()
        ' Three calls are from today and one is from 40 days ago, outside the default date range.
        ' That is why the first search lists three.
        Insere(1, "originada", "01133224455", "201", importante:=True)
        Insere(2, "recebida", "33224455", "202", ouvida:=True)
        Insere(2, "nao_atendida", "205", "203")
        Insere(3, "recebida", "987654321", "204", diasAtras:=40)
        lista.Show()
        Assert.Equal(3, Pesquisa().Count)

        lista.rdOriginadas.Checked = True
        Assert.Equal({"01133224455"}, Pesquisa().Select(Function(r) r.Cells("Telefone").Value.ToString()))
        lista.rdTodas.Checked = True

        ' Channel 2 holds two of the three calls in range.
        lista.ddlCanais.Text = "2"
        Assert.Equal(2, Pesquisa().Count)
        lista.ddlCanais.Text = "Todos"

        ' One call is marked important. Two of the three are not yet heard.
        lista.chkApenasImportantes.Checked = True
        Assert.Single(Pesquisa())
        lista.chkApenasImportantes.Checked = False
        lista.chkNaoOuvidas.Checked = True
        Assert.Equal(2, Pesquisa().Count)
        lista.chkNaoOuvidas.Checked = False

        ' The digits 3322 appear in two numbers, one with a leading 0 and area code and one
        ' without. The extension search for 203 finds one call.
        lista.rdTelefone.Checked = True
        lista.txtPesquisa.Text = "3322"
        Assert.Equal(2, Pesquisa().Count)
        lista.rdRamal.Checked = True
        lista.txtPesquisa.Text = "203"
        Assert.Single(Pesquisa())
        lista.txtPesquisa.Text = ""

        ' Among the numbers present, the area-code filter keeps only the one with a leading 0, the
        ' local filter only the 8-digit one, and the internal filter only the 3-digit one.
        lista.chkFiltrarDDD.Checked = True
        Assert.Equal({"01133224455"}, Pesquisa().Select(Function(r) r.Cells("Telefone").Value.ToString()))
        lista.chkFiltrarDDD.Checked = False
        lista.chkFiltraLocal.Checked = True
        Assert.Equal({"33224455"}, Pesquisa().Select(Function(r) r.Cells("Telefone").Value.ToString()))
        lista.chkFiltraLocal.Checked = False
        lista.chkFiltrarInternoCaptura.Checked = True
        Assert.Equal({"205"}, Pesquisa().Select(Function(r) r.Cells("Telefone").Value.ToString()))
        lista.chkFiltrarInternoCaptura.Checked = False

        ' Checking the current-month box moves both pickers to the month's first and last day and
        ' runs the search by itself. The grid goes from one row to three with no Pesquisa call.
        lista.chkMesAtual.Checked = True
        Assert.Equal(New Date(Now.Year, Now.Month, 1), lista.dtInicio.Value.Date)
        Assert.Equal(New Date(Now.Year, Now.Month, 1).AddMonths(1).AddDays(-1), lista.dtFinal.Value.Date)
        Assert.Equal(3, lista.DataGridView1.Rows.Count)
        lista.chkMesAtual.Checked = False

        ' Starting the range 60 days back brings in the old call, so the list grows to four.
        lista.dtInicio.Value = Now.AddDays(-60)
        Assert.Equal(4, Pesquisa().Count)
        ' Blocking one phone and one extension removes two calls, leaving the other two. The lists
        ' are shared, so they are cleared in Finally.
        ListaDeTelefoneBloqueio.Add("33224455")
        ListaDeRamalBloqueio.Add("201")
        Try
            Assert.Equal({"205", "987654321"}, Pesquisa().Select(Function(r) r.Cells("Telefone").Value.ToString()).OrderBy(Function(t) t))
        Finally
            ListaDeTelefoneBloqueio.Clear()
            ListaDeRamalBloqueio.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub Pesquisa_DoCanalPedidoPeloPainel()
        Insere(1, "recebida", "1133", "201")
        Insere(4, "recebida", "1144", "204")
        ' This module-level channel is set before Show, so the list opens already filtered to that
        ' channel. It is reset in Finally.
        CanalPesquisaEvento = 4
        Try
            lista.Show()
            Assert.Equal({"1144"}, lista.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Telefone").Value.ToString()))
        Finally
            CanalPesquisaEvento = 0
        End Try
    End Sub

    <Fact>
    Public Sub Tocar_TocaMarcaComoOuvidaEAvancaEVolta()
        Gravacao("0001" & hoje & "093000TXE201B1133224455.wav", 0.5)
        Gravacao("0002" & hoje & "101500TXE202B1144556677.wav", 0.5)
        Gravacao("0003" & hoje & "111500TXE203B1155667788.wav", 0.5)
        lista.Show()
        lista.fnImportaDiretorio(banco.Pasta)
        Pesquisa()
        ' Selects the second of the three imported calls.
        lista.DataGridView1.CurrentCell = lista.DataGridView1(2, 1)
        Chama(lista, "BtnPlay_Click", Nothing, EventArgs.Empty)
        Assert.Equal("PLAY", lista.lbPlStatus.Text)
        ' Playing marks only that call as heard.
        Dim id As Object = lista.DataGridView1.CurrentRow.Cells("Código").Value
        Assert.True(CBool(banco.Consulta("select ouvida from ligacoes where id = " & id).Single()))
        Assert.Equal(1, banco.Consulta("select id from ligacoes where ouvida").Count)
        ' Half a second of audio is reported as 5 blocks.
        Assert.Equal(5, lista.AxNCTWavRecord1.BlocksCount)
        ' Playback ends on its own: the play button comes back, with the slider at its end, 100.
        Assert.True(Espera(Function() lista.BtnPlay.Visible, 5))
        Assert.Equal(100, lista.SliderPlay.Value)

        ' Previous and next move the selection one row and play it. Previous plays row 0, which
        ' makes two heard calls; row 1 was already heard.
        Chama(lista, "cmdPrevPlay_Click", Nothing, EventArgs.Empty)
        Assert.Equal(0, lista.DataGridView1.CurrentRow.Index)
        Chama(lista, "cmdNextPlay_Click", Nothing, EventArgs.Empty)
        Assert.Equal(1, lista.DataGridView1.CurrentRow.Index)
        Assert.Equal(2, banco.Consulta("select id from ligacoes where ouvida").Count)

        ' With continuous play on, the end of the current recording moves the list to the next row
        ' and plays it, so all three end up heard.
        Preferencias.TocarContinuadamente = True
        Assert.True(Espera(Function() lista.DataGridView1.CurrentRow.Index = 2 AndAlso lista.BtnPlay.Visible, 5))
        Assert.Equal(3, banco.Consulta("select id from ligacoes where ouvida").Count)
    End Sub

    <Fact>
    Public Sub Tocar_ArquivoAusenteDeixaALinhaVermelhaComAMensagem()
        ' The row points to a file that is not on disk.
        Insere(1, "recebida", "1133", "201", arquivo:=dia & "\sumiu.wav")
        lista.Show()
        Pesquisa()
        lista.DataGridView1.CurrentCell = lista.DataGridView1(2, 0)
        Dim dialogos As List(Of String) = RespondeDialogos(Sub() Chama(lista, "BtnPlay_Click", Nothing, EventArgs.Empty))
        Assert.Contains(dialogos, Function(d) d.Contains("não existe no disco"))
        Assert.Equal(Color.Red, lista.DataGridView1.Rows(0).DefaultCellStyle.ForeColor)
    End Sub
End Class

''' <summary>
''' Context-menu and player tests on two recordings imported in the constructor. The first grid row
''' is selected, which is the later call, the 1 s recording.
''' </summary>
Public Class LigacoesMenuTests
    Implements IDisposable

    Private ReadOnly banco As New BancoDeTeste()
    Private ReadOnly lista As frmLigacoes
    Private ReadOnly hoje As String = Now.ToString("yyyyMMdd")

    Public Sub New()
        banco.Executa("insert into usuarios (usuario, excluir_ligacoes, baixar_ligacoes) values ('admin', True, True), ('ana', False, False)")
        modDefinicoes.usuarioLogado = "admin"
        Preferencias = New xconfig()
        totalCanais = 4
        Dim dia As String = Now.ToString("yyyy_MM_dd")
        ' Two recordings of 2 s and 1 s in today's day folder.
        CriaWav(IO.Path.Combine(banco.Pasta, dia, "0001" & hoje & "093000TXE201B1133224455.wav"), 2)
        CriaWav(IO.Path.Combine(banco.Pasta, dia, "0002" & hoje & "101500RXE202B1144556677.wav"), 1)
        ' The programs the list starts are looked for in the program's folder, the test host's here.
        For Each programa As String In programas
            ' Each listed program is copied into the startup folder, overwriting any old copy.
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, programa), IO.Path.Combine(Application.StartupPath, programa), True)
        Next
        lista = Global.ModuloSupervisor85.My.MyProject.Forms.frmLigacoes
        lista.Show()
        lista.fnImportaDiretorio(banco.Pasta)
        Chama(lista, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        ' Column 2 of the first row is selected, so that every test starts on the same call.
        lista.DataGridView1.CurrentCell = lista.DataGridView1(2, 0)
    End Sub

    ''' <summary>
    ''' VB runs field initializers before the constructor body, so this array is already filled when
    ''' the constructor's copy loop runs.
    ''' </summary>
    Private ReadOnly programas() As String = {"acmi.exe", "lame.exe", "wmplayer.exe", "explorer"}

    Public Sub Dispose() Implements IDisposable.Dispose
        banco.Dispose()
        ' Removes the copied programs along with the logs and the file list they write in the
        ' startup folder.
        For Each arquivo As String In programas.Concat({"acmi.log", "wmplayer.log", "explorer.log", "RecordCD.list"})
            IO.File.Delete(IO.Path.Combine(Application.StartupPath, arquivo))
        Next
    End Sub

    ''' <summary>
    ''' Runs acao in the program's folder as the current one: the player and the file manager are
    ''' started by name from the current folder, the program's folder as started.
    ''' </summary>
    Private Shared Sub NaPastaDoPrograma(ByVal acao As Action)
        ' The previous folder is restored in Finally even when the action fails.
        Dim pasta As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Application.StartupPath
        Try
            acao()
        Finally
            Environment.CurrentDirectory = pasta
        End Try
    End Sub

    Private ReadOnly Property Codigo As Object
        Get
            Return lista.DataGridView1.CurrentRow.Cells("Código").Value
        End Get
    End Property

    <Fact>
    Public Sub Menu_ImportanteEObservacaoFicamNoBanco()
        ' The menu item toggles the flag: the first click sets it and the second clears it.
        Chama(lista, "MarcarComoImportanteToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.True(CBool(banco.Consulta("select importante from ligacoes where id = " & Codigo).Single()))
        Chama(lista, "MarcarComoImportanteToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.False(CBool(banco.Consulta("select importante from ligacoes where id = " & Codigo).Single()))
        ' The prompt for the observation is answered with this text, which is then stored on the
        ' row.
        RespondeDialogos(Sub() Chama(lista, "AlterarObservaçãoToolStripMenuItem_Click", Nothing, EventArgs.Empty), "cliente pediu retorno")
        Assert.Equal("cliente pediu retorno", banco.Consulta("select observacao from ligacoes where id = " & Codigo).Single())
    End Sub

    <Fact>
    Public Sub Exportar_CsvComTodasAsLinhas()
        Dim csv As String = IO.Path.Combine(banco.Pasta, "ligacoes.csv")
        ' The file has one line per call and no header line, in grid order, with the later call
        ' first.
        RespondeDialogos(Sub() Chama(lista, "ArquivoCsvToolStripMenuItem_Click", Nothing, EventArgs.Empty), csv)
        Dim linhas() As String = IO.File.ReadAllLines(csv)
        Assert.Equal(2, linhas.Length)
        Assert.Contains("1144556677", linhas(0))
        Assert.Contains("1133224455", linhas(1))
    End Sub

    <Fact>
    Public Sub Excluir_ApagaArquivoELinhaComAuditoriaESemPermissaoRecusa()
        ' Sorted the other way, the grid's first row is the table's last.
        lista.DataGridView1.Sort(lista.DataGridView1.Columns("Arquivo"), System.ComponentModel.ListSortDirection.Ascending)
        lista.DataGridView1.CurrentCell = lista.DataGridView1(2, 0)
        ' The stored relative path uses a backslash, which is replaced with a slash to find the
        ' file here.
        Dim arquivo As String = IO.Path.Combine(banco.Pasta, CStr(lista.DataGridView1.CurrentRow.Cells("Arquivo").Value).Replace("\", "/"))
        Dim id As Object = Codigo
        ' The user without permission gets a refusal, and the recording stays on disk.
        modDefinicoes.usuarioLogado = "ana"
        Dim recusa As List(Of String) = RespondeDialogos(Sub() Chama(lista, "ExcluirToolStripMenuItem_Click", Nothing, EventArgs.Empty))
        Assert.Contains(recusa, Function(d) d.Contains("Não há permissão de excluir"))
        Assert.True(IO.File.Exists(arquivo))

        ' The permitted user deletes both the file and the row, and exactly one audit row records
        ' the deletion.
        modDefinicoes.usuarioLogado = "admin"
        RespondeDialogos(Sub() Chama(lista, "ExcluirToolStripMenuItem_Click", Nothing, EventArgs.Empty))
        Assert.False(IO.File.Exists(arquivo))
        Assert.Empty(banco.Consulta("select id from ligacoes where id = " & id))
        Assert.Contains("Excluiu", CStr(banco.Consulta("select audOperacao from tbAuditoria").Single()))
    End Sub

    <Fact>
    Public Sub SalvarComo_ConverteParaMp3SemDeixarACopiaWavESemPermissaoRecusa()
        Dim destino As String = IO.Path.Combine(banco.Pasta, "copia.mp3")
        modDefinicoes.usuarioLogado = "ana"
        ' Without permission, nothing is written to the chosen destination.
        Dim recusa As List(Of String) = RespondeDialogos(Sub() Chama(lista, "SalvarComoToolStripMenuItem_Click", Nothing, EventArgs.Empty), destino)
        Assert.Contains(recusa, Function(d) d.Contains("Sem permissão"))
        Assert.False(IO.File.Exists(destino))

        modDefinicoes.usuarioLogado = "admin"
        ' The copy is converted to MP3, no WAV is left next to it, and its length stays close to
        ' the 1 s source.
        RespondeDialogos(Sub() Chama(lista, "SalvarComoToolStripMenuItem_Click", Nothing, EventArgs.Empty), destino)
        Assert.True(IO.File.Exists(destino))
        Assert.False(IO.File.Exists(IO.Path.ChangeExtension(destino, ".wav")))
        Assert.InRange(WMPLib.MediaLength.Seconds(destino), 0.5, 2.0)

        ' A copy that fails (into a folder that is not there) is told to the user.
        Dim falha As List(Of String) = RespondeDialogos(Sub() Chama(lista, "SalvarComoToolStripMenuItem_Click", Nothing, EventArgs.Empty), IO.Path.Combine(banco.Pasta, "sumiu", "falha.mp3"))
        Assert.Contains(falha, Function(d) d.Contains("Não foi possível salvar a ligação."))
    End Sub

    <Fact>
    Public Sub ExportarPdf_GeraODocumentoComAsLinhasEMostraOArquivo()
        Dim pdf As String = IO.Path.Combine(banco.Pasta, "ligacoes.pdf")
        ' The PDF is written to the chosen path, then the file manager is started on it, which the
        ' copied program records in explorer.log.
        NaPastaDoPrograma(Sub() RespondeDialogos(Sub() Chama(lista, "ArquivoPdfToolStripMenuItem_Click", Nothing, EventArgs.Empty), pdf))
        Assert.True(IO.File.Exists(pdf))
        Assert.StartsWith("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
        Assert.True(New IO.FileInfo(pdf).Length > 1000)
        Assert.True(Espera(Function() IO.File.Exists(IO.Path.Combine(Application.StartupPath, "explorer.log")), 5))
        Assert.Contains(pdf & " (encontrado)", IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "explorer.log")))
    End Sub

    <Fact>
    Public Sub Opcoes_TocarContinuamenteEPlayerDoWindowsValemNaProximaCarga()
        ' Without ConfigInstancia.ini the load reads the instance GRAVADOR.
        modBasicFunctions.NomeInstancia = "GRAVADOR"
        ' Each option is saved when toggled. A fresh load reads it back on, and a second toggle
        ' saves it off.
        Chama(lista, "TocarContinuamenteToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Chama(lista, "UsarPlayerDoWindowsToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Preferencias = New xconfig()
        fnCarregaConfigurações()
        Assert.True(Preferencias.TocarContinuadamente)
        Assert.True(Preferencias.UsarPlayerDoWindows)

        Chama(lista, "TocarContinuamenteToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Chama(lista, "UsarPlayerDoWindowsToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Preferencias = New xconfig()
        fnCarregaConfigurações()
        Assert.False(Preferencias.TocarContinuadamente)
        Assert.False(Preferencias.UsarPlayerDoWindows)
    End Sub

    <Fact>
    Public Sub DuploClique_TocaALigacao()
        ' The grid's own double-click handler is raised on a cell of the first row.
        Chama(lista.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, 0))
        Assert.Equal("PLAY", lista.lbPlStatus.Text)
    End Sub

    <Fact>
    Public Sub GravarCd_EntregaAListaDeArquivosAoGravador()
        ' With all rows selected, the list hands every file to the burner. acmi.log shows each one
        ' as data folder, slash, day folder, slash, name.
        lista.DataGridView1.SelectAll()
        RespondeDialogos(Sub() Chama(lista, "GravarEmCDOuDVDToolStripMenuItem_Click", Nothing, EventArgs.Empty))
        Dim registro As String = IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "acmi.log"))
        Assert.Contains("ok      " & banco.Pasta & "/" & Now.ToString("yyyy_MM_dd") & "/0001" & hoje & "093000TXE201B1133224455.wav", registro)
        Assert.Contains("0002" & hoje & "101500RXE202B1144556677.wav", registro)
    End Sub

    <Fact>
    Public Sub VerContato_AbreOsContatosComONumeroDaLigacao()
        ' A contact whose phone is the selected call's number, so the contacts form opens filtered
        ' to it.
        banco.Executa("insert into contatos (nome, fone1) values ('Maria', '1144556677')")
        RespondeDialogos(Sub() Chama(lista, "VerContatoToolStripMenuItem_Click", Nothing, EventArgs.Empty))
        Dim contatos As frmContatos = Global.ModuloSupervisor85.My.MyProject.Forms.frmContatos
        Assert.True(contatos.Visible)
        Assert.Equal("1144556677", contatos.txtPesquisar.Text)
        Assert.Equal("Maria", contatos.DataGridView1.Rows(0).Cells("Nome").Value)
    End Sub

    <Fact>
    Public Sub Imprimir_ListaAsLigacoesDaJanela()
        Dim impressao As New Impressao()
        impressao.Show(lista)
        ' The two calls give three lines, with the later call on the second.
        Dim linhas As List(Of String) = impressao.fnLinhasDaLista()
        Assert.Equal(3, linhas.Count)
        Assert.Contains("1144556677", linhas(1))
    End Sub

    <Fact>
    Public Sub Propriedades_MostraOArquivoECorrigeADuracaoGuardada()
        Dim id As Object = Codigo
        ' The stored duration is set wrong; showing the properties reads 1 s from the file and
        ' writes it back.
        banco.Executa("update ligacoes set duracao = 99 where id = " & id)
        Chama(lista, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        lista.DataGridView1.CurrentCell = lista.DataGridView1(2, 0)
        Dim dialogos As List(Of String) = RespondeDialogos(Sub() Chama(lista, "PropriedadesToolStripMenuItem_Click", Nothing, EventArgs.Empty))
        Assert.Contains(dialogos, Function(d) d.Contains("Duração do arquivo: " & vbTab & "00:00:01"))
        Assert.Equal(1L, CLng(banco.Consulta("select duracao from ligacoes where id = " & id).Single()))
    End Sub

    <Fact>
    Public Sub RecalcularDuracoes_GravaADuracaoDeCadaArquivo()
        ' The 2 s recording in stereo: twice the bytes, the same length.
        CriaWav(IO.Path.Combine(banco.Pasta, Now.ToString("yyyy_MM_dd"), "0001" & hoje & "093000TXE201B1133224455.wav"), 2, 2)
        ' All durations are cleared, so the recalculation must fill every row from the files.
        banco.Executa("update ligacoes set duracao = 0")
        Chama(lista, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        RespondeDialogos(Sub()
                             Chama(lista, "RecalcularDuraçõesToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                             ' The recalculation runs in a background worker, so the test waits
                             ' until it is no longer busy.
                             Espera(Function() Not lista.BkwAtualizaDuracao.IsBusy, 10)
                         End Sub)
        ' The stereo file is still 2 s long, so durations come from the audio length and not from
        ' the byte count.
        Assert.Equal({1L, 2L}, banco.Consulta("select duracao from ligacoes order by duracao").Select(Function(d) CLng(d)))
    End Sub

    <Fact>
    Public Sub ResumoDiario_UmaLinhaPorDiaEOTotalEmPdf()
        lista.dtInicio.Value = Now.AddDays(-1)
        lista.chkMedia.Checked = True
        Chama(lista, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        Dim linhas As Func(Of List(Of String)) = Function() lista.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)))).ToList()
        ' One row per day: day, count, total, average. Yesterday has 0 calls. Today has 2 calls
        ' totalling 3 s, and 3 / 2 = 1.5 s is shown as 00:00:02. A blank row comes before Total.
        Assert.Equal({Now.AddDays(-1).ToString("dd/MM/yyyy") & "|0|00:00:00|00:00:00", Now.ToString("dd/MM/yyyy") & "|2|00:00:03|00:00:02", "|||", "Total|2|00:00:03|00:00:02"}, linhas())

        Dim pdf As String = IO.Path.Combine(banco.Pasta, "resumo.pdf")
        RespondeDialogos(Sub() Chama(lista, "MenuContextoMediaArquivoPdf_Click", Nothing, EventArgs.Empty), pdf)
        Assert.StartsWith("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))

        ' The Total row's average is the period's, not the sum of the daily ones (5 + 1.5).
        banco.Executa("insert into ligacoes (pa_atendimento, tipo, telefone, ramal, importante, ouvida, arquivo, data_lig, hora, duracao) values (1, 'recebida', '1133', '201', 0, 0, 'x.wav', '" & Now.AddDays(-1).ToString("yyyy-MM-dd") & " 00:00:00', '10:00:00', 5)")
        Chama(lista, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        ' 8 s over 3 calls is 2.67 s, shown as 00:00:03.
        Assert.Equal("Total|3|00:00:08|00:00:03", linhas().Last())
    End Sub

    <Fact>
    Public Sub Tocar_PausaContinuaParaBarraVolumeEMudo()
        Chama(lista, "BtnPlay_Click", Nothing, EventArgs.Empty)
        Assert.True(Espera(Function() lista.SliderPlay.Value > 0, 3))
        ' While paused the slider does not move. Play resumes from the same point.
        Chama(lista, "cmdPause_Click", Nothing, EventArgs.Empty)
        Dim pausado As Integer = lista.SliderPlay.Value
        Espera(Function() False, 0.4)
        Assert.Equal(pausado, lista.SliderPlay.Value)
        Chama(lista, "BtnPlay_Click", Nothing, EventArgs.Empty)
        Assert.True(Espera(Function() lista.SliderPlay.Value > pausado, 3))

        ' Releasing the slider seeks there, and playback continues from about that position.
        lista.SliderPlay.Value = 10
        Chama(lista, "SliderPlay_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.True(Espera(Function() lista.SliderPlay.Value >= 10 AndAlso lista.SliderPlay.Value < 60, 1))
        ' Dragged to the end: playback stops there, with no block past the last one.
        lista.SliderPlay.Value = 100
        Dim erros As List(Of String) = RespondeDialogos(
            Sub()
                Chama(lista, "SliderPlay_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Assert.True(Espera(Function() lista.BtnPlay.Visible, 2))
            End Sub)
        Assert.Empty(erros)
        Assert.Equal(100, lista.SliderPlay.Value)
        Chama(lista, "BtnPlay_Click", Nothing, EventArgs.Empty)

        ' Stop puts the slider back to 0, and it stays there.
        Chama(lista, "BtnStopPlay_Click", Nothing, EventArgs.Empty)
        Assert.Equal("STOP", lista.lbPlStatus.Text)
        Assert.Equal(0, lista.SliderPlay.Value)
        Espera(Function() False, 0.4)
        Assert.Equal(0, lista.SliderPlay.Value)

        ' Volume 40 gives 26200. Mute drops it to 655, one slider step, and unmute restores 26200.
        lista.SliderVolume.Value = 40
        Assert.Equal(40 * 655, VolumeAtualAPI)
        Chama(lista, "cmdMudo_Click", Nothing, EventArgs.Empty)
        Assert.Equal(655, VolumeAtualAPI)
        Chama(lista, "cmdMudoX_Click", Nothing, EventArgs.Empty)
        Assert.Equal(40 * 655, VolumeAtualAPI)
    End Sub

    <Fact>
    Public Sub Tocar_CopiaAntesDeTocarEPlayerDoWindows()
        ' Copy before playing puts audio.wav in the startup folder, the same size as the selected
        ' recording.
        Preferencias.CopiarAntesDeTocar = True
        Chama(lista, "BtnPlay_Click", Nothing, EventArgs.Empty)
        Assert.True(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "audio.wav")))
        Assert.Equal(New IO.FileInfo(IO.Path.Combine(banco.Pasta, CStr(lista.DataGridView1.CurrentRow.Cells("Arquivo").Value).Replace("\", "/"))).Length, New IO.FileInfo(IO.Path.Combine(Application.StartupPath, "audio.wav")).Length)
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "audio.wav"))

        ' With the Windows player on, the file name is handed to wmplayer, which the copied
        ' program records in its log.
        Preferencias.UsarPlayerDoWindows = True
        NaPastaDoPrograma(Sub() Chama(lista, "BtnPlay_Click", Nothing, EventArgs.Empty))
        Assert.True(Espera(Function() IO.File.Exists(IO.Path.Combine(Application.StartupPath, "wmplayer.log")), 5))
        Assert.Contains("0002" & hoje & "101500RXE202B1144556677.wav (encontrado)", IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "wmplayer.log")))
    End Sub

    <Fact>
    Public Sub Copiar_NumeroERelatorioVaoParaAAreaDeTransferencia()
        ' Copying the number puts the selected call's number on the clipboard. The report copy
        ' holds both calls.
        Chama(lista, "CopiarNúmeroToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal("1144556677", Clipboard.GetText())
        RespondeDialogos(Sub() Chama(lista, "CopiarRelatórioToolStripMenuItem_Click", Nothing, EventArgs.Empty))
        Dim relatorio As String = Clipboard.GetText()
        Assert.Contains("1144556677", relatorio)
        Assert.Contains("1133224455", relatorio)
    End Sub
End Class
