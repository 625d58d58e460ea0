''' <summary>
''' A channel tile that shows a channel's name, an icon for its line kind and colour, the caller's
''' number, and a use or idle time counter. It does no telephony work itself. Clicks on its menu
''' items and buttons raise events that carry the channel name or number plus indice, and a host
''' acts on them. The host drives the tile through the public functions, mainly fnRecebeNumero,
''' AtivaTimerTempo, fnAlteraNomeCanal and fnMudaFigura. tempoOciosoAtivo ties fnMostraTempoOcioso,
''' AtivaTimerTempo and both counter ticks together, while conta, corAtual and figuraAtual link
''' fnAlertaCanal to tmrAlerta_Tick.
''' </summary>
Public Class clsCanal

    ''' <summary>
    ''' A figura value is a kind offset plus a cor value: telefone is 0, celular is 3 and digital is
    ''' 6. For example, celular (3) plus vermelho (2) gives celular_vermelho (5), which is also the
    ''' ImageList1 index that fnMudaFigura uses.
    ''' </summary>
    Enum cor
        preto = 0
        verde = 1
        vermelho = 2
    End Enum

    Enum figura
        telefone_preto = 0
        telefone_verde = 1
        telefone_vermelho = 2
        celular_preto = 3
        celular_verde = 4
        celular_vermelho = 5
        digital_preto = 6
        digital_verde = 7
        digital_vermelho = 8
    End Enum

    Public k As Byte
    ''' <summary>
    ''' Holds the last kind plus colour sum given to fnMudaFigura, the blinking calls from
    ''' tmrAlerta_Tick included.
    ''' </summary>
    Public Property TipoSelecionado As Integer
    Public tipo As Long = 0
    ''' <summary>
    ''' Seconds of use counted by tmrTempo_Tick. Nothing in this class sets it back to zero, so each
    ''' new use period continues from the previous total.
    ''' </summary>
    Public tempoDecorrido As Long
    ''' <summary>
    ''' Seconds of idle counted by tmrTempoOcioso_Tick. AtivaTimerTempo resets it to 0 when use
    ''' timing starts while the idle display is on.
    ''' </summary>
    Public tempoOcioso As Long
    ''' <summary>
    ''' Blink phase for tmrAlerta_Tick, which flips it between 0 and 2. fnMudaFigura does not update
    ''' it.
    ''' </summary>
    Public corAtual As Long = 0
    ''' <summary>
    ''' Base icon that the load handler and the alert blink redraw. The menu handlers change the
    ''' icon without updating this field.
    ''' </summary>
    Public figuraAtual As Long = 0
    ''' <summary>
    ''' Tick counter for the alert blink; fnAlertaCanal sets it back to 0.
    ''' </summary>
    Public conta As Long = 0
    ''' <summary>
    ''' Identifies this tile to the host in every event except NovoNumero, which carries the indice
    ''' argument passed to fnRecebeNumero.
    ''' </summary>
    Public indice As Long = 0
    Public corFundo As Object
    ''' <summary>
    ''' Set only by fnMostraTempoOcioso. It decides whether the label shows the idle counter and
    ''' whether starting or stopping use also switches the idle timer.
    ''' </summary>
    Private tempoOciosoAtivo As Boolean
    Public escuta_habilitada As Boolean = False


    Public Event IniciaEscutaAoVivo(ByVal canalOrigem As String, ByVal indice As Long)
    Public Event ParaEscutaAoVivo(ByVal canalOrigem As String, ByVal indice As Long)
    Public Event PesquisaLigações(ByVal canalOrigem As String, ByVal indiceTab As Long)
    Public Event NomeCanalAlterado(ByVal NovoNome As String, ByVal nomeAnterior As String, ByVal indice As Long)
    Public Event TipoAlterado(ByVal tipo As Long, ByVal cor As Long, ByVal indice As Long)
    Public Event NovoNumero(ByVal Numero As String, ByVal indice As Long)
    Public Event HabilitaTempoOcioso(ByVal indice As Long, ByVal ativo As Boolean)
    Dim Contato As String

    ''' <summary>
    ''' Load keeps the use timer off, draws the stored icon, then starts one short blink through
    ''' fnAlertaCanal.
    ''' </summary>
    Private Sub Canal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If k <> 85 Then
            Me.Visible = False
        End If

        Me.tmrTempo.Enabled = False

        fnMudaFigura(figuraAtual, corAtual)


        fnAlertaCanal(0)


    End Sub


    ''' <summary>
    ''' InputBox returns an empty string when cancelled, so cancelling and a blank entry both leave
    ''' the name unchanged. The old name is saved first so the host gets both names.
    ''' </summary>
    Private Sub AlterarNomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlterarNomeToolStripMenuItem.Click
        Dim NomeAnterior As String = NomeCanal.Text
        Dim NovoNome As String = InputBox("Digite um novo nome para o canal", "Nomear canal", NomeCanal.Text)
        If NovoNome = "" Then Exit Sub

        fnAlteraNomeCanal(NovoNome)

        RaiseEvent NomeCanalAlterado(NovoNome, NomeAnterior, indice)

    End Sub

    Private Sub LinhaTroncoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinhaTroncoToolStripMenuItem.Click
        ' Sets the telefone base with colour 0 and reports the same pair to the host. The digital
        ' (6) and ramal (3) items below follow the same pattern.
        fnMudaFigura(0, 0)
        RaiseEvent TipoAlterado(0, 0, indice)
    End Sub

    Private Sub LinhaDigitalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinhaDigitalToolStripMenuItem.Click
        fnMudaFigura(6, 0)
        RaiseEvent TipoAlterado(6, 0, indice)
    End Sub

    Private Sub RamalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RamalToolStripMenuItem.Click
        fnMudaFigura(3, 0)
        RaiseEvent TipoAlterado(3, 0, indice)
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub HabilitarEscutaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HabilitarEscutaToolStripMenuItem.Click

        RaiseEvent IniciaEscutaAoVivo(NomeCanal.Text, indice)
    End Sub

    ''' <summary>
    ''' Resets conta and starts tmrAlerta. tmrAlerta_Tick then stops the blink by itself after two
    ''' ticks.
    ''' </summary>
    Public Function fnAlertaCanal(ByVal cor As Long) As Boolean

        conta = 0
        tmrAlerta.Enabled = True

    End Function

    Private Sub PictureBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PesquisarLigaçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PesquisarLigaçõesToolStripMenuItem.Click
        RaiseEvent PesquisaLigações(NomeCanal.Text, indice)
    End Sub

    Private Sub CanalGroup_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lbTempo_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtID_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdCanalLigacoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCanalLigacoes.Click
        RaiseEvent PesquisaLigações(NomeCanal.Text, indice)
    End Sub

    Private Sub cmdEscuta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEscuta.Click
        RaiseEvent IniciaEscutaAoVivo(NomeCanal.Text, indice)
    End Sub

    Private Sub CanalGroup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtBinaLabel.Text = txtID.Text

    End Sub

    ''' <summary>
    ''' The number comes from txtBinaLabel, which fnRecebeNumero keeps equal to txtID.
    ''' </summary>
    Private Sub CopiarNúmeroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarNúmeroToolStripMenuItem.Click
        Clipboard.Clear()
        Clipboard.SetText(txtBinaLabel.Text)

    End Sub

    Private Sub MostrarTempoOciosoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarTempoOciosoToolStripMenuItem.Click

        Me.fnMostraTempoOcioso()

    End Sub

    ''' <summary>
    ''' Starting from corAtual 0: tick 1 draws figuraAtual plus 1 (the green variant) and sets conta
    ''' to 1. Tick 2 draws the base icon and sets conta to 2, which stops the timer and redraws the
    ''' base. If corAtual starts at 2, the order is base first, then green, then base again.
    ''' </summary>
    Private Sub tmrAlerta_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAlerta.Tick
        If corAtual = 0 Then
            fnMudaFigura(figuraAtual, 1)
            corAtual = 2
        Else
            fnMudaFigura(figuraAtual, 0)
            corAtual = 0
        End If
        conta = conta + 1

        If conta = 2 Then
            tmrAlerta.Enabled = False
            fnMudaFigura(figuraAtual, 0)
        End If
    End Sub

    ''' <summary>
    ''' Counts one second and formats it as hh:mm:ss with TimeSpan. Days are left out, so 90061
    ''' seconds (1 day, 01:01:01) shows as 01:01:01. The CInt step limits the count to the Integer
    ''' range.
    ''' </summary>
    Private Sub tmrTempo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTempo.Tick
        Dim Initialtime As Integer
        Dim horastr As String
        tempoDecorrido += 1
        horastr = CStr(tempoDecorrido)
        Initialtime = CInt(horastr)
        Dim spn As TimeSpan = New TimeSpan(0, 0, Initialtime)
        horastr = spn.Hours.ToString("00") & ":" & spn.Minutes.ToString("00") & ":" & spn.Seconds.ToString("00")

        lbTempo.ForeColor = Color.Gainsboro
        ' The "Em uso:" prefix appears only when idle timing is on, so the user can tell the two
        ' counters apart in the shared label.
        If tempoOciosoAtivo = True Then
            lbTempo.Text = "Em uso:" & vbNewLine & horastr
        Else
            lbTempo.Text = horastr
        End If


    End Sub

    ''' <summary>
    ''' Starting use pauses the idle timer and zeroes its count. Stopping use restarts the idle
    ''' timer, but only if the idle display is on. tempoDecorrido is kept in both cases.
    ''' </summary>
    Public Function AtivaTimerTempo(ByVal ativar As Boolean)
        If ativar Then
            tmrTempo.Dispose()
            tmrTempo.Enabled = True

            If tempoOciosoAtivo = True Then
                tmrTempoOcioso.Enabled = False
                tempoOcioso = 0
            End If
        Else
            tmrTempo.Enabled = False

            If tempoOciosoAtivo = True Then
                tmrTempoOcioso.Enabled = True
            End If
        End If
    End Function

    Private Sub tmrTimeOutMouseMove_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeOutMouseMove.Tick

    End Sub


