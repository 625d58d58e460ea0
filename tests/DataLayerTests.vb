Imports Xunit
Imports ModuloSupervisor85

''' <summary>
''' The supervisor's data layer through its own modules, on a data file made from the schema.
''' </summary>
Public Class DataLayerTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance opens its own data file built from the schema and disposes of it at the
    ''' end.
    ''' </summary>
    Private ReadOnly banco As New BancoDeTeste()

    Public Sub Dispose() Implements IDisposable.Dispose
        banco.Dispose()
    End Sub

    <Fact>
    Public Sub Permissoes_ConcedidaERecusadaPorUsuario()
        ' The user is stored with a capital letter, while the logged-in name and the by-user
        ' checks use other cases. Permission lookups therefore ignore case.
        Assert.True(fnExecutaOledbSql("insert into usuarios (usuario, senha, excluir_ligacoes, baixar_ligacoes) values ('Ana', 'x', True, False)", ConexaoGeral))
        modDefinicoes.usuarioLogado = "ana"
        Assert.True(fnVerificaPermissao("excluir_ligacoes"))
        Assert.False(fnVerificaPermissao("baixar_ligacoes"))
        Assert.True(fnVerificaPermissaoUsuario("excluir_ligacoes", "ANA"))
        Assert.False(fnVerificaPermissaoUsuario("baixar_ligacoes", "ana"))
        ' A user who does not exist gets no permission, and the check returns False instead of
        ' failing.
        Assert.False(fnVerificaPermissaoUsuario("excluir_ligacoes", "outro"))
    End Sub

    <Fact>
    Public Sub QuantidadeDeCanais_LidaDepoisDeConfigurada()
        ' The channel count stored by sbConfiguraPas is what fnPegaQtdCanais reads back, as a
        ' Long.
        sbConfiguraPas(12)
        Assert.Equal(12L, fnPegaQtdCanais())
    End Sub

    <Fact>
    Public Sub ObtemIDUsuario_PorParteDoNome()
        ' Two users are inserted in order. The text matches only the second name, as a substring,
        ' so the lookup returns 2, that row's id. Text that matches no name gives 0.
        banco.Executa("insert into usuarios (usuario) values ('admin'); insert into usuarios (usuario) values ('mariana')")
        Assert.Equal(2, fnObtemIDUsuario("ana"))
        Assert.Equal(0, fnObtemIDUsuario("ninguem"))
    End Sub

    <Fact>
    Public Sub Auditoria_TabelaCriadaPeloProgramaRecebeALinha()
        ' The audit table is dropped first, so fnVerificaAuditoria has to create it. The insert
        ' that follows proves the new table has the columns fnAuditaOperacao writes.
        banco.Executa("drop table tbAuditoria")
        modManutencao.fnVerificaAuditoria()
        modDefinicoes.ipPrimario = "127.0.0.1"
        modDefinicoes.usuarioCodigo = 7
        ' Both the login and the operation text contain single quotes, so the row is stored only
        ' if the quotes do not break the insert.
        modDefinicoes.usuarioLogado = "o'neil"
        fnAuditaOperacao("Excluiu 'ligação' 3")
        Assert.Equal("Excluiu 'ligação' 3", banco.Consulta("select audOperacao from tbAuditoria").Single())
        Assert.Equal("o'neil", banco.Consulta("select usuLogin from tbAuditoria where usuCodigo = 7 and audIP = '127.0.0.1'").Single())
        ' The stored serial, read as a number, equals today's date written as yyyyMMdd.
        Assert.Equal(CLng(Now.ToString("yyyyMMdd")), CLng(banco.Consulta("select audDataHoraSerial from tbAuditoria").Single()))
    End Sub

    <Fact>
    Public Sub CarregaConfiguracoes_ConexaoDoArquivoNoIni()
        ' ConfigInstancia.ini is read from the program's startup folder. The test writes it there
        ' and deletes it in Finally, so that other tests load without it.
        Dim ini As String = Application.StartupPath & "\ConfigInstancia.ini"
        Dim dados As String = banco.Pasta & "\gravador.mdb"
        IO.File.WriteAllText(ini, "[config]" & vbLf & "multisite=0" & vbLf & "NomeInstancia=Gravador" & vbLf & "dbFile=" & dados & vbLf)
        Try
            ' Both globals are cleared so the asserts can only see values set by this load, not
            ' ones left by an earlier test.
            modDefinicoes.ArquivoDeDados = ""
            modDefinicoes.ConexaoGeral = ""
            fnCarregaConfigurações()
            Assert.Equal("Gravador", modBasicFunctions.NomeInstancia)
            ' The audio folder becomes the data file's folder, and the connection string carries
            ' the file's full path as its Data Source.
            Assert.Equal(banco.Pasta, modDefinicoes.DiretorioAudio)
            Assert.Contains("Data Source=" & dados & ";", modDefinicoes.ConexaoGeral)
            Assert.Equal("0", modDefinicoes.Preferencias.TipoDatabase)
            ' Configuring the channels after the load works against the connection the load built.
            sbConfiguraPas(3)
            Assert.Equal(3L, fnPegaQtdCanais())
        Finally
            IO.File.Delete(ini)
            modDefinicoes.ArquivoDeDados = ""
        End Try
    End Sub

    <Fact>
    Public Sub CarregaConfiguracoes_ArquivoSemExtensaoDeBancoEhApagadoDoIni()
        Dim ini As String = Application.StartupPath & "\ConfigInstancia.ini"
        ' The key is written in lowercase and points to a file whose extension is not a database
        ' one.
        IO.File.WriteAllText(ini, "[config]" & vbLf & "dbfile=" & banco.Pasta & "\dados.txt" & vbLf)
        Try
            modDefinicoes.ArquivoDeDados = ""
            modDefinicoes.ConexaoGeral = ""
            ' The load rejects that path. Neither the data file nor the connection is set, and the
            ' ini key is rewritten as empty; a missing key would have returned the "?" default
            ' instead.
            fnCarregaConfigurações()
            Assert.Equal("", modDefinicoes.ArquivoDeDados)
            Assert.Equal("", modDefinicoes.ConexaoGeral)
            Assert.Equal("", New modINI.IniFile(ini).GetString("config", "dbfile", "?"))
        Finally
            IO.File.Delete(ini)
        End Try
    End Sub

    <Fact>
    Public Sub IniFile_SecaoEChaveSemCasoEVariasInstancias()
        Dim caminho As String = IO.Path.Combine(banco.Pasta, "teste.ini")
        ' Two objects use the same path. Each must see what the other wrote, so neither can rely
        ' on anything it read before the other's write.
        Dim a As New modINI.IniFile(caminho)
        Dim b As New modINI.IniFile(caminho)
        ' Before anything has been written, a missing section and key give the default.
        Assert.Equal("padrao", a.GetString("Session", "LoginName", "padrao"))
        a.WriteString("Session", "LoginName", "admin")
        b.WriteString("config", "dbfile", "x.mdb")
        ' Written with different case, the key replaces the earlier value instead of adding a
        ' second line. The file ends up with exactly one loginname line.
        a.WriteString("SESSION", "loginname", "ana")
        Assert.Equal("ana", b.GetString("session", "LOGINNAME", ""))
        Assert.Equal("x.mdb", a.GetString("Config", "DbFile", ""))
        Assert.Equal(1, IO.File.ReadAllLines(caminho).Count(Function(l) l.ToLower().StartsWith("loginname")))
    End Sub

    <Fact>
    Public Sub Bloqueio_CondicoesParaTelefoneRamalECanal()
        Dim bloqueio As New clsBloqueio
        ' The three block lists are module-level and shared between tests, so they are cleared
        ' before and after. With all three empty, no condition is produced.
        ListaDeTelefoneBloqueio.Clear() : ListaDeRamalBloqueio.Clear() : ListaDeCanaisBloqueio.Clear()
        Assert.Equal("", bloqueio.compoeBloqueio())
        ListaDeTelefoneBloqueio.AddRange({"1133", "d'x"})
        ListaDeRamalBloqueio.Add("201")
        ListaDeCanaisBloqueio.Add("4")
        Try
            Dim condicao As String = bloqueio.compoeBloqueio()
            ' Each list becomes its own parenthesised group of <> tests joined by "and". Phone and
            ' extension values are quoted, with an embedded quote doubled; the channel is written
            ' as a bare number.
            Assert.Equal(" and ( telefone <> '1133' and  telefone <> 'd''x' ) and ( ramal <> '201' ) and ( pa_atendimento <> 4 )", condicao)
            banco.Executa("insert into ligacoes (telefone, ramal, pa_atendimento) values ('1133','1',1),('55','201',1),('55','1',4),('55','1',1)")
            ' Each of the first three rows hits one block (phone, extension, channel in turn).
            ' Only the fourth row passes when the condition is appended to "where 1=1".
            Assert.Equal(1, banco.Consulta("select id from ligacoes where 1=1" & condicao).Count)
        Finally
            ListaDeTelefoneBloqueio.Clear() : ListaDeRamalBloqueio.Clear() : ListaDeCanaisBloqueio.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub NomesDeGravacao_V2V3EV4()
        Dim diretorio As New clsDiretorio
        ' In this name, the leading "0007" gives channel 7 without its zeros. Eight date digits
        ' and six time digits follow. The digits after E give the extension and the digits after B
        ' give the number. With no D part, the duration is zero.
        Dim v2 As clsLigacao = diretorio.fnObtemLigacao("\gravacoes\2026_03_05\000720260305143015TXE201B1133224455.wav")
        Assert.Equal("7", v2.Canal)
        Assert.Equal("05/03/2026", v2.Data)
        Assert.Equal("14:30:15", v2.Hora)
        Assert.Equal("Originada", v2.Tipo)
        Assert.Equal("201", v2.Ramal)
        Assert.Equal("1133224455", v2.Bina)
        Assert.Equal("00:00:00", v2.Duração)
        ' The same layout with "RXEN" in place of "TXE" is reported as an unanswered call.
        Assert.Equal("Não atendida", diretorio.fnObtemLigacao("\g\000220260305090000RXEN201B1133224455.wav").Tipo)

        ' The digits after D are seconds: 125 becomes 00:02:05. The whole path passed in is kept
        ' as Arquivo.
        Dim v3 As clsLigacao = diretorio.fnObtemLigacao("\g\001220260305090000RXEN2NB1133D125.wav")
        Assert.Equal("12", v3.Canal)
        Assert.Equal("Não atendida", v3.Tipo)
        Assert.Equal("1133", v3.Bina)
        Assert.Equal("020", v3.Ramal)
        Assert.Equal("00:02:05", v3.Duração)
        Assert.Equal("\g\001220260305090000RXEN2NB1133D125.wav", v3.Arquivo)

        ' Fields separated by underscores: "003" gives channel 3, then date, then time, then "RO",
        ' reported as received. D3725 is 3725 s, which is 1 h 2 min 5 s, so 01:02:05.
        Dim v4 As clsLigacao = diretorio.fnObtemLigacao("\g\003_20261215_235959_RO_B11987654321_D3725_S.wav")
        Assert.Equal("3", v4.Canal)
        Assert.Equal("15/12/2026", v4.Data)
        Assert.Equal("23:59:59", v4.Hora)
        Assert.Equal("11987654321", v4.Bina)
        Assert.Equal("01:02:05", v4.Duração)
        Assert.Equal("Recebida", v4.Tipo)
    End Sub
End Class
