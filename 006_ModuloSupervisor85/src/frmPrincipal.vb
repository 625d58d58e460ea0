Imports System.Data.OleDb
Imports System.Threading

''' <summary>
''' The supervisor's main window: one tile per channel, the menu (also on the tray icon), the
''' status bar, and the reception of the recording server's channel states.
''' </summary>
Public Class frmPrincipal

    ''' <summary>
    ''' Receives the recording server's status lines (README): "canal;estado;bina;ramal;nome;arquivo;tipo".
    ''' </summary>
    Public receiveThread As Thread
    ''' <summary>
    ''' Shared with the receive thread. It stays Nothing until fnConfiguraRecepcaoProtocolos binds a
    ''' port, and fnParaRecepcao sets it back to Nothing, which is the receive loop's signal to
    ''' stop.
    ''' </summary>
    Private receptor As Net.Sockets.UdpClient
    ''' <summary>
    ''' The port actually bound, somewhere from 3388 to 3408. If no port could be bound it keeps its
    ''' previous value, and that value is still registered.
    ''' </summary>
    Private portaRecepcao As Integer
    ''' <summary>The address the recording server's status lines come from (live listening connects there).</summary>
    Private remetenteDosEstados As String = ""
    ''' <summary>
    ''' Machine name and port, for example "PC1_3389". It is the key of this supervisor's row in
    ''' supervisores, used by the registration, the heartbeat timer and fnRemoveHost.
    ''' </summary>
    Private idSupervisor As String = ""
    ''' <summary>
    ''' Channel index to tile. fnCriaCanais rebuilds it and fnObtemCanal reads it.
    ''' </summary>
    Private ReadOnly canaisNaTela As New Dictionary(Of Integer, Canal.clsCanal)
    ''' <summary>
    ''' Each channel's current figure type, kept so that state changes redraw the tile with the type
    ''' the user chose. Canal_TipoAlterado updates it.
    ''' </summary>
    Private ReadOnly tiposDosCanais As New Dictionary(Of Integer, Long)
    ''' <summary>
    ''' Channels currently in a call. Add returns True only on the first "ocupado" line of a call,
    ''' so the elapsed-time timer starts once instead of resetting on every repeated busy status.
    ''' </summary>
    Private ReadOnly canaisEmChamada As New HashSet(Of Integer)

    ''' <summary>First port tried for the status lines; the next free one is taken when it is in use.</summary>
    Public Const PortaRecepcaoPadrao As Integer = 3388

    ''' <summary>
    ''' Configuration is read first. Then either the wizard opens, when there is no data file, or
    ''' the login opens with this window's controls disabled.
    ''' </summary>
    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fnCarregaConfigurações()
        fnVerificaAuditoria()
        If ArquivoDeDados = "" Then
            frmAssistente.Show()
        Else
            ' Goes through the shadowed Enabled below, so only the child controls are disabled.
            Me.Enabled = False
            frmLogin.Show()
        End If
    End Sub

    ''' <summary>
    ''' Mono's Application.Exit (and so Restart) closes the open forms one at a time, this one
    ''' first; the other windows' closing handlers use this window, so they close before it.
    ''' </summary>
    Private Sub frmPrincipal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The list is copied with ToList because each Close removes a form from
        ' Application.OpenForms while it is being walked. Where skips this window, which is
        ' already closing.
        For Each outra As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Me).ToList()
            outra.Close()
        Next
    End Sub

    ''' <summary>
    ''' Mono gives no input back to a top-level window that was disabled and enabled again, so
    ''' this window's Enabled (set by the login and the wizard) disables and enables its controls.
    ''' </summary>
    Public Shadows Property Enabled As Boolean
        Get
            ' Shadows hides Form.Enabled only through a frmPrincipal reference; a reference typed
            ' as Form or Control still reaches the base property. The form itself is never
            ' disabled here.
            Return _habilitada
        End Get
        Set(ByVal value As Boolean)
            _habilitada = value
            For Each filho As Control In Controls
                filho.Enabled = value
            Next
        End Set
    End Property
    Private _habilitada As Boolean = True

    Private Sub frmPrincipal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F11 Then frmAudio.Show()
        If e.KeyCode = Keys.F12 Then TextBox1.Visible = Not TextBox1.Visible
    End Sub

    ''' <summary>
    ''' The debug console: Enter runs the text's last line as a command.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Keeps Enter from reaching the text box, so no line break is added after the command.
            e.SuppressKeyPress = True
            ' Splitting on both CRLF and LF and dropping empty entries ignores trailing blank
            ' lines. Example: "a" CRLF "status" CRLF runs "status".
            Dim linhas() As String = TextBox1.Text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If linhas.Length > 0 Then fnExecComando(linhas(linhas.Length - 1).Trim())
        End If
    End Sub

#Region "Menu"

    ''' <summary>
    ''' Shared by the menu item and a double-click on the tray icon. Show, Normal and Activate bring
    ''' the window back from hidden or minimized.
    ''' </summary>
    Private Sub ExibirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExibirToolStripMenuItem.Click, NotifyIcon1.DoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

    ''' <summary>The window's Menu opens the same menu as the tray icon.</summary>
    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' Point(0, Height) places the menu just below the button's bottom-left corner.
        ContextMenuStrip2.Show(cmdMenu, New Point(0, cmdMenu.Height))
    End Sub

    Private Sub LigacoesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LigacoesToolStripMenuItem.Click
        ' Clears any channel left by a tile's search before the list is opened from the menu.
        CanalPesquisaEvento = 0
        fnAbreLigacoes()
    End Sub

    ''' <summary>Opens the calls list anew, so that it searches for CanalPesquisaEvento.</summary>
    Private Sub fnAbreLigacoes()
        ' Close disposes the VB default instance, so the next reference to frmLigacoes builds a
        ' new one and its load runs with the current CanalPesquisaEvento.
        If Application.OpenForms("frmLigacoes") IsNot Nothing Then frmLigacoes.Close()
        frmLigacoes.Show()
    End Sub

    Private Sub ContatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContatosToolStripMenuItem.Click
        ' Cleared so frmContatos does not get a number left over from an earlier use.
        numeroBinaSelecionado = ""
        frmContatos.Show()
    End Sub

    Private Sub SobreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SobreToolStripMenuItem.Click
        frmSobre.Show()
    End Sub

    Private Sub ConfiguracoesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracoesToolStripMenuItem.Click
        frmAssistente.Show()
    End Sub

    Public Sub FecharToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FecharToolStripMenuItem.Click
        ' This supervisor's row is deleted first, then the socket is closed and the thread joined.
        ' The tray icon is hidden before Exit so it does not linger.
        fnRemoveHost()
        fnParaRecepcao()
        NotifyIcon1.Visible = False
        Application.Exit()
    End Sub

#End Region

#Region "Canais"

    ''' <summary>
    ''' One tile per channel of config.layout, named and typed from PAS, which is topped up first.
    ''' </summary>
    Public Function fnCriaCanais() As Boolean
        totalCanais = fnPegaQtdCanais()
        Dim pas As DataTable = fnLePas()
        ' Example: 8 channels and 5 PAS rows makes fnCompletaCanais get 8 and 5, and the table is
        ' then read again. A failed read returns an empty table, which counts as zero rows.
        If pas.Rows.Count < totalCanais Then
            Dim gerencia As New clsGerenciaCanais
            gerencia.fnCompletaCanais(CInt(totalCanais), pas.Rows.Count)
            pas = fnLePas()
        End If

        ' Suspending layout means the panel arranges itself once, at ResumeLayout, instead of
        ' after every tile is added.
        FlowLayoutPanel1.SuspendLayout()
        ' Copied with ToList because disposing a control removes it from the Controls collection
        ' being walked.
        For Each antigo As Control In FlowLayoutPanel1.Controls.Cast(Of Control).ToList()
            antigo.Dispose()
        Next
        ' All three maps are cleared to match the emptied panel, so no call timer state carries
        ' over to the new tiles.
        canaisNaTela.Clear()
        tiposDosCanais.Clear()
        canaisEmChamada.Clear()

        For i As Integer = 1 To CInt(totalCanais)
            ' Used when PAS has no row for the channel. "00" pads to two digits: channel 3 gives
            ' "Canal 03", channel 12 gives "Canal 12".
            Dim nome As String = "Canal " & i.ToString("00")
            Dim tipo As Long = 0
            For Each linha As DataRow In pas.Rows
                If CInt(linha("Pa")) = i Then
                    nome = linha("Nome_pa").ToString()
                    ' A DBNull Tipo leaves the type at 0.
                    If Not IsDBNull(linha("Tipo")) Then tipo = CLng(linha("Tipo"))
                    Exit For
                End If
            Next
            Dim tile As New Canal.clsCanal
            tile.k = 85
            tile.indice = i
            tile.figuraAtual = tipo
            tile.fnMudaFigura(tipo, 0)
            tile.fnAlteraNomeCanal(nome)
            ' canalStatus is indexed from 1, so it must have at least totalCanais + 1 entries.
            canalStatus(i).indice = i
            canalStatus(i).nome = nome
            ' The tile raises these events; this form stores the name and type and opens the calls
            ' list and live listening.
            AddHandler tile.NomeCanalAlterado, AddressOf Canal_NomeCanalAlterado
            AddHandler tile.TipoAlterado, AddressOf Canal_TipoAlterado
            AddHandler tile.PesquisaLigações, AddressOf Canal_PesquisaLigacoes
            AddHandler tile.IniciaEscutaAoVivo, AddressOf Canal_IniciaEscutaAoVivo
            AddHandler tile.NovoNumero, AddressOf Canal_NovoNumero
            canaisNaTela(i) = tile
            tiposDosCanais(i) = tipo
            FlowLayoutPanel1.Controls.Add(tile)
        Next
        FlowLayoutPanel1.ResumeLayout()
        Return True
    End Function

    Private Function fnLePas() As DataTable
        Dim tabela As New DataTable
        Try
            ' An adapter built from a connection string opens and closes its own connection during
            ' Fill. On error the log gets the message and the table comes back empty.
            Dim da As New OleDbDataAdapter("select Pa, Nome_pa, Tipo from pas order by Pa", ConexaoGeral)
            da.Fill(tabela)
        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message, Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try
        Return tabela
    End Function

    ''' <summary>The tile of a channel, or Nothing when there is none.</summary>
    Public Function fnObtemCanal(ByVal indice As Integer) As Canal.clsCanal
        Dim tile As Canal.clsCanal = Nothing
        ' When no tile has the index, TryGetValue leaves tile as Nothing.
        canaisNaTela.TryGetValue(indice, tile)
        Return tile
    End Function

    Private Sub Canal_NomeCanalAlterado(ByVal NovoNome As String, ByVal nomeAnterior As String, ByVal indice As Long)
        Dim gerencia As New clsGerenciaCanais
        gerencia.fnAlteraNomeCanais(NovoNome, nomeAnterior, CInt(indice))
        ' Kept in sync so that balloon tips show the new name.
        canalStatus(CInt(indice)).nome = NovoNome
    End Sub

    Private Sub Canal_TipoAlterado(ByVal tipo As Long, ByVal cor As Long, ByVal indice As Long)
        ' The cache and the tile are updated before the database. If the update fails, only the
        ' log shows it, and the tile keeps the new type until fnCriaCanais reads pas again.
        tiposDosCanais(CInt(indice)) = tipo
        fnObtemCanal(CInt(indice)).figuraAtual = tipo
        Try
            Using conexao As New OleDbConnection(ConexaoGeral)
                conexao.Open()
                Dim comando As New OleDbCommand("update pas set Tipo = ? where Pa = ?", conexao)
                ' The parameters are positional: the type first, then the channel, matching the
                ' order of the "?" marks.
                comando.Parameters.AddWithValue("?", tipo)
                comando.Parameters.AddWithValue("?", indice)
                comando.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message, Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try
    End Sub

    Private Sub Canal_PesquisaLigacoes(ByVal canalOrigem As String, ByVal indiceTab As Long)
        CanalPesquisaEvento = indiceTab
        fnAbreLigacoes()
    End Sub

    Private Sub Canal_IniciaEscutaAoVivo(ByVal canalOrigem As String, ByVal indice As Long)
        CanalEscutaAtual = CInt(indice)
        ' The address of whoever sent the most recent status line, written by the receive thread.
        IP_Remetente_AoVivo = remetenteDosEstados
        ' Closed and reopened so the window starts with the new channel.
        If Application.OpenForms("frmCEscutaAoVivo") IsNot Nothing Then frmCEscutaAoVivo.Close()
        frmCEscutaAoVivo.Show()
    End Sub

    ''' <summary>
    ''' Puts the name of the contact with this number (digits compared) into the tile's tooltip,
    ''' and shows a balloon when the preference asks for it.
    ''' </summary>
    Private Sub Canal_NovoNumero(ByVal Numero As String, ByVal indice As Long)
        Dim tile As Canal.clsCanal = fnObtemCanal(CInt(indice))
        Dim contato As String = fnObtemContatoDoNumero(Numero)
        If tile IsNot Nothing Then tile.AtribuiContatoAoTooltipNumero(contato)
        If Preferencias.ExibirAvisoBina Then
            ' Shown for 5000 ms and titled with the channel name. The text is "number - contact",
            ' or just the number when no contact matched.
            NotifyIcon1.ShowBalloonTip(5000, canalStatus(CInt(indice)).nome, Numero & If(contato <> "", " - " & contato, ""), ToolTipIcon.Info)
        End If
    End Sub

    ''' <summary>The name of the first contact with this number in any of its phones, or "".</summary>
    Public Function fnObtemContatoDoNumero(ByVal numero As String) As String
        ' Keeps only the digits: "(11) 3456-7890" becomes "1134567890". A Nothing number is
        ' treated as "".
        Dim digitos As String = New String(If(numero, "").Where(Function(c) Char.IsDigit(c)).ToArray())
        If digitos = "" Then Return ""
        Try
            Using conexao As New OleDbConnection(ConexaoGeral)
                conexao.Open()
                Dim sql As String = "select nome from contatos where "
                Dim fones As New List(Of String)
                For Each fone As String In {"fone1", "fone2", "fone3", "fone4"}
                    ' Removes parentheses, hyphens and spaces from each stored phone before
                    ' comparing. Other characters, such as "+" or ".", stay in, so those numbers
                    ' do not match.
                    fones.Add("replace(replace(replace(replace(" & fone & ",'(',''),')',''),'-',''),' ','') = ?")
                Next
                Dim comando As New OleDbCommand(sql & String.Join(" or ", fones), conexao)
                ' Four identical values, one for each "?" in the four phone tests.
                For i As Integer = 1 To 4
                    comando.Parameters.AddWithValue("?", digitos)
                Next
                Dim leitor As OleDbDataReader = comando.ExecuteReader()
                ' With no ordering, which contact is returned when several match is up to the
                ' database. Returning inside Using still disposes the connection.
                If leitor.Read() Then Return leitor(0).ToString()
            End Using
        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message, Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try
        Return ""
    End Function

