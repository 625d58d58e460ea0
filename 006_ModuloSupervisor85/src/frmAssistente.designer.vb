Partial Class frmAssistente
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssistente))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdVerificar = New System.Windows.Forms.Button
        Me.ddlQtdLinhas = New System.Windows.Forms.ComboBox
        Me.txtSenha = New System.Windows.Forms.TextBox
        Me.txtLogin = New System.Windows.Forms.TextBox
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.btnAbrirArquivo = New System.Windows.Forms.Button
        Me.txtArquivoDeDados = New System.Windows.Forms.TextBox
        Me.chkAvisoBina = New System.Windows.Forms.CheckBox
        Me.chkIniciaComWindows = New System.Windows.Forms.CheckBox
        Me.chkJanelaFundoTransparente = New System.Windows.Forms.CheckBox
        Me.chkCopiarAntesDeTocar = New System.Windows.Forms.CheckBox
        Me.chkDigitarManualmente = New System.Windows.Forms.CheckBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.WizardPage1 = New CristiPotlog.Controls.WizardPage
        Me.Wizard1 = New CristiPotlog.Controls.Wizard
        Me.BloqueioNumero = New CristiPotlog.Controls.WizardPage
        Me.Groupbox = New System.Windows.Forms.GroupBox
        Me.cmdRemoverBloqueio = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmdAplicarBloqueioUsuario = New System.Windows.Forms.Button
        Me.ddlUsuarioBloqueio = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtTelefoneBloqueio = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtRamalBloqueio = New System.Windows.Forms.TextBox
        Me.dtGridUsuarioBloqueio = New System.Windows.Forms.DataGridView
        Me.ConfigPermissao = New CristiPotlog.Controls.WizardPage
        Me.chkConfigurar = New System.Windows.Forms.CheckBox
        Me.chkVisualizar_contatos = New System.Windows.Forms.CheckBox
        Me.chkBaixar_ligacoes = New System.Windows.Forms.CheckBox
        Me.chkExcluir_ligacoes = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkVisualizar_relatorios = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ddlUsuarios = New System.Windows.Forms.ComboBox
        Me.EditaUsuarios = New CristiPotlog.Controls.WizardPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdExcluir = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.cmdGravar = New System.Windows.Forms.Button
        Me.cmdNovo = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblNome = New System.Windows.Forms.Label
        Me.ConfigCanais = New CristiPotlog.Controls.WizardPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblQuantidadeDeLinhas = New System.Windows.Forms.Label
        Me.Login = New CristiPotlog.Controls.WizardPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSenhaConfiguração = New System.Windows.Forms.TextBox
        Me.ddlLoginUsuarios = New System.Windows.Forms.ComboBox
        Me.EscolhaServidorSqlServer = New CristiPotlog.Controls.WizardPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblPesquisarServidoresRede = New System.Windows.Forms.Label
        Me.ddlListaServidores = New System.Windows.Forms.ComboBox
        Me.cmdVerificaConexao = New System.Windows.Forms.Button
        Me.lblSelecioneUmServidorNaLista = New System.Windows.Forms.Label
        Me.lblOperacaoAtual = New System.Windows.Forms.Label
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.ConfigDiretorio = New CristiPotlog.Controls.WizardPage
        Me.PgrReparar = New System.Windows.Forms.ProgressBar
        Me.lblReparar = New System.Windows.Forms.Label
        Me.lblCaminhoDoArquivoDeDados = New System.Windows.Forms.Label
        Me.Bemvindo = New CristiPotlog.Controls.WizardPage
        Me.ConfigInstancia = New CristiPotlog.Controls.WizardPage
        Me.lblNomeInstancia = New System.Windows.Forms.Label
        Me.lblInfoNomeInstancia = New System.Windows.Forms.Label
        Me.txtNomeInstancia = New System.Windows.Forms.TextBox
        Me.chkAtivaInstancia = New System.Windows.Forms.CheckBox
        Me.AplicandoConfiguracoes = New CristiPotlog.Controls.WizardPage
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Finalizado = New CristiPotlog.Controls.WizardPage
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Wizard1.SuspendLayout()
        Me.BloqueioNumero.SuspendLayout()
        Me.Groupbox.SuspendLayout()
        CType(Me.dtGridUsuarioBloqueio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConfigPermissao.SuspendLayout()
        Me.EditaUsuarios.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConfigCanais.SuspendLayout()
        Me.Login.SuspendLayout()
        Me.EscolhaServidorSqlServer.SuspendLayout()
        Me.ConfigDiretorio.SuspendLayout()
        Me.ConfigInstancia.SuspendLayout()
        Me.AplicandoConfiguracoes.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Assistente"
        '
        'cmdVerificar
        '
        Me.cmdVerificar.Location = New System.Drawing.Point(337, 146)
        Me.cmdVerificar.Name = "cmdVerificar"
        Me.cmdVerificar.Size = New System.Drawing.Size(75, 23)
        Me.cmdVerificar.TabIndex = 16
        Me.cmdVerificar.Text = "Verificar"
        Me.ToolTip1.SetToolTip(Me.cmdVerificar, "Clique aqui para verificar se o usuário informado confere.")
        Me.cmdVerificar.UseVisualStyleBackColor = True
        '
        'ddlQtdLinhas
        '
        Me.ddlQtdLinhas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlQtdLinhas.FormattingEnabled = True
        Me.ddlQtdLinhas.Location = New System.Drawing.Point(228, 88)
        Me.ddlQtdLinhas.Name = "ddlQtdLinhas"
        Me.ddlQtdLinhas.Size = New System.Drawing.Size(121, 21)
        Me.ddlQtdLinhas.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.ddlQtdLinhas, "Selecione a um número de acordo com as linhas que são gravadas. Ex. 4")
        '
        'txtSenha
        '
        Me.txtSenha.Location = New System.Drawing.Point(124, 31)
        Me.txtSenha.MaxLength = 50
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(97, 20)
        Me.txtSenha.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSenha, "Senha pessoal do usuário, para configurar sem senha, deixe em branco.")
        '
        'txtLogin
        '
        Me.txtLogin.Location = New System.Drawing.Point(6, 31)
        Me.txtLogin.MaxLength = 50
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(112, 20)
        Me.txtLogin.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtLogin, "Apelido, login ou um nome simples. Ex. Jorge")
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(6, 72)
        Me.txtNome.MaxLength = 250
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(215, 20)
        Me.txtNome.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtNome, "Nome do usuário para facilitar a identificação.")
        '
        'btnAbrirArquivo
        '
        Me.btnAbrirArquivo.Image = My.Resources.Resources.folder
        Me.btnAbrirArquivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAbrirArquivo.Location = New System.Drawing.Point(390, 160)
        Me.btnAbrirArquivo.Name = "btnAbrirArquivo"
        Me.btnAbrirArquivo.Size = New System.Drawing.Size(114, 43)
        Me.btnAbrirArquivo.TabIndex = 5
        Me.btnAbrirArquivo.Text = "Selecionar..."
        Me.btnAbrirArquivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnAbrirArquivo, "Clique aqui para selecionar um arquivo facilmente...")
        Me.btnAbrirArquivo.UseVisualStyleBackColor = True
        '
        'txtArquivoDeDados
        '
        Me.txtArquivoDeDados.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtArquivoDeDados.Location = New System.Drawing.Point(15, 172)
        Me.txtArquivoDeDados.Name = "txtArquivoDeDados"
        Me.txtArquivoDeDados.ReadOnly = True
        Me.txtArquivoDeDados.Size = New System.Drawing.Size(369, 20)
        Me.txtArquivoDeDados.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtArquivoDeDados, "Exemplo: d:\gravador\gravador.mdb")
        '
        'chkAvisoBina
        '
        Me.chkAvisoBina.AutoSize = True
        Me.chkAvisoBina.Location = New System.Drawing.Point(16, 166)
        Me.chkAvisoBina.Name = "chkAvisoBina"
        Me.chkAvisoBina.Size = New System.Drawing.Size(225, 17)
        Me.chkAvisoBina.TabIndex = 18
        Me.chkAvisoBina.Text = "Habilitar aviso de nova chamada recebida"
        Me.ToolTip1.SetToolTip(Me.chkAvisoBina, "Mostra o recebimento de nova chamada com balão de aviso.")
        Me.chkAvisoBina.UseVisualStyleBackColor = True
        '
        'chkIniciaComWindows
        '
        Me.chkIniciaComWindows.AutoSize = True
        Me.chkIniciaComWindows.Location = New System.Drawing.Point(297, 166)
        Me.chkIniciaComWindows.Name = "chkIniciaComWindows"
        Me.chkIniciaComWindows.Size = New System.Drawing.Size(170, 17)
        Me.chkIniciaComWindows.TabIndex = 19
        Me.chkIniciaComWindows.Text = "Habilitar iniciar com o windows"
        Me.ToolTip1.SetToolTip(Me.chkIniciaComWindows, "Inicia este software com o windows ao iniciar sessão.")
        Me.chkIniciaComWindows.UseVisualStyleBackColor = True
        Me.chkIniciaComWindows.Visible = False
        '
        'chkJanelaFundoTransparente
        '
        Me.chkJanelaFundoTransparente.AutoSize = True
        Me.chkJanelaFundoTransparente.Location = New System.Drawing.Point(16, 189)
        Me.chkJanelaFundoTransparente.Name = "chkJanelaFundoTransparente"
        Me.chkJanelaFundoTransparente.Size = New System.Drawing.Size(202, 17)
        Me.chkJanelaFundoTransparente.TabIndex = 20
        Me.chkJanelaFundoTransparente.Text = "Habilitar janela de fundo transparente"
        Me.ToolTip1.SetToolTip(Me.chkJanelaFundoTransparente, "Se marcado, quando se abre uma janela sobre outra, a do fundo permanece transpare" & _
                "nte e a de cima fica em evidência")
        Me.chkJanelaFundoTransparente.UseVisualStyleBackColor = True
        '
        'chkCopiarAntesDeTocar
        '
        Me.chkCopiarAntesDeTocar.AutoSize = True
        Me.chkCopiarAntesDeTocar.Location = New System.Drawing.Point(15, 212)
        Me.chkCopiarAntesDeTocar.Name = "chkCopiarAntesDeTocar"
        Me.chkCopiarAntesDeTocar.Size = New System.Drawing.Size(195, 17)
        Me.chkCopiarAntesDeTocar.TabIndex = 21
        Me.chkCopiarAntesDeTocar.Text = "Copiar arquivo antes da reprodução"
        Me.ToolTip1.SetToolTip(Me.chkCopiarAntesDeTocar, "Se marcado, sempre copiará o arquivo antes de tocar, esta funcionalidade é indica" & _
                "da para redes com alta taxa de transferência (throughput)")
        Me.chkCopiarAntesDeTocar.UseVisualStyleBackColor = True
        '
        'chkDigitarManualmente
        '
        Me.chkDigitarManualmente.AutoSize = True
        Me.chkDigitarManualmente.Location = New System.Drawing.Point(15, 198)
        Me.chkDigitarManualmente.Name = "chkDigitarManualmente"
        Me.chkDigitarManualmente.Size = New System.Drawing.Size(130, 17)
        Me.chkDigitarManualmente.TabIndex = 6
        Me.chkDigitarManualmente.Text = "Informar manualmente"
        Me.ToolTip1.SetToolTip(Me.chkDigitarManualmente, "Clique aqui para informar manualmente no caso de não ser possível" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " selecionar o arquivo de dados através do botão ""Selecionar...""" & _
                ".")
        Me.chkDigitarManualmente.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "mdb"
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Arquivo de dados access|*.mdb|Arquivo de dados sqlserver|*.mdf"
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'WizardPage1
        '
        Me.WizardPage1.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.Size = New System.Drawing.Size(547, 243)
        Me.WizardPage1.TabIndex = 3
        '
        'Wizard1
        '
        Me.Wizard1.Controls.Add(Me.Bemvindo)
        Me.Wizard1.Controls.Add(Me.ConfigDiretorio)
        Me.Wizard1.Controls.Add(Me.EscolhaServidorSqlServer)
        Me.Wizard1.Controls.Add(Me.Login)
        Me.Wizard1.Controls.Add(Me.ConfigCanais)
        Me.Wizard1.Controls.Add(Me.EditaUsuarios)
        Me.Wizard1.Controls.Add(Me.ConfigPermissao)
        Me.Wizard1.Controls.Add(Me.BloqueioNumero)
        Me.Wizard1.Controls.Add(Me.ConfigInstancia)
        Me.Wizard1.Controls.Add(Me.AplicandoConfiguracoes)
        Me.Wizard1.Controls.Add(Me.Finalizado)
        Me.Wizard1.HeaderImage = My.Resources.Resources.db
        Me.Wizard1.Location = New System.Drawing.Point(0, 0)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.Pages.AddRange(New CristiPotlog.Controls.WizardPage() {Me.Bemvindo, Me.ConfigDiretorio, Me.EscolhaServidorSqlServer, Me.Login, Me.ConfigCanais, Me.EditaUsuarios, Me.ConfigPermissao, Me.BloqueioNumero, Me.ConfigInstancia, Me.AplicandoConfiguracoes, Me.Finalizado})
        Me.Wizard1.Size = New System.Drawing.Size(547, 294)
        Me.Wizard1.TabIndex = 2
        Me.Wizard1.WelcomeImage = My.Resources.Resources.AudioFoneFolder164x248
        '
        'BloqueioNumero
        '
        Me.BloqueioNumero.AccessibleDescription = ""
        Me.BloqueioNumero.Controls.Add(Me.Groupbox)
        Me.BloqueioNumero.Controls.Add(Me.dtGridUsuarioBloqueio)
        Me.BloqueioNumero.Description = "Informe os números (ramais ou telefones) que o usuário específico não pode visua" & _
            "lizar no relatório de ligações."
        Me.BloqueioNumero.Location = New System.Drawing.Point(0, 0)
        Me.BloqueioNumero.Name = "BloqueioNumero"
        Me.BloqueioNumero.Size = New System.Drawing.Size(547, 246)
        Me.BloqueioNumero.TabIndex = 21
        Me.BloqueioNumero.Title = "Opcional:  Bloqueio de números por usuários"
        '
        'Groupbox
        '
        Me.Groupbox.Controls.Add(Me.cmdRemoverBloqueio)
        Me.Groupbox.Controls.Add(Me.Label10)
        Me.Groupbox.Controls.Add(Me.cmdAplicarBloqueioUsuario)
        Me.Groupbox.Controls.Add(Me.ddlUsuarioBloqueio)
        Me.Groupbox.Controls.Add(Me.Label13)
        Me.Groupbox.Controls.Add(Me.txtTelefoneBloqueio)
        Me.Groupbox.Controls.Add(Me.Label12)
        Me.Groupbox.Controls.Add(Me.txtRamalBloqueio)
        Me.Groupbox.Location = New System.Drawing.Point(12, 74)
        Me.Groupbox.Name = "Groupbox"
        Me.Groupbox.Size = New System.Drawing.Size(523, 65)
        Me.Groupbox.TabIndex = 20
        Me.Groupbox.TabStop = False
        Me.Groupbox.Text = "Infome os números de bloqueio"
        '
        'cmdRemoverBloqueio
        '
        Me.cmdRemoverBloqueio.Enabled = False
        Me.cmdRemoverBloqueio.Location = New System.Drawing.Point(437, 36)
        Me.cmdRemoverBloqueio.Name = "cmdRemoverBloqueio"
        Me.cmdRemoverBloqueio.Size = New System.Drawing.Size(63, 23)
        Me.cmdRemoverBloqueio.TabIndex = 20
        Me.cmdRemoverBloqueio.Text = "Remover"
        Me.cmdRemoverBloqueio.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(14, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(123, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Selecione o usuário:"
        '
        'cmdAplicarBloqueioUsuario
        '
        Me.cmdAplicarBloqueioUsuario.Location = New System.Drawing.Point(368, 36)
        Me.cmdAplicarBloqueioUsuario.Name = "cmdAplicarBloqueioUsuario"
        Me.cmdAplicarBloqueioUsuario.Size = New System.Drawing.Size(63, 23)
        Me.cmdAplicarBloqueioUsuario.TabIndex = 19
        Me.cmdAplicarBloqueioUsuario.Text = "Adicionar"
        Me.cmdAplicarBloqueioUsuario.UseVisualStyleBackColor = True
        '
        'ddlUsuarioBloqueio
        '
        Me.ddlUsuarioBloqueio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlUsuarioBloqueio.FormattingEnabled = True
        Me.ddlUsuarioBloqueio.Location = New System.Drawing.Point(17, 36)
        Me.ddlUsuarioBloqueio.Name = "ddlUsuarioBloqueio"
        Me.ddlUsuarioBloqueio.Size = New System.Drawing.Size(128, 21)
        Me.ddlUsuarioBloqueio.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(259, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Telefone:"
        '
        'txtTelefoneBloqueio
        '
        Me.txtTelefoneBloqueio.Location = New System.Drawing.Point(262, 37)
        Me.txtTelefoneBloqueio.Name = "txtTelefoneBloqueio"
        Me.txtTelefoneBloqueio.Size = New System.Drawing.Size(100, 20)
        Me.txtTelefoneBloqueio.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(183, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Ramal DDR:"
        '
        'txtRamalBloqueio
        '
        Me.txtRamalBloqueio.Location = New System.Drawing.Point(186, 37)
        Me.txtRamalBloqueio.Name = "txtRamalBloqueio"
        Me.txtRamalBloqueio.Size = New System.Drawing.Size(58, 20)
        Me.txtRamalBloqueio.TabIndex = 0
        '
        'dtGridUsuarioBloqueio
        '
        Me.dtGridUsuarioBloqueio.AllowUserToAddRows = False
        Me.dtGridUsuarioBloqueio.AllowUserToDeleteRows = False
        Me.dtGridUsuarioBloqueio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtGridUsuarioBloqueio.Location = New System.Drawing.Point(198, 145)
        Me.dtGridUsuarioBloqueio.MultiSelect = False
        Me.dtGridUsuarioBloqueio.Name = "dtGridUsuarioBloqueio"
        Me.dtGridUsuarioBloqueio.ReadOnly = True
        Me.dtGridUsuarioBloqueio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dtGridUsuarioBloqueio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtGridUsuarioBloqueio.Size = New System.Drawing.Size(337, 95)
        Me.dtGridUsuarioBloqueio.TabIndex = 18
        '
        'ConfigPermissao
        '
        Me.ConfigPermissao.Controls.Add(Me.chkConfigurar)
        Me.ConfigPermissao.Controls.Add(Me.chkVisualizar_contatos)
        Me.ConfigPermissao.Controls.Add(Me.chkBaixar_ligacoes)
        Me.ConfigPermissao.Controls.Add(Me.chkExcluir_ligacoes)
        Me.ConfigPermissao.Controls.Add(Me.Label2)
        Me.ConfigPermissao.Controls.Add(Me.chkVisualizar_relatorios)
        Me.ConfigPermissao.Controls.Add(Me.Label1)
        Me.ConfigPermissao.Controls.Add(Me.ddlUsuarios)
        Me.ConfigPermissao.Description = "Configure a permissão individual de cada usuário."
        Me.ConfigPermissao.Location = New System.Drawing.Point(0, 0)
        Me.ConfigPermissao.Name = "ConfigPermissao"
        Me.ConfigPermissao.Size = New System.Drawing.Size(547, 246)
        Me.ConfigPermissao.TabIndex = 16
        Me.ConfigPermissao.Title = "Passo 6/6 - Configuração de permissões e acesso."
        '
        'chkConfigurar
        '
        Me.chkConfigurar.AutoSize = True
        Me.chkConfigurar.Location = New System.Drawing.Point(216, 196)
        Me.chkConfigurar.Name = "chkConfigurar"
        Me.chkConfigurar.Size = New System.Drawing.Size(216, 17)
        Me.chkConfigurar.TabIndex = 8
        Me.chkConfigurar.Text = "O usuário pode modificar configurações."
        Me.chkConfigurar.UseVisualStyleBackColor = True
        '
        'chkVisualizar_contatos
        '
        Me.chkVisualizar_contatos.AutoSize = True
        Me.chkVisualizar_contatos.Location = New System.Drawing.Point(216, 173)
        Me.chkVisualizar_contatos.Name = "chkVisualizar_contatos"
        Me.chkVisualizar_contatos.Size = New System.Drawing.Size(193, 17)
        Me.chkVisualizar_contatos.TabIndex = 6
        Me.chkVisualizar_contatos.Text = "O usuário pode pesquisar contatos."
        Me.chkVisualizar_contatos.UseVisualStyleBackColor = True
        '
        'chkBaixar_ligacoes
        '
        Me.chkBaixar_ligacoes.AutoSize = True
        Me.chkBaixar_ligacoes.Location = New System.Drawing.Point(216, 150)
        Me.chkBaixar_ligacoes.Name = "chkBaixar_ligacoes"
        Me.chkBaixar_ligacoes.Size = New System.Drawing.Size(174, 17)
        Me.chkBaixar_ligacoes.TabIndex = 5
        Me.chkBaixar_ligacoes.Text = "O usuário pode salvar ligações."
        Me.chkBaixar_ligacoes.UseVisualStyleBackColor = True
        '
        'chkExcluir_ligacoes
        '
        Me.chkExcluir_ligacoes.AutoSize = True
        Me.chkExcluir_ligacoes.Location = New System.Drawing.Point(216, 127)
        Me.chkExcluir_ligacoes.Name = "chkExcluir_ligacoes"
        Me.chkExcluir_ligacoes.Size = New System.Drawing.Size(173, 17)
        Me.chkExcluir_ligacoes.TabIndex = 4
        Me.chkExcluir_ligacoes.Text = "O usuário pode excluir ligações"
        Me.chkExcluir_ligacoes.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(213, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 26)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Marque as funcionalidades que o usuário" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "selecionado pode acess" & _
            "ar:"
        '
        'chkVisualizar_relatorios
        '
        Me.chkVisualizar_relatorios.AutoSize = True
        Me.chkVisualizar_relatorios.Location = New System.Drawing.Point(216, 104)
        Me.chkVisualizar_relatorios.Name = "chkVisualizar_relatorios"
        Me.chkVisualizar_relatorios.Size = New System.Drawing.Size(191, 17)
        Me.chkVisualizar_relatorios.TabIndex = 2
        Me.chkVisualizar_relatorios.Text = "O usuário pode pesquisar ligações."
        Me.chkVisualizar_relatorios.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Selecione o usuário:"
        '
        'ddlUsuarios
        '
        Me.ddlUsuarios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlUsuarios.FormattingEnabled = True
        Me.ddlUsuarios.Location = New System.Drawing.Point(12, 89)
        Me.ddlUsuarios.Name = "ddlUsuarios"
        Me.ddlUsuarios.Size = New System.Drawing.Size(143, 21)
        Me.ddlUsuarios.TabIndex = 0
        '
        'EditaUsuarios
        '
        Me.EditaUsuarios.Controls.Add(Me.Label5)
        Me.EditaUsuarios.Controls.Add(Me.GroupBox1)
        Me.EditaUsuarios.Description = "Crie ou edite os usuários que irão utilizar o Supervisor."
        Me.EditaUsuarios.Location = New System.Drawing.Point(0, 0)
        Me.EditaUsuarios.Name = "EditaUsuarios"
        Me.EditaUsuarios.Size = New System.Drawing.Size(547, 246)
        Me.EditaUsuarios.TabIndex = 17
        Me.EditaUsuarios.Title = "Passo 5/6 - Usuários"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(10, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(334, 34)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Clique em ""Novo"" para criar novo usuário " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ou clique na lista para altera" & _
            "r um usuário registrado"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdExcluir)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Controls.Add(Me.cmdGravar)
        Me.GroupBox1.Controls.Add(Me.cmdNovo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtSenha)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtLogin)
        Me.GroupBox1.Controls.Add(Me.lblNome)
        Me.GroupBox1.Controls.Add(Me.txtNome)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 102)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(522, 137)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'cmdExcluir
        '
        Me.cmdExcluir.Location = New System.Drawing.Point(99, 108)
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Size = New System.Drawing.Size(51, 23)
        Me.cmdExcluir.TabIndex = 18
        Me.cmdExcluir.Text = "Excluir"
        Me.cmdExcluir.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(227, 8)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(291, 126)
        Me.DataGridView1.TabIndex = 17
        '
        'cmdGravar
        '
        Me.cmdGravar.Location = New System.Drawing.Point(156, 108)
        Me.cmdGravar.Name = "cmdGravar"
        Me.cmdGravar.Size = New System.Drawing.Size(65, 23)
        Me.cmdGravar.TabIndex = 16
        Me.cmdGravar.Text = "Aplicar"
        Me.cmdGravar.UseVisualStyleBackColor = True
        '
        'cmdNovo
        '
        Me.cmdNovo.Location = New System.Drawing.Point(6, 108)
        Me.cmdNovo.Name = "cmdNovo"
        Me.cmdNovo.Size = New System.Drawing.Size(51, 23)
        Me.cmdNovo.TabIndex = 15
        Me.cmdNovo.Text = "Novo"
        Me.cmdNovo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(121, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Senha:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Login: (Apelido)"
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Location = New System.Drawing.Point(3, 56)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(110, 13)
        Me.lblNome.TabIndex = 10
        Me.lblNome.Text = "Descrição do usuário:"
        '
        'ConfigCanais
        '
        Me.ConfigCanais.Controls.Add(Me.chkCopiarAntesDeTocar)
        Me.ConfigCanais.Controls.Add(Me.chkJanelaFundoTransparente)
        Me.ConfigCanais.Controls.Add(Me.chkIniciaComWindows)
        Me.ConfigCanais.Controls.Add(Me.chkAvisoBina)
        Me.ConfigCanais.Controls.Add(Me.Panel1)
        Me.ConfigCanais.Controls.Add(Me.Label11)
        Me.ConfigCanais.Controls.Add(Me.ddlQtdLinhas)
        Me.ConfigCanais.Controls.Add(Me.lblQuantidadeDeLinhas)
        Me.ConfigCanais.Description = "Quantidade de canais ou linhas e configurações básicas."
        Me.ConfigCanais.Location = New System.Drawing.Point(0, 0)
        Me.ConfigCanais.Name = "ConfigCanais"
        Me.ConfigCanais.Size = New System.Drawing.Size(547, 246)
        Me.ConfigCanais.TabIndex = 14
        Me.ConfigCanais.Title = "Passo 4/6 - Canais"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Location = New System.Drawing.Point(15, 121)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(528, 4)
        Me.Panel1.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Outras opções"
        '
        'lblQuantidadeDeLinhas
        '
        Me.lblQuantidadeDeLinhas.AutoSize = True
        Me.lblQuantidadeDeLinhas.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.lblQuantidadeDeLinhas.Location = New System.Drawing.Point(12, 75)
        Me.lblQuantidadeDeLinhas.Name = "lblQuantidadeDeLinhas"
        Me.lblQuantidadeDeLinhas.Size = New System.Drawing.Size(210, 34)
        Me.lblQuantidadeDeLinhas.TabIndex = 12
        Me.lblQuantidadeDeLinhas.Text = "Indique a quantidade de canais " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "que o supervisor irá monitorar" & _
            ":"
        '
        'Login
        '
        Me.Login.Controls.Add(Me.cmdVerificar)
        Me.Login.Controls.Add(Me.Label8)
        Me.Login.Controls.Add(Me.Label6)
        Me.Login.Controls.Add(Me.Label7)
        Me.Login.Controls.Add(Me.txtSenhaConfiguração)
        Me.Login.Controls.Add(Me.ddlLoginUsuarios)
        Me.Login.Description = "Passo 3/6 - Para proseguir com a configuração, informe os dados de um usuário que p" & _
            "ossua permissão de configuração."
        Me.Login.Location = New System.Drawing.Point(0, 0)
        Me.Login.Name = "Login"
        Me.Login.Size = New System.Drawing.Size(547, 246)
        Me.Login.TabIndex = 18
        Me.Login.Title = "Acesso às configurações"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Info
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(13, 227)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(486, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Atenção, se esta for a primeira vez que estiver configurando, o usuário é Admin e" & _
            " a senha em branco."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(158, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Senha:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(158, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Usuário:"
        '
        'txtSenhaConfiguração
        '
        Me.txtSenhaConfiguração.Location = New System.Drawing.Point(210, 148)
        Me.txtSenhaConfiguração.Name = "txtSenhaConfiguração"
        Me.txtSenhaConfiguração.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenhaConfiguração.Size = New System.Drawing.Size(121, 20)
        Me.txtSenhaConfiguração.TabIndex = 11
        '
        'ddlLoginUsuarios
        '
        Me.ddlLoginUsuarios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlLoginUsuarios.FormattingEnabled = True
        Me.ddlLoginUsuarios.Location = New System.Drawing.Point(210, 121)
        Me.ddlLoginUsuarios.Name = "ddlLoginUsuarios"
        Me.ddlLoginUsuarios.Size = New System.Drawing.Size(121, 21)
        Me.ddlLoginUsuarios.TabIndex = 12
        '
        'EscolhaServidorSqlServer
        '
        Me.EscolhaServidorSqlServer.Controls.Add(Me.Label15)
        Me.EscolhaServidorSqlServer.Controls.Add(Me.Label9)
        Me.EscolhaServidorSqlServer.Controls.Add(Me.lblPesquisarServidoresRede)
        Me.EscolhaServidorSqlServer.Controls.Add(Me.ddlListaServidores)
        Me.EscolhaServidorSqlServer.Controls.Add(Me.cmdVerificaConexao)
        Me.EscolhaServidorSqlServer.Controls.Add(Me.lblSelecioneUmServidorNaLista)
        Me.EscolhaServidorSqlServer.Controls.Add(Me.lblOperacaoAtual)
        Me.EscolhaServidorSqlServer.Controls.Add(Me.ProgressBar2)
        Me.EscolhaServidorSqlServer.Description = "Passo 2/6 - Foi escolhido a tecnologia SqlServer, Digite o IP, nome do servidor ou" & _
            " escolha um na lista."
        Me.EscolhaServidorSqlServer.Location = New System.Drawing.Point(0, 0)
        Me.EscolhaServidorSqlServer.Name = "EscolhaServidorSqlServer"
        Me.EscolhaServidorSqlServer.Size = New System.Drawing.Size(547, 246)
        Me.EscolhaServidorSqlServer.TabIndex = 19
        Me.EscolhaServidorSqlServer.Title = "Definir o servidor de dados (SqlServer)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(82, 145)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Servidor:"
        '
        'lblPesquisarServidoresRede
        '
        Me.lblPesquisarServidoresRede.AutoSize = True
        Me.lblPesquisarServidoresRede.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPesquisarServidoresRede.ForeColor = System.Drawing.Color.Navy
        Me.lblPesquisarServidoresRede.Location = New System.Drawing.Point(134, 214)
        Me.lblPesquisarServidoresRede.Name = "lblPesquisarServidoresRede"
        Me.lblPesquisarServidoresRede.Size = New System.Drawing.Size(325, 13)
        Me.lblPesquisarServidoresRede.TabIndex = 20
        Me.lblPesquisarServidoresRede.Text = "Caso não saiba experimente rastrear locais de gravação(servidores)"
        '
        'ddlListaServidores
        '
        Me.ddlListaServidores.FormattingEnabled = True
        Me.ddlListaServidores.Location = New System.Drawing.Point(137, 142)
        Me.ddlListaServidores.Name = "ddlListaServidores"
        Me.ddlListaServidores.Size = New System.Drawing.Size(205, 21)
        Me.ddlListaServidores.TabIndex = 19
        '
        'cmdVerificaConexao
        '
        Me.cmdVerificaConexao.Location = New System.Drawing.Point(348, 142)
        Me.cmdVerificaConexao.Name = "cmdVerificaConexao"
        Me.cmdVerificaConexao.Size = New System.Drawing.Size(116, 23)
        Me.cmdVerificaConexao.TabIndex = 18
        Me.cmdVerificaConexao.Text = "Verificar conexão"
        Me.cmdVerificaConexao.UseVisualStyleBackColor = True
        '
        'lblSelecioneUmServidorNaLista
        '
        Me.lblSelecioneUmServidorNaLista.Location = New System.Drawing.Point(82, 86)
        Me.lblSelecioneUmServidorNaLista.Name = "lblSelecioneUmServidorNaLista"
        Me.lblSelecioneUmServidorNaLista.Size = New System.Drawing.Size(317, 44)
        Me.lblSelecioneUmServidorNaLista.TabIndex = 16
        Me.lblSelecioneUmServidorNaLista.Text = "Digite o IP do servidor ou clique para preencher uma lista abaixo e selecionar."
        '
        'lblOperacaoAtual
        '
        Me.lblOperacaoAtual.AutoSize = True
        Me.lblOperacaoAtual.BackColor = System.Drawing.SystemColors.Info
        Me.lblOperacaoAtual.ForeColor = System.Drawing.Color.Black
        Me.lblOperacaoAtual.Location = New System.Drawing.Point(245, 230)
        Me.lblOperacaoAtual.Name = "lblOperacaoAtual"
        Me.lblOperacaoAtual.Size = New System.Drawing.Size(199, 13)
        Me.lblOperacaoAtual.TabIndex = 15
        Me.lblOperacaoAtual.Text = "Aguarde enquanto a lista é preenchida..."
        Me.lblOperacaoAtual.Visible = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(450, 230)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(94, 13)
        Me.ProgressBar2.TabIndex = 14
        '
        'ConfigDiretorio
        '
        Me.ConfigDiretorio.Controls.Add(Me.Label14)
        Me.ConfigDiretorio.Controls.Add(Me.PgrReparar)
        Me.ConfigDiretorio.Controls.Add(Me.lblReparar)
        Me.ConfigDiretorio.Controls.Add(Me.chkDigitarManualmente)
        Me.ConfigDiretorio.Controls.Add(Me.btnAbrirArquivo)
        Me.ConfigDiretorio.Controls.Add(Me.lblCaminhoDoArquivoDeDados)
        Me.ConfigDiretorio.Controls.Add(Me.txtArquivoDeDados)
        Me.ConfigDiretorio.Description = "Diretório (pasta) onde conterá os arquivos das ligações telefônicas."
        Me.ConfigDiretorio.Location = New System.Drawing.Point(0, 0)
        Me.ConfigDiretorio.Name = "ConfigDiretorio"
        Me.ConfigDiretorio.Size = New System.Drawing.Size(547, 246)
        Me.ConfigDiretorio.TabIndex = 11
        Me.ConfigDiretorio.Title = "Passo 1/6 - Diretório de gravação."
        '
        'PgrReparar
        '
        Me.PgrReparar.Location = New System.Drawing.Point(286, 216)
        Me.PgrReparar.Name = "PgrReparar"
        Me.PgrReparar.Size = New System.Drawing.Size(249, 15)
        Me.PgrReparar.TabIndex = 8
        Me.PgrReparar.Visible = False
        '
        'lblReparar
        '
        Me.lblReparar.AutoSize = True
        Me.lblReparar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReparar.ForeColor = System.Drawing.Color.Blue
        Me.lblReparar.Location = New System.Drawing.Point(283, 199)
        Me.lblReparar.Name = "lblReparar"
        Me.lblReparar.Size = New System.Drawing.Size(101, 13)
        Me.lblReparar.TabIndex = 7
        Me.lblReparar.Text = "Reparar/Compactar"
        Me.lblReparar.Visible = False
        '
        'lblCaminhoDoArquivoDeDados
        '
        Me.lblCaminhoDoArquivoDeDados.AutoSize = True
        Me.lblCaminhoDoArquivoDeDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaminhoDoArquivoDeDados.Location = New System.Drawing.Point(12, 70)
        Me.lblCaminhoDoArquivoDeDados.Name = "lblCaminhoDoArquivoDeDados"
        Me.lblCaminhoDoArquivoDeDados.Size = New System.Drawing.Size(483, 51)
        Me.lblCaminhoDoArquivoDeDados.TabIndex = 4
        Me.lblCaminhoDoArquivoDeDados.Text = "Informe abaixo o caminho do arquivo de dados onde estará as informações" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " de grav" & _
            "ação. Selecione-o diretamente pelo comando ""Selecionar..."". " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selecione um arquivo."
        '
        'Bemvindo
        '
        Me.Bemvindo.Description = "Este assistente irá te ajudar a configurar o Módulo Supervisor."
        Me.Bemvindo.Location = New System.Drawing.Point(0, 0)
        Me.Bemvindo.Name = "Bemvindo"
        Me.Bemvindo.Size = New System.Drawing.Size(547, 246)
        Me.Bemvindo.Style = CristiPotlog.Controls.WizardPageStyle.Welcome
        Me.Bemvindo.TabIndex = 10
        Me.Bemvindo.Title = "Bem vindo ao assistente de configuração."
        '
        'ConfigInstancia
        '
        Me.ConfigInstancia.Controls.Add(Me.lblNomeInstancia)
        Me.ConfigInstancia.Controls.Add(Me.lblInfoNomeInstancia)
        Me.ConfigInstancia.Controls.Add(Me.txtNomeInstancia)
        Me.ConfigInstancia.Controls.Add(Me.chkAtivaInstancia)
        Me.ConfigInstancia.Description = "Se o objetivo é monitorar mais de um local de gravação, informe um nome para est" & _
            "e local."
        Me.ConfigInstancia.Location = New System.Drawing.Point(0, 0)
        Me.ConfigInstancia.Name = "ConfigInstancia"
        Me.ConfigInstancia.Size = New System.Drawing.Size(547, 246)
        Me.ConfigInstancia.TabIndex = 20
        Me.ConfigInstancia.Title = "Opcional: Configuração de Instâncias"
        '
        'lblNomeInstancia
        '
        Me.lblNomeInstancia.AutoSize = True
        Me.lblNomeInstancia.Enabled = False
        Me.lblNomeInstancia.Location = New System.Drawing.Point(58, 153)
        Me.lblNomeInstancia.Name = "lblNomeInstancia"
        Me.lblNomeInstancia.Size = New System.Drawing.Size(38, 13)
        Me.lblNomeInstancia.TabIndex = 3
        Me.lblNomeInstancia.Text = "Nome:"
        '
        'lblInfoNomeInstancia
        '
        Me.lblInfoNomeInstancia.Enabled = False
        Me.lblInfoNomeInstancia.Location = New System.Drawing.Point(58, 135)
        Me.lblInfoNomeInstancia.Name = "lblInfoNomeInstancia"
        Me.lblInfoNomeInstancia.Size = New System.Drawing.Size(360, 18)
        Me.lblInfoNomeInstancia.TabIndex = 2
        Me.lblInfoNomeInstancia.Text = "Defina um nome para este software monitor. Ex. Gravações do callcenter."
        '
        'txtNomeInstancia
        '
        Me.txtNomeInstancia.Location = New System.Drawing.Point(61, 169)
        Me.txtNomeInstancia.Name = "txtNomeInstancia"
        Me.txtNomeInstancia.ReadOnly = True
        Me.txtNomeInstancia.Size = New System.Drawing.Size(162, 20)
        Me.txtNomeInstancia.TabIndex = 1
        '
        'chkAtivaInstancia
        '
        Me.chkAtivaInstancia.AutoSize = True
        Me.chkAtivaInstancia.Location = New System.Drawing.Point(61, 115)
        Me.chkAtivaInstancia.Name = "chkAtivaInstancia"
        Me.chkAtivaInstancia.Size = New System.Drawing.Size(109, 17)
        Me.chkAtivaInstancia.TabIndex = 0
        Me.chkAtivaInstancia.Text = "Habilitar instância"
        Me.chkAtivaInstancia.UseVisualStyleBackColor = True
        '
        'AplicandoConfiguracoes
        '
        Me.AplicandoConfiguracoes.Controls.Add(Me.ProgressBar1)
        Me.AplicandoConfiguracoes.Description = "Aguarde enquanto o assitente configura o Módulo Supervisor..."
        Me.AplicandoConfiguracoes.Location = New System.Drawing.Point(0, 0)
        Me.AplicandoConfiguracoes.Name = "AplicandoConfiguracoes"
        Me.AplicandoConfiguracoes.Size = New System.Drawing.Size(547, 246)
        Me.AplicandoConfiguracoes.TabIndex = 15
        Me.AplicandoConfiguracoes.Title = "Aplicando configurações"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(356, 217)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(179, 23)
        Me.ProgressBar1.TabIndex = 16
        '
        'Finalizado
        '
        Me.Finalizado.Description = "Supervisor configurado com sucesso."
        Me.Finalizado.Location = New System.Drawing.Point(0, 0)
        Me.Finalizado.Name = "Finalizado"
        Me.Finalizado.Size = New System.Drawing.Size(547, 246)
        Me.Finalizado.Style = CristiPotlog.Controls.WizardPageStyle.Finish
        Me.Finalizado.TabIndex = 13
        Me.Finalizado.Title = "Finalizado"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(12, 141)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(272, 17)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Exemplo: D:\Gravador\gravador.mdb"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(134, 166)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(147, 17)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Exemplo: 127.0.0.1"
        '
        'frmAssistente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 294)
        Me.Controls.Add(Me.Wizard1)
        Me.Controls.Add(Me.WizardPage1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmAssistente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Assistente de configuração"
        Me.Wizard1.ResumeLayout(False)
        Me.BloqueioNumero.ResumeLayout(False)
        Me.Groupbox.ResumeLayout(False)
        Me.Groupbox.PerformLayout()
        CType(Me.dtGridUsuarioBloqueio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConfigPermissao.ResumeLayout(False)
        Me.ConfigPermissao.PerformLayout()
        Me.EditaUsuarios.ResumeLayout(False)
        Me.EditaUsuarios.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConfigCanais.ResumeLayout(False)
        Me.ConfigCanais.PerformLayout()
        Me.Login.ResumeLayout(False)
        Me.Login.PerformLayout()
        Me.EscolhaServidorSqlServer.ResumeLayout(False)
        Me.EscolhaServidorSqlServer.PerformLayout()
        Me.ConfigDiretorio.ResumeLayout(False)
        Me.ConfigDiretorio.PerformLayout()
        Me.ConfigInstancia.ResumeLayout(False)
        Me.ConfigInstancia.PerformLayout()
        Me.AplicandoConfiguracoes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
