' STAND-IN for the CristiPotlog.Controls wizard control, a third-party control that no registry
' serves. A small working replacement with what the setup wizard uses: pages shown one at a time
' (a header over the top of a standard page, with its title and description), Back / Next / Cancel buttons with their
' enabled state and texts, Next() and Back() from code, AfterSwitchPages, Cancel and Finish. On the
' last page the Next button finishes.
Namespace Global.CristiPotlog.Controls

    Public Enum WizardPageStyle
        Standard
        Welcome
        Finish
        Custom
    End Enum

    Public Class WizardPage
        Inherits Panel

        Public Property Title As String = ""
        Public Property Description As String = ""
        Public Property Style As WizardPageStyle = WizardPageStyle.Standard
    End Class

    Public Class WizardPagesCollection
        Inherits Collections.ObjectModel.Collection(Of WizardPage)

        Private ReadOnly dono As Wizard

        Friend Sub New(ByVal dono As Wizard)
            Me.dono = dono
        End Sub

        Public Sub AddRange(ByVal paginas() As WizardPage)
            For Each pagina As WizardPage In paginas
                Add(pagina)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As WizardPage)
            MyBase.InsertItem(index, item)
            dono.AdicionaPagina(item)
        End Sub
    End Class

    Public Class Wizard
        Inherits UserControl

        Public Class AfterSwitchPagesEventArgs
            Inherits EventArgs

            Public ReadOnly Property OldIndex As Integer
            Public ReadOnly Property NewIndex As Integer

            Public Sub New(ByVal oldIndex As Integer, ByVal newIndex As Integer)
                Me.OldIndex = oldIndex
                Me.NewIndex = newIndex
            End Sub
        End Class

        Public Delegate Sub AfterSwitchPagesEventHandler(ByVal sender As Wizard, ByVal e As AfterSwitchPagesEventArgs)

        Public Event AfterSwitchPages As AfterSwitchPagesEventHandler
        Public Event Cancel As System.ComponentModel.CancelEventHandler
        Public Event Finish As EventHandler

        Private ReadOnly cabecalho As New Panel With {.Height = 56, .BackColor = Color.White}
        Private ReadOnly lblTitulo As New Label With {.Location = New Point(12, 6), .AutoSize = True, .Font = New Font(Control.DefaultFont, FontStyle.Bold)}
        Private ReadOnly lblDescricao As New Label With {.Location = New Point(24, 26), .AutoSize = True}
        Private ReadOnly rodape As New Panel With {.Height = 51}
        Private ReadOnly cmdVoltar As New Button With {.Name = "cmdVoltar", .Size = New Size(88, 26)}
        Private ReadOnly cmdAvancar As New Button With {.Name = "cmdAvancar", .Size = New Size(88, 26)}
        Private ReadOnly cmdCancelar As New Button With {.Name = "cmdCancelar", .Size = New Size(88, 26)}
        Private indice As Integer = -1
        Private _nextEnabled As Boolean = True
        Private _backEnabled As Boolean = True
        Private _nextText As String = "&Next >"
        Private _backText As String = "< &Back"

        Public ReadOnly Property Pages As WizardPagesCollection
        Public Property HeaderImage As Image
        Public Property WelcomeImage As Image
        Public Property FinishText As String = "Concluir"

        Public Sub New()
            Pages = New WizardPagesCollection(Me)
            cabecalho.Controls.Add(lblTitulo)
            cabecalho.Controls.Add(lblDescricao)
            rodape.Controls.AddRange(New Control() {cmdVoltar, cmdAvancar, cmdCancelar})
            Controls.Add(cabecalho)
            Controls.Add(rodape)
            cmdCancelar.Text = "Cancel"
            AddHandler cmdVoltar.Click, Sub() Back()
            AddHandler cmdAvancar.Click, AddressOf Avancar_Click
            AddHandler cmdCancelar.Click, AddressOf Cancelar_Click
            AtualizaBotoes()
        End Sub

        Public ReadOnly Property SelectedPage As WizardPage
            Get
                If indice < 0 OrElse indice >= Pages.Count Then Return Nothing
                Return Pages(indice)
            End Get
        End Property

        Public Property NextEnabled As Boolean
            Get
                Return _nextEnabled
            End Get
            Set(ByVal value As Boolean)
                _nextEnabled = value
                AtualizaBotoes()
            End Set
        End Property

        Public Property BackEnabled As Boolean
            Get
                Return _backEnabled
            End Get
            Set(ByVal value As Boolean)
                _backEnabled = value
                AtualizaBotoes()
            End Set
        End Property

        Public Property NextText As String
            Get
                Return _nextText
            End Get
            Set(ByVal value As String)
                _nextText = value
                AtualizaBotoes()
            End Set
        End Property

        Public Property BackText As String
            Get
                Return _backText
            End Get
            Set(ByVal value As String)
                _backText = value
                AtualizaBotoes()
            End Set
        End Property

        Public Property CancelText As String
            Get
                Return cmdCancelar.Text
            End Get
            Set(ByVal value As String)
                cmdCancelar.Text = value
            End Set
        End Property

        ''' <summary>Shows the next page; on the last page it finishes.</summary>
        Public Sub [Next]()
            If indice >= Pages.Count - 1 Then
                RaiseEvent Finish(Me, EventArgs.Empty)
                Dim formulario As Form = FindForm()
                If formulario IsNot Nothing Then formulario.Close()
            Else
                MostraPagina(indice + 1)
            End If
        End Sub

        Public Sub Back()
            If indice > 0 Then MostraPagina(indice - 1)
        End Sub

        Friend Sub AdicionaPagina(ByVal pagina As WizardPage)
            If Not Controls.Contains(pagina) Then Controls.Add(pagina)
            pagina.Visible = False
            If indice < 0 Then
                indice = 0
                pagina.Visible = True
                AtualizaCabecalho()
            End If
            PerformLayout()
        End Sub

        Private Sub MostraPagina(ByVal novo As Integer)
            Dim antigo As Integer = indice
            indice = novo
            For i As Integer = 0 To Pages.Count - 1
                Pages(i).Visible = (i = novo)
            Next
            AtualizaCabecalho()
            AtualizaBotoes()
            PerformLayout()
            RaiseEvent AfterSwitchPages(Me, New AfterSwitchPagesEventArgs(antigo, novo))
        End Sub

        Private Sub AtualizaCabecalho()
            Dim pagina As WizardPage = SelectedPage
            cabecalho.Visible = pagina IsNot Nothing AndAlso pagina.Style <> WizardPageStyle.Welcome AndAlso pagina.Style <> WizardPageStyle.Finish
            If pagina IsNot Nothing Then
                lblTitulo.Text = pagina.Title
                lblDescricao.Text = pagina.Description
            End If
        End Sub

        Private Sub AtualizaBotoes()
            Dim ultima As Boolean = Pages IsNot Nothing AndAlso indice = Pages.Count - 1 AndAlso indice >= 0
            cmdVoltar.Text = _backText
            cmdVoltar.Enabled = _backEnabled AndAlso indice > 0
            cmdAvancar.Text = If(ultima, FinishText, _nextText)
            cmdAvancar.Enabled = ultima OrElse _nextEnabled
        End Sub

        Private Sub Avancar_Click(ByVal sender As Object, ByVal e As EventArgs)
            [Next]()
        End Sub

        Private Sub Cancelar_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim args As New System.ComponentModel.CancelEventArgs()
            RaiseEvent Cancel(Me, args)
            If Not args.Cancel Then
                Dim formulario As Form = FindForm()
                If formulario IsNot Nothing Then formulario.Close()
            End If
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            rodape.SetBounds(0, Height - rodape.Height, Width, rodape.Height)
            cmdCancelar.Location = New Point(Width - 100, 9)
            cmdAvancar.Location = New Point(Width - 200, 9)
            cmdVoltar.Location = New Point(Width - 292, 9)
            cabecalho.SetBounds(0, 0, Width, cabecalho.Height)
            cabecalho.BringToFront()
            For Each pagina As WizardPage In Pages
                pagina.SetBounds(0, 0, Width, Height - rodape.Height)
            Next
            MyBase.OnLayout(e)
        End Sub
    End Class

End Namespace