#End Region

#Region "Recepção dos estados dos canais"

    ''' <summary>
    ''' Opens the status port, registers this supervisor in supervisores (address, port, id, time)
    ''' and starts receiveThread.
    ''' </summary>
    Public Function fnConfiguraRecepcaoProtocolos() As Boolean
        Try
            ' ipPrimario becomes the first address without ":", which skips IPv6 addresses.
            ' Loopback is kept when there are none.
            Dim ips() As String = fnPegaListaIpsDaMaquinaLocal()
            ipPrimario = "127.0.0.1"
            If ips IsNot Nothing Then
                For Each ip As String In ips
                    If Not ip.Contains(":") Then
                        ipPrimario = ip
                        Exit For
                    End If
                Next
            End If
            ' On a repeat call the bound socket and port are kept; only the database registration
            ' is redone.
            If receptor Is Nothing Then
                ' Tries 21 ports, 3388 to 3408. If all are refused, receptor stays Nothing and the
                ' receive thread ends at once.
                For porta As Integer = PortaRecepcaoPadrao To PortaRecepcaoPadrao + 20
                    ' Bound exclusively, so a port another supervisor holds is refused and the
                    ' next one is taken (New UdpClient(porta) reuses the address under Mono).
                    Dim socket As New Net.Sockets.UdpClient()
                    Try
                        socket.ExclusiveAddressUse = True
                        socket.Client.Bind(New Net.IPEndPoint(Net.IPAddress.Any, porta))
                        receptor = socket
                        portaRecepcao = porta
                        Exit For
                    Catch
                        socket.Close()
                    End Try
                Next
            End If
            idSupervisor = Environment.MachineName & "_" & portaRecepcao
            Using conexao As New OleDbConnection(ConexaoGeral)
                conexao.Open()
                ' Delete followed by insert leaves exactly one row for this id, however often the
                ' function is called.
                Dim apaga As New OleDbCommand("delete from supervisores where SupervisorID = ?", conexao)
                apaga.Parameters.AddWithValue("?", idSupervisor)
                apaga.ExecuteNonQuery()
                Dim insere As New OleDbCommand("insert into supervisores (SupervisorID, NomeSupervisor, Porta, HoraAtualizado) values (?, ?, ?, ?)", conexao)
                insere.Parameters.AddWithValue("?", idSupervisor)
                insere.Parameters.AddWithValue("?", ipPrimario)
                insere.Parameters.AddWithValue("?", portaRecepcao.ToString())
                ' The time is stored as text in day/month/year form.
                insere.Parameters.AddWithValue("?", Now.ToString("dd/MM/yyyy HH:mm:ss"))
                insere.ExecuteNonQuery()
            End Using
            ' A thread is started only when none is running. As a background thread it does not
            ' keep the process alive after the windows close.
            If receiveThread Is Nothing OrElse Not receiveThread.IsAlive Then
                receiveThread = New Thread(AddressOf sbRecebeEstados)
                receiveThread.IsBackground = True
                receiveThread.Start()
            End If
            ' Called directly so the heartbeat and the supervisor count show at once, without
            ' waiting for the first tick.
            tmrVerificaLogados_Tick(Nothing, Nothing)
            Return True
        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message, Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            Return False
        End Try
    End Function

    Private Sub sbRecebeEstados()
        Dim remetente As New Net.IPEndPoint(Net.IPAddress.Any, 0)
        ' Receive blocks. When fnParaRecepcao closes the socket, Receive throws and the Catch
        ' finds receptor Nothing and leaves. Any other error is ignored and the loop keeps
        ' listening.
        While receptor IsNot Nothing
            Try
                ' Receive fills remetente with the sender's endpoint.
                Dim dados() As Byte = receptor.Receive(remetente)
                remetenteDosEstados = remetente.Address.ToString()
                ' fnProcessaEstado writes canalStatus on this thread. Only the tile update goes to
                ' the UI thread, through BeginInvoke, which does not wait. The IsHandleCreated
                ' check avoids calling BeginInvoke before the window has a handle.
                Dim canal As Integer = fnProcessaEstado(System.Text.Encoding.UTF8.GetString(dados))
                If canal > 0 AndAlso IsHandleCreated Then BeginInvoke(New Action(Of Integer)(AddressOf fnAtualizaCanal), canal)
            Catch
                If receptor Is Nothing Then Exit While
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Fills canalStatus from one status line; returns the channel, or 0 for a line that is not one.
    ''' </summary>
    Public Function fnProcessaEstado(ByVal linha As String) As Integer
        ' Trim drops a trailing line break. Example: "3;OCUPADO;1199;201;;a.wav;2" sets channel 3
        ' to "ocupado" and tipo 2, and keeps its name because the fifth field is empty.
        Dim campos() As String = linha.Trim().Split(";"c)
        Dim canal As Integer
        ' Fields past the seventh are ignored. Index 0 is never accepted, so canalStatus(0) is
        ' never written here.
        If campos.Length < 7 OrElse Not Integer.TryParse(campos(0), canal) OrElse canal < 1 OrElse canal > canalStatus.Length - 1 Then Return 0
        canalStatus(canal).indice = canal
        canalStatus(canal).estado = campos(1).ToLower()
        canalStatus(canal).estutaAtiva = (canalStatus(canal).estado = "ocupado")
        canalStatus(canal).bina = campos(2)
        canalStatus(canal).ramal = campos(3)
        If campos(4) <> "" Then canalStatus(canal).nome = campos(4)
        canalStatus(canal).nomeArquivo = campos(5)
        ' Val reads the leading number, so a non-numeric field gives 0.
        canalStatus(canal).tipo = CLng(Val(campos(6)))
        canalStatus(canal).horaAtualizado = Now
        Return canal
    End Function

    ''' <summary>
    ''' Shows a channel's state on its tile: green and timing while a call is on, black when free,
    ''' red when disconnected; the caller's number goes to the tile.
    ''' </summary>
    Public Sub fnAtualizaCanal(ByVal canal As Integer)
        Dim tile As Canal.clsCanal = fnObtemCanal(canal)
        If tile Is Nothing Then Return
        Dim tipo As Long = 0
        tiposDosCanais.TryGetValue(canal, tipo)
        ' estado is already lowercase. Any state other than the two named here falls to black.
        Select Case canalStatus(canal).estado
            Case "ocupado"
                ' A repeated busy line does not add the channel again, so the elapsed time keeps
                ' running.
                If canaisEmChamada.Add(canal) Then
                    tile.tempoDecorrido = 0
                    tile.AtivaTimerTempo(True)
                End If
                tile.fnMudaFigura(tipo, Global.Canal.clsCanal.cor.verde)
                If canalStatus(canal).bina <> "" Then tile.fnRecebeNumero(canalStatus(canal).bina, canal)
            Case "desconectado"
                ' Removing a channel that is not in the set does nothing.
                canaisEmChamada.Remove(canal)
                tile.AtivaTimerTempo(False)
                tile.fnMudaFigura(tipo, Global.Canal.clsCanal.cor.vermelho)
            Case Else
                canaisEmChamada.Remove(canal)
                tile.AtivaTimerTempo(False)
                tile.fnMudaFigura(tipo, Global.Canal.clsCanal.cor.preto)
        End Select
    End Sub

    Private Sub fnParaRecepcao()
        ' receptor is cleared before Close, so the loop sees Nothing when its blocked Receive
        ' throws and then exits.
        Dim aberto As Net.Sockets.UdpClient = receptor
        receptor = Nothing
        If aberto IsNot Nothing Then aberto.Close()
        Try
            ' Waits at most 2 seconds for the thread; errors while waiting are ignored.
            If receiveThread IsNot Nothing AndAlso receiveThread.IsAlive Then receiveThread.Join(2000)
        Catch
        End Try
    End Sub

    ''' <summary>Number of supervisors registered; 0 when it can't be read.</summary>
    Public Function fnContaSupervisores() As Integer
        Try
            Using conexao As New OleDbConnection(ConexaoGeral)
                conexao.Open()
                Dim comando As New OleDbCommand("select count(*) from supervisores", conexao)
                Return CInt(comando.ExecuteScalar())
            End Using
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>Removes this supervisor's row; never throws.</summary>
    Public Function fnRemoveHost() As Boolean
        Try
            Using conexao As New OleDbConnection(ConexaoGeral)
                conexao.Open()
                Dim comando As New OleDbCommand("delete from supervisores where SupervisorID = ?", conexao)
                comando.Parameters.AddWithValue("?", idSupervisor)
                comando.ExecuteNonQuery()
            End Using
            ' The result only reports whether the delete ran without error.
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Heartbeat: stamps this supervisor's row with the current time, then counts every row in
    ''' supervisores, whatever its HoraAtualizado.
    ''' </summary>
    Private Sub tmrVerificaLogados_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrVerificaLogados.Tick
        Try
            Using conexao As New OleDbConnection(ConexaoGeral)
                conexao.Open()
                Dim comando As New OleDbCommand("update supervisores set HoraAtualizado = ? where SupervisorID = ?", conexao)
                comando.Parameters.AddWithValue("?", Now.ToString("dd/MM/yyyy HH:mm:ss"))
                comando.Parameters.AddWithValue("?", idSupervisor)
                comando.ExecuteNonQuery()
            End Using
        Catch
        End Try
        Dim numSups As Integer = fnContaSupervisores()
        Status02.Text = "(Supervisores:" & numSups & " )"
        ' Image 2 when more than one supervisor is counted; image 1 otherwise, including when the
        ' count fails and returns 0.
        Status02.Image = ImageList1.Images.Item(If(numSups > 1, 2, 1))
    End Sub

#End Region

End Class
