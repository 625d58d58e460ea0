Imports Xunit
Imports ModuloSupervisor85

''' <summary>
''' Contacts (frmContatos) through its own handlers, on a data file made from the schema.
''' </summary>
Public Class ContatosTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each fact, so each test gets its own data file,
    ''' holding only the contacts seeded below.
    ''' </summary>
    Private ReadOnly banco As New BancoDeTeste()
    Private ReadOnly contatos As frmContatos

    Public Sub New()
        ' Three contacts are seeded so that each search term used later matches a known subset:
        ' the text in one observation, phone digits shared by two rows, and the e-mail field that
        ' two rows fill and one leaves blank.
        banco.Executa("insert into contatos (nome, email, endereco, fone1, fone2, observacao) values " &
                      "('Maria Souza', 'maria@example.com', 'Rua A, 10', '1133224455', '', 'cliente'), " &
                      "('João Lima', 'joao@example.com', 'Av. B, 5', '08001234567', '11999998888', 'fornecedor'), " &
                      "('Ana Reis', '', 'Rua Mariana', '33224455', '', '')")
        ' numeroBinaSelecionado is module-level state that the form reads when it opens (see
        ' Pesquisa_AoAbrirComONumeroDaLigacao). It is reset here and in Dispose so that one test's
        ' number never carries over to the next.
        numeroBinaSelecionado = ""
        contatos = Global.ModuloSupervisor85.My.MyProject.Forms.frmContatos
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        numeroBinaSelecionado = ""
        banco.Dispose()
    End Sub

    ''' <summary>
    ''' Takes the Nome cell of every grid row and sorts the names, so that asserts compare which
    ''' contacts are listed and not the order the grid shows them in.
    ''' </summary>
    Private Function Nomes() As String()
        Return contatos.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Nome").Value)).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub Pesquisa_BotaoDigitacaoEF5EmTodasAsColunas()
        ' When the form first opens, no search has run and no record is selected. The grid is
        ' empty, and only Novo is enabled.
        contatos.Show()
        Assert.Empty(Nomes())
        Assert.False(contatos.cmdGravar.Enabled)
        Assert.False(contatos.cmdExcluir.Enabled)
        Assert.True(contatos.cmdNovo.Enabled)

        ' The lowercase term matches two contacts whose text has a capital M, one by name and one
        ' only by address. So the search ignores case and looks beyond the name column.
        contatos.txtPesquisar.Text = "mari"
        Chama(contatos, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"Ana Reis", "Maria Souza"}, Nomes())
        contatos.txtPesquisar.Text = "fornecedor"
        ' Releasing a key in the search box runs the search too. The term appears only in one
        ' contact's observation.
        Chama(contatos, "txtPesquisar_KeyUp", Nothing, New KeyEventArgs(Keys.R))
        Assert.Equal({"João Lima"}, Nomes())
        contatos.txtPesquisar.Text = "3322"
        ' F5 on the form repeats the search. The digits 3322 appear in the first phone of two
        ' contacts, one with an area code and one without.
        Chama(contatos, "frmContatos_KeyUp", Nothing, New KeyEventArgs(Keys.F5))
        Assert.Equal({"Ana Reis", "Maria Souza"}, Nomes())
        ' The domain text appears in the e-mail of two contacts and nowhere in the third.
        contatos.txtPesquisar.Text = "example.com"
        Chama(contatos, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        Assert.Equal(2, Nomes().Length)
    End Sub

    <Fact>
    Public Sub Pesquisa_AoAbrirComONumeroDaLigacao()
        ' The number is set before Show, so the form opens with it already in the search box and
        ' already filtered, here to the contact whose second phone matches it.
        numeroBinaSelecionado = "11999998888"
        contatos.Show()
        Assert.Equal("11999998888", contatos.txtPesquisar.Text)
        Assert.Equal({"João Lima"}, Nomes())
    End Sub

    <Fact>
    Public Sub NovoGravarAlterarEExcluir()
        contatos.Show()
        Chama(contatos, "cmdNovo_Click", Nothing, EventArgs.Empty)
        contatos.txtNome.Text = "Carlos Prado"
        contatos.txtFone1.Text = "1144556677"
        contatos.txtObservacao.Text = "novo"
        RespondeDialogos(Sub() Chama(contatos, "cmdGravar_Click", Nothing, EventArgs.Empty))
        ' Both typed fields reach the new row. The main form's fnObtemContatoDoNumero then finds
        ' the contact by its phone, so that lookup reads the same table.
        Assert.Equal("1144556677|novo", banco.Consulta("select fone1 || '|' || observacao from contatos where nome = 'Carlos Prado'").Single())
        Assert.Equal("Carlos Prado", Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal.fnObtemContatoDoNumero("1144556677"))

        contatos.txtPesquisar.Text = "Carlos"
        Chama(contatos, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        ' Selecting a cell of the first row and calling fnSelecionaRegistroGrid loads that record
        ' into the edit boxes. The save that follows updates the record instead of inserting one,
        ' as the count still being four shows.
        contatos.DataGridView1.CurrentCell = contatos.DataGridView1(1, 0)
        Chama(contatos, "fnSelecionaRegistroGrid")
        Assert.Equal("Carlos Prado", contatos.txtNome.Text)
        contatos.txtFone2.Text = "33445566"
        RespondeDialogos(Sub() Chama(contatos, "cmdGravar_Click", Nothing, EventArgs.Empty))
        Assert.Equal("1144556677|33445566", banco.Consulta("select fone1 || '|' || fone2 from contatos where nome = 'Carlos Prado'").Single())
        Assert.Equal(4L, CLng(banco.Consulta("select count(*) from contatos").Single()))

        ' The search box still holds the previous term, so this search lists only the new contact
        ' again.
        Chama(contatos, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        contatos.DataGridView1.CurrentCell = contatos.DataGridView1(1, 0)
        Chama(contatos, "fnSelecionaRegistroGrid")
        Assert.True(contatos.cmdExcluir.Enabled)
        ' Deleting asks for confirmation. The dialogs collected must include that question, and
        ' the row is gone afterwards.
        Dim dialogos As List(Of String) = RespondeDialogos(Sub() Chama(contatos, "cmdExcluir_Click", Nothing, EventArgs.Empty))
        Assert.Contains(dialogos, Function(d) d.Contains("Deseja realmente excluir"))
        Assert.Empty(banco.Consulta("select id from contatos where nome = 'Carlos Prado'"))
    End Sub

    <Fact>
    Public Sub Alterar_FalhaAoGravarAvisaENaoDizQueGravou()
        ' This trigger makes every update abort with its own message, so saving an edit fails
        ' inside the database.
        banco.Executa("create trigger bloqueia before update on contatos begin select raise(abort, 'contato bloqueado'); end")
        contatos.Show()
        contatos.txtPesquisar.Text = "João"
        Chama(contatos, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        contatos.DataGridView1.CurrentCell = contatos.DataGridView1(1, 0)
        Chama(contatos, "fnSelecionaRegistroGrid")
        contatos.txtFone2.Text = "33445566"
        ' The database's error text reaches the user, no success message is shown, and the stored
        ' second phone keeps its seeded value.
        Dim dialogos As List(Of String) = RespondeDialogos(Sub() Chama(contatos, "cmdGravar_Click", Nothing, EventArgs.Empty))
        Assert.Contains(dialogos, Function(d) d.Contains("contato bloqueado"))
        Assert.DoesNotContain(dialogos, Function(d) d.Contains("sucesso"))
        Assert.Equal("11999998888", banco.Consulta("select fone2 from contatos where nome = 'João Lima'").Single())
    End Sub

    <Fact>
    Public Sub Imprimir_MostraAFichaDoContato()
        contatos.Show()
        contatos.txtPesquisar.Text = "João"
        Chama(contatos, "cmdPesquisar_Click", Nothing, EventArgs.Empty)
        contatos.DataGridView1.CurrentCell = contatos.DataGridView1(1, 0)
        Chama(contatos, "fnSelecionaRegistroGrid")
        ' The contact's printout arrives as dialog text that begins with the heading. Each label
        ' is padded so that the values line up in one column, as the spacing in the asserts shows.
        Dim dialogos As List(Of String) = RespondeDialogos(Sub() Chama(contatos, "cmdImprimir_Click", Nothing, EventArgs.Empty))
        Dim ficha As String = dialogos.First(Function(d) d.StartsWith("Impressão do contato"))
        Assert.Contains("Nome:        João Lima", ficha)
        Assert.Contains("Endereço:    Av. B, 5", ficha)
        Assert.Contains("Telefone 2:  11999998888", ficha)
        Assert.Contains("Observação:  fornecedor", ficha)
    End Sub

    <Fact>
    Public Sub FormataTelefone_PorTamanho()
        ' The format is chosen by length and prefix. Eight digits split 4-4. The 11-digit number
        ' starting 0800 becomes 4-3-4. Ten digits become a 2-digit area code plus 4-4. The other
        ' 11-digit number becomes a 3-digit code plus 4-4. A 3-digit extension comes back
        ' unchanged.
        Assert.Equal("3322-4455", contatos.fnFormataTelefone("33224455"))
        Assert.Equal("0800-123-4567", contatos.fnFormataTelefone("08001234567"))
        Assert.Equal("(11) 3322-4455", contatos.fnFormataTelefone("1133224455"))
        Assert.Equal("(119) 9999-8888", contatos.fnFormataTelefone("11999998888"))
        Assert.Equal("201", contatos.fnFormataTelefone("201"))
    End Sub
End Class