#Region "API PÚBLICA"

    ''' <summary>
    ''' Only changes the label and raises no NomeCanalAlterado event, so a rename made by the host
    ''' does not come back to it as an event.
    ''' </summary>
    Public Function fnAlteraNomeCanal(ByVal novoNome As String) As Boolean

        NomeCanal.Text = novoNome


    End Function

    ''' <summary>
    ''' A number equal to either box is ignored, which stops repeated NovoNumero events for the same
    ''' caller. The indice parameter hides the field of the same name, so the event sends the value
    ''' the caller passed.
    ''' </summary>
    Public Function fnRecebeNumero(ByVal novoNumero As String, ByVal indice As Integer) As Boolean
        If novoNumero = txtID.Text Or novoNumero = txtBinaLabel.Text Then
            Exit Function
        End If

        txtID.Text = novoNumero
        txtBinaLabel.Text = novoNumero

        RaiseEvent NovoNumero(novoNumero, indice)
    End Function

    ''' <summary>
    ''' The sum of tipo and cor is used directly as the ImageList1 index; for example, (6, 1) gives
    ''' 7, the green digital icon. Any sum outside 0 to 8 falls back to image 0. The name colour is
    ''' black in every branch.
    ''' </summary>
    Public Function fnMudaFigura(Optional ByVal tipo As Long = 0, Optional ByVal cor As Long = 0) As Boolean
        ' identificamos o tipo básico de ramal (telefone, celular, linha digital)
        tipo = tipo + cor
        Me.TipoSelecionado = tipo
        Select Case tipo
            Case 0 To 8

                Select Case tipo
                    Case 0 'telefone preto
                        cmdCanalLigacoes.Image = ImageList1.Images(0)
                        NomeCanal.ForeColor = Color.Black
                    Case 1 'telefone verde
                        cmdCanalLigacoes.Image = ImageList1.Images(1)
                        NomeCanal.ForeColor = Color.Black
                    Case 2 'telefone vermelho
                        cmdCanalLigacoes.Image = ImageList1.Images(2)
                        NomeCanal.ForeColor = Color.Black
                    Case 3 'celular preto
                        cmdCanalLigacoes.Image = ImageList1.Images(3)
                        NomeCanal.ForeColor = Color.Black
                    Case 4 'celular verde
                        cmdCanalLigacoes.Image = ImageList1.Images(4)
                        NomeCanal.ForeColor = Color.Black
                    Case 5 'celular vermelho
                        cmdCanalLigacoes.Image = ImageList1.Images(5)
                        NomeCanal.ForeColor = Color.Black
                    Case 6 'digital preto
                        cmdCanalLigacoes.Image = ImageList1.Images(6)
                        NomeCanal.ForeColor = Color.Black
                    Case 7 'digital verde
                        cmdCanalLigacoes.Image = ImageList1.Images(7)
                        NomeCanal.ForeColor = Color.Black
                    Case 8 'digital vermelho
                        cmdCanalLigacoes.Image = ImageList1.Images(8)
                        NomeCanal.ForeColor = Color.Black
                End Select

            Case Else
                cmdCanalLigacoes.Image = ImageList1.Images(0)
                NomeCanal.ForeColor = Color.Black

        End Select

        If tipo = 0 Then
        Else
        End If
    End Function

    Public Function fnMudaCor(Optional ByVal cor As Long = 0) As Boolean

    End Function

    ''' <summary>
    ''' Switches the menu check, the flag, the idle timer and the host notification together, so all
    ''' four always agree.
    ''' </summary>
    Public Function fnMostraTempoOcioso()

        If Me.MostrarTempoOciosoToolStripMenuItem.Checked = False Then
            MostrarTempoOciosoToolStripMenuItem.Checked = True
            tempoOciosoAtivo = True
            tmrTempoOcioso.Enabled = True
            RaiseEvent HabilitaTempoOcioso(indice, True)
        Else
            MostrarTempoOciosoToolStripMenuItem.Checked = False
            tempoOciosoAtivo = False
            tmrTempoOcioso.Enabled = False
            RaiseEvent HabilitaTempoOcioso(indice, False)
        End If
    End Function


    ''' <summary>
    ''' Counts every tick but writes the label only when idle display is on and the use timer is
    ''' stopped. Otherwise it just resets the colour and leaves the text that tmrTempo_Tick last
    ''' wrote.
    ''' </summary>
    Private Sub tmrTempoOcioso_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTempoOcioso.Tick

        Dim Initialtime As Integer
        Dim horastr As String
        tempoOcioso += 1
        horastr = CStr(tempoOcioso)
        Initialtime = CInt(horastr)
        Dim spn As TimeSpan = New TimeSpan(0, 0, Initialtime)
        horastr = spn.Hours.ToString("00") & ":" & spn.Minutes.ToString("00") & ":" & spn.Seconds.ToString("00")

        If tempoOciosoAtivo = True And tmrTempo.Enabled = False Then
            lbTempo.Text = "Ocioso:" & vbNewLine & horastr
            lbTempo.ForeColor = Color.DarkGray
        Else
            lbTempo.ForeColor = Color.Gainsboro
        End If

    End Sub

    ''' <summary>
    ''' Sets ToolTip1's hover text on the number box and stores the contact text in Contato for
    ''' fnMostraTooltipContatoNumero.
    ''' </summary>
    Function AtribuiContatoAoTooltipNumero(ByVal textoContato As String) As Boolean

        Dim novoToolTip As New ToolTip
        With ToolTip1
            .ToolTipTitle = "Contato"
            .SetToolTip(txtBinaLabel, textoContato)
        End With
        Contato = textoContato


    End Function

    ''' <summary>
    ''' Shows the stored contact on demand. The number becomes the tooltip title, replacing the
    ''' "Contato" title set when the contact was assigned.
    ''' </summary>
    Sub fnMostraTooltipContatoNumero()
        ToolTip1.ToolTipTitle = txtBinaLabel.Text
        ToolTip1.Show(Contato, txtBinaLabel)
    End Sub

    Public Function fnObtemNomeDoCanal() As String
        Return NomeCanal.Text.ToString
    End Function

#End Region

End Class
