Imports Xunit
Imports ModuloSupervisor85

''' <summary>
''' The supervisor's start: first start and wizard, login, channel tiles and the channel states
''' sent by the recording server, through the program's own windows.
''' </summary>
Public Class PartidaTests
    Implements IDisposable

    Private ReadOnly banco As New BancoDeTeste()
    ''' <summary>
    ''' Lives in the program's startup folder. It is deleted in the constructor and again in
    ''' Dispose, so no test starts with a session file left by another test, and the LoginName
    ''' checked in the login test can only have been written during that test.
    ''' </summary>
    Private ReadOnly ini As String = Application.StartupPath & "\ConfigInstancia.ini"

    Public Sub New()
        ' File.Delete does not throw when the file is absent, so the first test of a run needs no
        ' check for the file.
        IO.File.Delete(ini)
    End Sub

    ''' <summary>
    ''' The host is removed from the shared default main form before the database is closed. The
    ''' last test shows that fnRemoveHost takes this instance out of the supervisors count, so it
    ''' still needs the database.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The default instances under My.MyProject.Forms persist between tests in the same
        ' process. Without this call, a supervisor registration made by one test would carry into
        ' the next.
        Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal.fnRemoveHost()
        banco.Dispose()
        IO.File.Delete(ini)
    End Sub

    <Fact>
    Public Sub PrimeiraPartida_SemArquivoDeDadosAbreOAssistente()
        modDefinicoes.ArquivoDeDados = ""
        modDefinicoes.ConexaoGeral = ""
        Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal.Show()
        Assert.True(Global.ModuloSupervisor85.My.MyProject.Forms.frmAssistente.Visible)
        Assert.Null(Application.OpenForms("frmLogin"))
    End Sub

    <Fact>
    Public Sub Partida_ComArquivoDeDadosPedeLoginECriaAAuditoria()
        banco.Executa("drop table tbAuditoria")
        Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal.Show()
        Assert.False(Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal.Enabled)
        Assert.True(Global.ModuloSupervisor85.My.MyProject.Forms.frmLogin.Visible)
        Assert.Empty(banco.Consulta("select * from tbAuditoria"))
    End Sub

    <Fact>
    Public Sub Login_SenhaErradaRecusadaESenhaCertaAbreOsCanais()
        banco.Executa("update config set layout = '3'")
        Dim principal As frmPrincipal = Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal
        Dim login As frmLogin = Global.ModuloSupervisor85.My.MyProject.Forms.frmLogin
        login.Show()
        Assert.Contains("admin", login.ddlUsuarios.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        banco.Executa("update usuarios set ramal = '201', telefone = '1133;1144' where usuario = 'admin'")
        login.ddlUsuarios.SelectedItem = "admin"

        login.txtSenha.Text = "errada"
        ' With a wrong password, the refusal comes as a dialog containing "Senha inválida". No
        ' user is recorded and the login window stays visible.
        Dim dialogos As List(Of String) = RespondeDialogos(Sub() login.cmdOk.PerformClick())
        Assert.Contains(dialogos, Function(d) d.Contains("Senha inválida"))
        Assert.Equal("", modDefinicoes.usuarioLogado)
        Assert.True(login.Visible)

        ' This succeeds only because the test database's admin accepts an empty password entry.
        login.txtSenha.Text = ""
        login.cmdOk.PerformClick()
        Assert.Equal("admin", modDefinicoes.usuarioLogado)
        Assert.True(principal.Enabled)
        Assert.Equal("Usuário: admin", principal.Status01.Text)
        ' The count is 1 because only this instance has registered as a supervisor.
        Assert.Equal("(Supervisores:1 )", principal.Status02.Text)
        Assert.Equal(3, principal.FlowLayoutPanel1.Controls.Count)
        Assert.Equal({"201"}, ListaDeRamalBloqueio.ToArray())
        Assert.Equal({"1133", "1144"}, ListaDeTelefoneBloqueio.ToArray())
        Assert.Equal("admin", New modINI.IniFile(ini).GetString("Session", "LoginName", ""))
    End Sub

    <Fact>
    Public Sub Admin_NoSqlServerCriadoPeloSegundoInsertQuandoOPrimeiroFalha()
        ' A users table that requires the name, which the first SQL Server insert leaves out.
        banco.Executa("drop table usuarios; create table usuarios (id INTEGER PRIMARY KEY AUTOINCREMENT, nome TEXT NOT NULL, usuario TEXT, senha TEXT, " &
                      "baixar_ligacoes bit, configurar bit, configurar_pas bit, excluir_ligacoes bit, listar_contatos bit, visualizar_contatos bit, visualizar_relatorios bit, ramal TEXT, telefone TEXT)")
        ' The database type is switched to SQL Server just for the admin check. The Finally block
        ' restores it even if the call throws, so later tests keep the original type.
        Dim tipo As String = Preferencias.TipoDatabase
        Preferencias.TipoDatabase = tipoBanco.MSSqlServer
        Try
            Global.ModuloSupervisor85.My.MyProject.Forms.frmLogin.fnAlteraConfereAdmin()
        Finally
            Preferencias.TipoDatabase = tipo
        End Try
        ' The first insert fails on the NOT NULL name column created above. The admin row can only
        ' exist if the fallback insert ran, and that insert supplies this name.
        Assert.Equal("Usuario administrador", banco.Consulta("select nome from usuarios where usuario = 'admin'").Single())
    End Sub

    <Fact>
    Public Sub Config_GravarDizQueGravou()
        ' Two separate clsConfig instances are used, so the read-back proves the value was stored,
        ' not merely kept in an object.
        Assert.True(New clsConfig().fnSalvaConfig("config", "CAMINHO", "/srv/gravador"))
        Assert.Equal("/srv/gravador", New clsConfig().fnObtemConfig("config", "CAMINHO"))
    End Sub

    <Fact>
    Public Sub Assistente_UsuarioNovoComPermissaoDeBaixar()
        Dim assistente As frmAssistente = Global.ModuloSupervisor85.My.MyProject.Forms.frmAssistente
        assistente.Show()
        Chama(assistente, "cmdNovo_Click", Nothing, EventArgs.Empty)
        assistente.txtLogin.Text = "ana"
        assistente.txtSenha.Text = "123"
        assistente.txtNome.Text = "Ana Souza"
        Assert.Contains(RespondeDialogos(Sub() Chama(assistente, "cmdGravar_Click", Nothing, EventArgs.Empty)), Function(d) d.Contains("Registro gravado com sucesso!."))
        ' The stored password is the result of fnPegaValorHash on the typed text, not the text
        ' itself.
        Assert.Equal(fnPegaValorHash("123"), banco.Consulta("select senha from usuarios where usuario = 'ana'").Single())

        Assert.False(fnVerificaPermissaoUsuario("baixar_ligacoes", "ana"))
        ' The user list is reloaded so the newly saved "ana" can be selected.
        assistente.fnCarregaDDLUsuarios()
        assistente.ddlUsuarios.SelectedItem = "ana"
        assistente.chkBaixar_ligacoes.Checked = True
        Assert.True(fnVerificaPermissaoUsuario("baixar_ligacoes", "ana"))
        Assert.False(fnVerificaPermissaoUsuario("excluir_ligacoes", "ana"))
    End Sub

    <Fact>
    Public Sub Canais_DoLayoutCompletadosNoPasSemRepetirNoSegundoLogin()
        ' An existing row for channel 1 with its own name and type must survive channel creation
        ' unchanged.
        banco.Executa("insert into pas (Pa, Nome_pa, Tipo) values (1, 'Recepção', 6)")
        sbConfiguraPas(3)
        Dim principal As frmPrincipal = Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal
        principal.fnCriaCanais()
        ' The second call must add neither tiles nor rows. There stay exactly three, with the
        ' missing channels named "Canal 02" and "Canal 03" and the existing row kept as is.
        principal.fnCriaCanais()
        Assert.Equal(3, principal.FlowLayoutPanel1.Controls.Count)
        Assert.Equal({"Recepção", "Canal 02", "Canal 03"}, banco.Consulta("select Nome_pa from pas order by Pa").Cast(Of String)())
        Assert.Equal("Recepção", principal.fnObtemCanal(1).fnObtemNomeDoCanal())
        Assert.Equal(6, principal.fnObtemCanal(1).TipoSelecionado)
        ' canalStatus is indexed by the channel number itself, so index 3 is the third channel.
        Assert.Equal("Canal 03", canalStatus(3).nome)
    End Sub

    <Fact>
    Public Sub Canais_RenomearETrocarTipoFicamNoPas()
        sbConfiguraPas(2)
        Dim principal As frmPrincipal = Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal
        principal.fnCriaCanais()
        Dim tile As Canal.clsCanal = principal.fnObtemCanal(2)
        RespondeDialogos(Sub() Chama(tile, "AlterarNomeToolStripMenuItem_Click", Nothing, EventArgs.Empty), "Atendimento")
        Chama(tile, "RamalToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Atendimento", banco.Consulta("select Nome_pa from pas where Pa = 2").Single())
        Assert.Equal(3L, CLng(banco.Consulta("select Tipo from pas where Pa = 2").Single()))
        Assert.Equal("Atendimento", canalStatus(2).nome)
    End Sub

    <Fact>
    Public Sub Recepcao_LinhaDeEstadoAtualizaOCanalEOContato()
        banco.Executa("insert into contatos (nome, fone1) values ('Maria', '(11) 3322-4455')")
        sbConfiguraPas(2)
        Dim principal As frmPrincipal = Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal
        principal.Show()
        principal.fnCriaCanais()
        Assert.True(principal.fnConfiguraRecepcaoProtocolos())
        ' Configuring reception registered one supervisors row. Its Porta is the UDP port that
        ' state lines must be sent to.
        Dim porta As Integer = CInt(banco.Consulta("select Porta from supervisores").Single())
        Using udp As New Net.Sockets.UdpClient()
            Dim linha() As Byte = Text.Encoding.UTF8.GetBytes("2;ocupado;1133224455;201;;0002x.wav;1")
            udp.Send(linha, linha.Length, "127.0.0.1", porta)
            Assert.True(Espera(Function() principal.fnObtemCanal(2).TipoSelecionado = 1))
            Assert.Equal("1133224455", canalStatus(2).bina)
            Assert.Equal("201", canalStatus(2).ramal)
            Assert.Equal("Maria", principal.fnObtemContatoDoNumero(canalStatus(2).bina))
            linha = Text.Encoding.UTF8.GetBytes("2;livre;;201;;;1")
            udp.Send(linha, linha.Length, "127.0.0.1", porta)
            Assert.True(Espera(Function() principal.fnObtemCanal(2).TipoSelecionado = 0))
        End Using
    End Sub

    <Fact>
    Public Sub Recepcao_SegundoSupervisorTomaOutraPorta()
        sbConfiguraPas(2)
        Assert.True(Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal.fnConfiguraRecepcaoProtocolos())
        Dim segundo As New frmPrincipal()
        Try
            Assert.True(segundo.fnConfiguraRecepcaoProtocolos())
            Dim portas As List(Of Object) = banco.Consulta("select Porta from supervisores")
            Assert.Equal(2, portas.Select(Function(p) CInt(p)).Distinct().Count())
        Finally
            ' The cleanup runs in Finally so the second instance's receiver, supervisors row and
            ' window are released even when an assertion fails.
            Chama(segundo, "fnParaRecepcao")
            segundo.fnRemoveHost()
            segundo.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LinhaDeEstado_ForaDoFormatoEhIgnorada()
        Dim principal As frmPrincipal = Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal
        ' A return of 0 means the line was rejected. This happens for a non-numeric channel, for a
        ' line with too few fields, and for channel 301.
        Assert.Equal(0, principal.fnProcessaEstado("x;ocupado;1;2;;a;1"))
        Assert.Equal(0, principal.fnProcessaEstado("2;ocupado;1133"))
        Assert.Equal(0, principal.fnProcessaEstado("301;ocupado;1;2;;a;1"))
        Assert.Equal(7, principal.fnProcessaEstado("7;DESCONECTADO;;;Joana;;0" & vbCrLf))
        Assert.Equal("desconectado", canalStatus(7).estado)
        Assert.Equal("Joana", canalStatus(7).nome)
    End Sub

    <Fact>
    Public Sub Supervisores_ComandoListaEFecharRemoveALinha()
        Dim principal As frmPrincipal = Global.ModuloSupervisor85.My.MyProject.Forms.frmPrincipal
        Assert.True(principal.fnConfiguraRecepcaoProtocolos())
        Assert.Equal(1, principal.fnContaSupervisores())
        Assert.True(fnExecComando("supervisores"))
        Dim porta As String = CStr(banco.Consulta("select Porta from supervisores").Single())
        ' The "supervisores" command writes one line per supervisor to TextBox1: IP, then machine
        ' name joined to the port with '_', then the port, separated by tabs.
        Assert.Contains(ipPrimario & vbTab & Environment.MachineName & "_" & porta & vbTab & porta, principal.TextBox1.Text)
        principal.fnRemoveHost()
        Assert.Equal(0, principal.fnContaSupervisores())
    End Sub
End Class

Public Class AssistenteTests
    Implements IDisposable

    Private ReadOnly banco As New BancoDeTeste()

    Public Sub Dispose() Implements IDisposable.Dispose
        banco.Dispose()
    End Sub

    <Fact>
    Public Sub Aplicar_CriaAsTabelasQueFaltamEGravaOsCanais()
        banco.Executa("drop table tbAcRamal; drop table tbEmail")
        Dim assistente As frmAssistente = Global.ModuloSupervisor85.My.MyProject.Forms.frmAssistente
        assistente.Show()
        ' The line-count list holds Long values, and a boxed Integer 5 would not equal the boxed
        ' Long 5L. So the item must be selected as 5L.
        assistente.ddlQtdLinhas.SelectedItem = 5L
        ' Switching from page 8 to page 9 is the step that applies the wizard's choices. It writes
        ' the layout and creates any missing tables.
        Chama(assistente, "Wizard1_AfterSwitchPages", assistente.Wizard1, New CristiPotlog.Controls.Wizard.AfterSwitchPagesEventArgs(8, 9))
        Assert.Equal("5", banco.Consulta("select layout from config").Single())
        Assert.Empty(banco.Consulta("select id, idusuario, ramal, telefone, canal from tbAcRamal"))
        Assert.Empty(banco.Consulta("select id, idusuario, email, senha, smtp from tbEmail"))
    End Sub

    <Fact>
    Public Sub ScriptDoSqlServer_CriaOArquivoNaPastaDoArquivoDeDados()
        Dim script As String = IO.Path.Combine(banco.Pasta, "gn.sql")
        IO.File.WriteAllText(script, "FILENAME = 'd:\lansaro\lansaro.mdf', FILENAME = 'd:\lansaro\lansaro_log.ldf'")
        Dim assistente As frmAssistente = Global.ModuloSupervisor85.My.MyProject.Forms.frmAssistente
        assistente.txtArquivoDeDados.Text = banco.Pasta & "\lansaro.mdf"
        ' Both FILENAME paths in the script are redirected to the folder of the chosen data file.
        ' The data and log file names stay the same.
        Assert.True(assistente.fnAlteraScript(script))
        Assert.Equal("FILENAME = '" & banco.Pasta & "\lansaro.mdf', FILENAME = '" & banco.Pasta & "\lansaro_log.ldf'", IO.File.ReadAllText(script))
    End Sub

    <Fact>
    Public Sub Reparar_CompactaOArquivoDeDadosNoLugar()
        ' A roughly 200000-byte table is filled and then dropped, which leaves free space in the
        ' file for compaction to reclaim.
        banco.Executa("insert into contatos (nome) values ('Maria'); create table lixo (x); insert into lixo values (randomblob(200000)); drop table lixo")
        Dim antes As Long = New IO.FileInfo(banco.Arquivo).Length
        Dim assistente As frmAssistente = Global.ModuloSupervisor85.My.MyProject.Forms.frmAssistente
        Assert.True(assistente.fixmdb(modDefinicoes.ArquivoDeDados))
        Assert.True(New IO.FileInfo(banco.Arquivo).Length < antes)
        Assert.Equal("Maria", banco.Consulta("select nome from contatos").Single())
        ' Only the data file may remain in the folder. Any working copy made while compacting must
        ' be gone, and the compacted data must sit at the original path.
        Assert.Single(IO.Directory.GetFiles(banco.Pasta))
    End Sub
End Class
