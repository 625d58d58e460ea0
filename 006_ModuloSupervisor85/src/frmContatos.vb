' Maintains a contacts table through a Windows Forms screen that searches, inserts, updates and
' deletes rows over one OleDb connection opened at load. Each search rebuilds both the data set
' and the adapter, so saving and deleting always work through whatever the last search or reload
' produced. Selecting a grid row copies its values into the text boxes and sets the edit flag, and
' saving then chooses between insert and update by that flag. Buttons and text boxes are switched
' on and off in groups to move the screen between browsing, editing and new-record states.
Imports System.Data.OleDb
Public Class frmContatos
    ''' <summary>
    ''' Opened in Load and left open for the life of the form; every adapter below is built on it.
    ''' </summary>
    Dim cntConexao As New OleDbConnection
    Dim daContatos As OleDbDataAdapter
    Dim dsContatos As DataSet
    Dim ds1 As DataSet
    ''' <summary>
    ''' Grid row index captured when a row is selected, later used by the update path of
    ''' cmdGravar_Click.
    ''' </summary>
    Dim defRegistroAtual As Integer
    ''' <summary>
    ''' False means the next save inserts a new row, True means it updates the row at
    ''' defRegistroAtual.
    ''' </summary>
    Dim defEstadoEditando As Boolean
    ''' <summary>
    ''' Table name used both when filling the data set and when looking the table up again; set once
    ''' in Load.
    ''' </summary>
    Dim nomeTabelaPrincipal As String
    Private Sub frmContatos_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtPesquisar.Focus()
    End Sub

    ''' <summary>
    ''' Undoes the transparency set in Load and resets the shared subform flag.
    ''' </summary>
    Private Sub frmContatos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Preferencias.HabilitaTransparencia Then
            frmPrincipal.Opacity = 1
        End If
        Try
            ' Thread.Start throws if the thread was already started or has finished, and the empty
            ' Catch ignores that.
            frmPrincipal.receiveThread.Start()
        Catch

        End Try
        subform = False
    End Sub

    Private Sub frmContatos_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then
        End If
        If e.KeyCode = Keys.F5 Then
            cmdPesquisar_Click(Nothing, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' The order matters: the connection and table name must be set before the first fill, and
    ''' buttons are disabled before New and Close are switched back on.
    ''' </summary>
    Private Sub frmContatos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Preferencias.HabilitaTransparencia Then
            frmPrincipal.Opacity = 0.7
        End If
        Application.DoEvents()
        cntConexao.ConnectionString = ConexaoGeral
        cntConexao.Open()
        nomeTabelaPrincipal = "contatos"
        Call fnDesativaBotoes()
        Call fnPopulaDataAdapterEDataSet()
        Call fnDesativaControleTextbox()
        cmdNovo.Enabled = True
        cmdFechar.Enabled = True
        ' When numeroBinaSelecionado holds a value, it is used as the initial search text so the
        ' form opens already filtered.
        If numeroBinaSelecionado <> "" Then
            Me.txtPesquisar.Text = numeroBinaSelecionado
            cmdPesquisar_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Builds the grid's columns and layout from a query that filters on id=0, so the grid shows
    ''' only rows whose id is 0 until a search runs. Also called after a failed save to throw away
    ''' unsaved changes and reset the grid.
    ''' </summary>
    Public Function fnPopulaDataAdapterEDataSet() As Boolean
        Dim sel As String = "Select "
        sel += "id as [id],"
        sel += "nome as [Nome],"
        sel += "email as [Email],"
        sel += "endereco as [Endereço],"
        sel += "fone1 as [Telefone1],"
        sel += "fone2 as [Telefone2],"
        sel += "fone3 as [Telefone3],"
        sel += "fone4 as [Telefone4],"
        sel += "observacao as [Observação] "
        sel += "from contatos where id=0 order by nome asc "
        dsContatos = New DataSet
        daContatos = New OleDbDataAdapter(sel, cntConexao)
        ' Fill creates the table with the aliased column names, which the bindings, save code and
        ' formatting all look up by name.
        daContatos.Fill(dsContatos, nomeTabelaPrincipal)
        Me.DataGridView1.DataSource = dsContatos.Tables(nomeTabelaPrincipal)
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ScrollBars = ScrollBars.Vertical
        Me.DataGridView1.Columns.Item(0).Visible = False
        ' Widths are set by position first; the column order follows the select list, so index 4
        ' is Telefone1 and its width of 70 is replaced by 100 below.
        Me.DataGridView1.Columns.Item(1).Width = 200
        Me.DataGridView1.Columns.Item(2).Width = 55
        Me.DataGridView1.Columns.Item(3).Width = 70
        Me.DataGridView1.Columns.Item(4).Width = 70
        Me.DataGridView1.Columns.Item(5).Width = 20
        Me.DataGridView1.Columns.Item(6).Width = 20
        Me.DataGridView1.Columns.Item(7).Width = 20
        Me.DataGridView1.Columns.Item(8).Width = 200
        Me.DataGridView1.Columns("Telefone1").Width = 100
        ' Telefone2 to Telefone4 start narrow (20) with a ">" header; clicking one of them in
        ' CellClick widens them and restores real headers.
        Me.DataGridView1.Columns("Telefone2").HeaderCell.Value = ">"
        Me.DataGridView1.Columns("Telefone3").HeaderCell.Value = ">"
        Me.DataGridView1.Columns("Telefone4").HeaderCell.Value = ">"
    End Function


    ''' <summary>
    ''' Clears every binding in the three group boxes. Each Clear is wrapped so one failing control
    ''' does not stop the rest.
    ''' </summary>
    Private Sub fnRemoveDataBinding()
        For Each ctl As Control In GroupBox1.Controls
            Try
                ctl.DataBindings.Clear()
            Catch ex As Exception

            End Try
        Next
        For Each ctl As Control In GroupBox2.Controls
            Try
                ctl.DataBindings.Clear()
            Catch ex As Exception

            End Try
        Next
        For Each ctl As Control In GroupBox3.Controls
            Try
                ctl.DataBindings.Clear()
            Catch ex As Exception

            End Try
        Next
    End Sub
    ''' <summary>
    ''' Only exact TextBox, MaskedTextBox and ComboBox types are matched by name, so subclasses of
    ''' these are left untouched. The same test is used by the next two methods.
    ''' </summary>
    Public Sub fnDesativaControleTextbox()
        For Each ctl As Control In GroupBox3.Controls
            If ctl.GetType.ToString = "System.Windows.Forms.TextBox" Or ctl.GetType.ToString = "System.Windows.Forms.MaskedTextBox" Or ctl.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                ctl.Enabled = False
            End If
        Next
    End Sub
    Public Sub fnAtivaControleTextbox()
        For Each ctl As Control In GroupBox3.Controls
            If ctl.GetType.ToString = "System.Windows.Forms.TextBox" Or ctl.GetType.ToString = "System.Windows.Forms.MaskedTextBox" Or ctl.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                ctl.Enabled = True
            End If
        Next
    End Sub
    Public Sub fnLimpaControles()
        For Each ctl As Control In GroupBox3.Controls
            If ctl.GetType.ToString = "System.Windows.Forms.TextBox" Or ctl.GetType.ToString = "System.Windows.Forms.MaskedTextBox" Or ctl.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                ctl.Text = ""
            End If
        Next
    End Sub
    ''' <summary>
    ''' Close is re-enabled after the loop so the form can always be closed, whatever state the
    ''' other buttons end in.
    ''' </summary>
    Public Sub fnDesativaBotoes()
        For Each ctl As Control In Panel1.Controls
            If ctl.GetType.ToString = "System.Windows.Forms.Button" Then
                ctl.Enabled = False
            End If
        Next
        cmdFechar.Enabled = True
    End Sub
    ''' <summary>
    ''' Copies the current grid row into the text boxes by binding them to the table and then
    ''' clearing the bindings, which leaves the values as plain text. Any exception, such as no
    ''' current row, is swallowed and leaves the form as it was.
    ''' </summary>
    Private Function fnSelecionaRegistroGrid() As Boolean
        Try
            ' Moving the binding position first makes each binding added next read from the
            ' clicked row.
            Me.BindingContext(dsContatos.Tables(nomeTabelaPrincipal)).Position = DataGridView1.CurrentRow.Index
            Call fnAtivaControleTextbox()
            txtEmail.DataBindings.Add("text", dsContatos.Tables(nomeTabelaPrincipal), "Email")
            txtEndereco.DataBindings.Add("text", dsContatos.Tables(nomeTabelaPrincipal), "Endereço")
            txtFone1.DataBindings.Add("text", dsContatos.Tables(nomeTabelaPrincipal), "Telefone1")
            txtFone2.DataBindings.Add("text", dsContatos.Tables(nomeTabelaPrincipal), "Telefone2")
            txtFone3.DataBindings.Add("text", dsContatos.Tables(nomeTabelaPrincipal), "Telefone3")
            txtFone4.DataBindings.Add("text", dsContatos.Tables(nomeTabelaPrincipal), "Telefone4")
            txtNome.DataBindings.Add("text", dsContatos.Tables(nomeTabelaPrincipal), "Nome")
            txtObservacao.DataBindings.Add("text", dsContatos.Tables(nomeTabelaPrincipal), "Observação")
            fnDesativaBotoes()
            cmdGravar.Enabled = True
            cmdNovo.Enabled = True
            cmdExcluir.Enabled = True
            cmdImprimir.Enabled = True
            ' Bindings are cleared after the buttons are set, so later typing does not write
            ' straight into the data set; changes reach the row only through cmdGravar_Click.
            Call fnRemoveDataBinding()
            defEstadoEditando = True
            defRegistroAtual = Me.DataGridView1.CurrentRow.Index
            txtNome.Focus()
        Catch ex As Exception

        End Try
    End Function

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reruns on every key release in the search box and on F5, replacing dsContatos and daContatos
    ''' each time.
    ''' </summary>
    Private Sub cmdPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPesquisar.Click
        Try
            dsContatos = New DataSet
            Dim sel As String = ""
            sel += "select "
            sel += "id as [id],"
            sel += "nome as [Nome],"
            sel += "email as [Email],"
            sel += "endereco as [Endereço],"
            sel += "fone1 as [Telefone1],"
            sel += "fone2 as [Telefone2],"
            sel += "fone3 as [Telefone3],"
            sel += "fone4 as [Telefone4],"
            sel += "observacao as [Observação] "
            sel += "from contatos where "
            ' OleDb uses positional ? markers, so the nine markers here must match the nine
            ' parameters added below, in order.
            sel += "(email like ?) or "
            sel += "(endereco like ?) or "
            sel += "(fone1 like ?) or "
            sel += "(fone2 like ?) or "
            sel += "(fone3 like ?) or "
            sel += "(fone4 like ?) or "
            sel += "(id like ?) or "
            sel += "(nome like ?) or "
            sel += "(observacao like ?);"
            daContatos = New OleDbDataAdapter(sel, cntConexao)
            ' Every marker gets the same value wrapped in % wildcards, so typing "55" matches any
            ' contact with "55" anywhere in these fields; an empty box gives "%%" and matches
            ' every row with a non-null value in at least one field.
            For i As Integer = 1 To 9
                daContatos.SelectCommand.Parameters.AddWithValue("?", "%" & Me.txtPesquisar.Text & "%")
            Next
            daContatos.Fill(dsContatos, nomeTabelaPrincipal)
            Me.DataGridView1.DataSource = dsContatos.Tables(nomeTabelaPrincipal)
        Catch ex As Exception
            ' Errors are written to Supervisor.log beside the executable instead of being shown.
            modDbFunctions.fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   " & "[" & ex.StackTrace & "]", System.Windows.Forms.Application.StartupPath & "\" & "Supervisor.log", True, True, "Supervisor85")
        End Try
    End Sub

    
    ''' <summary>
    ''' Switches to new-record mode: clears fields, leaves only Save and Close usable, and clears
    ''' the edit flag so the next save inserts.
    ''' </summary>
    Private Sub cmdNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNovo.Click
        Call fnLimpaControles()
        Call fnDesativaBotoes()
        Call fnAtivaControleTextbox()
        defEstadoEditando = False
        cmdGravar.Enabled = True
        txtNome.Focus()
    End Sub

    Private Sub txtPesquisar_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPesquisar.KeyUp
        cmdPesquisar_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Loads the clicked row into the text boxes; columns 5 to 7 are Telefone2 to Telefone4, and
    ''' clicking any of them widens all four phone columns and replaces the "&gt;" headers.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Call fnSelecionaRegistroGrid()
        If e.ColumnIndex = 5 Or e.ColumnIndex = 6 Or e.ColumnIndex = 7 Then
            Me.DataGridView1.Columns("Telefone1").Width = 100
            Me.DataGridView1.Columns("Telefone2").Width = 100
            Me.DataGridView1.Columns("Telefone3").Width = 100
            Me.DataGridView1.Columns("Telefone4").Width = 100
            Me.DataGridView1.Columns("Telefone2").HeaderCell.Value = "Telefone 2"
            Me.DataGridView1.Columns("Telefone3").HeaderCell.Value = "Telefone 3"
            Me.DataGridView1.Columns("Telefone4").HeaderCell.Value = "Telefone 4"
        End If
    End Sub
    ''' <summary>
    ''' Writes the text boxes back to the table and pushes the change to the database through
    ''' daContatos, inserting or updating according to defEstadoEditando.
    ''' </summary>
    Private Sub cmdGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGravar.Click
        Dim myNewRow As DataRow
        Dim myDataRow As DataRow
        If defEstadoEditando = False Then
            ' The new row leaves id unset; the insert command generated from the adapter's select
            ' query supplies the other columns.
            myNewRow = dsContatos.Tables(nomeTabelaPrincipal).NewRow()
            Try
                myNewRow("Nome") = txtNome.Text
                myNewRow("Email") = txtEmail.Text
                myNewRow("Endereço") = txtEndereco.Text
                myNewRow("Telefone1") = txtFone1.Text
                myNewRow("Telefone2") = txtFone2.Text
                myNewRow("Telefone3") = txtFone3.Text
                myNewRow("Telefone4") = txtFone4.Text
                myNewRow("Observação") = txtObservacao.Text
                dsContatos.Tables(nomeTabelaPrincipal).Rows.Add(myNewRow)
                ' The command builder generates the insert, update and delete commands from the
                ' adapter's select query when Update runs; update and delete rely on id being in
                ' that query.
                Dim MyCommandBuilder As OleDbCommandBuilder = New OleDbCommandBuilder(daContatos)
                daContatos.Update(dsContatos, nomeTabelaPrincipal)
                myNewRow.AcceptChanges()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Erro")
                ' A failed insert reloads the empty layout, dropping the unsaved row and the
                ' current search results.
                Call fnPopulaDataAdapterEDataSet()
                Exit Sub
            End Try
        Else
            If defEstadoEditando = True Then
                Try
                    ' defRegistroAtual is a grid row index, read through the default view the
                    ' grid shows. Any search between selecting and saving replaces the table, and
                    ' the index then points into the new one.
                    myDataRow = dsContatos.Tables(nomeTabelaPrincipal).DefaultView(defRegistroAtual).Row
                    myDataRow.BeginEdit()
                    myDataRow("Nome") = txtNome.Text
                    myDataRow("Email") = txtEmail.Text
                    myDataRow("Endereço") = txtEndereco.Text
                    myDataRow("Telefone1") = txtFone1.Text
                    myDataRow("Telefone2") = txtFone2.Text
                    myDataRow("Telefone3") = txtFone3.Text
                    myDataRow("Telefone4") = txtFone4.Text
                    myDataRow("Observação") = txtObservacao.Text
                    myDataRow.EndEdit()
                    Dim MyCommandBuilder As OleDbCommandBuilder = New OleDbCommandBuilder(daContatos)
                    daContatos.Update(dsContatos, nomeTabelaPrincipal)
                    myDataRow.AcceptChanges()
                    myDataRow.EndEdit()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Erro")
                    ' Reloading drops the edit that failed to save, as for a failed insert.
                    Call fnPopulaDataAdapterEDataSet()
                    Exit Sub
                End Try
            End If
        End If
        ' Only reached after a successful save; the message and the reset of buttons and fields
        ' depend on the mode just used.
        If defEstadoEditando = True Then
            MsgBox("Registro atualizado com sucesso!.", MsgBoxStyle.Information)
            Me.DataGridView1.Enabled = True
        Else
            MsgBox("Registro gravado com sucesso!.", MsgBoxStyle.Information)
        End If
        ' Returns to browsing: fields cleared and locked, New and Delete available, Save disabled
        ' until another row or New is chosen.
        Call fnDesativaBotoes()
        cmdNovo.Enabled = True
        cmdExcluir.Enabled = True
        Call fnLimpaControles()
        Call fnDesativaControleTextbox()
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        Call fnSelecionaRegistroGrid()
    End Sub


    ''' <summary>
    ''' Asks for confirmation, then deletes the row from the table and from the database in one
    ''' Update call.
    ''' </summary>
    Private Sub cmdExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcluir.Click
        If MsgBox("Deseja realmente excluir o registro ?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
            Try
                ' Deletion uses the grid's current row, not defRegistroAtual, read through the
                ' default view the grid shows.
                dsContatos.Tables(nomeTabelaPrincipal).DefaultView(Me.DataGridView1.CurrentRow.Index).Row.Delete()
                Dim MyCommandBuilder As OleDbCommandBuilder = New OleDbCommandBuilder(daContatos)
                daContatos.Update(dsContatos, nomeTabelaPrincipal)
                dsContatos.AcceptChanges()
                MsgBox("Registro excluído.", MsgBoxStyle.Information, Me.Text)
            Catch ex As Exception
                ' A missing current row or a database error both end here, and the fields are
                ' still cleared and locked afterwards.
                MsgBox("Erro ao excluir registro, " & ex.Message, MsgBoxStyle.Critical, "Exclusão de registro")
            End Try
            Call fnDesativaControleTextbox()
            Call fnLimpaControles()
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Call fnAtivaControleTextbox()
    End Sub

    ''' <summary>
    ''' Formats the four phone columns for display only; the stored values are unchanged. Any
    ''' exception, such as a null cell value, leaves that cell showing its raw value.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Try
            If Me.DataGridView1.Columns(e.ColumnIndex).Name = "Telefone1" Then
                e.Value = fnFormataTelefone(e.Value)
            End If
            If Me.DataGridView1.Columns(e.ColumnIndex).Name = "Telefone2" Then
                e.Value = fnFormataTelefone(e.Value)
            End If
            If Me.DataGridView1.Columns(e.ColumnIndex).Name = "Telefone3" Then
                e.Value = fnFormataTelefone(e.Value)
            End If
            If Me.DataGridView1.Columns(e.ColumnIndex).Name = "Telefone4" Then
                e.Value = fnFormataTelefone(e.Value)
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Chooses a layout by length and prefix; other lengths, and 8-digit numbers starting with
    ''' 0800, are returned unchanged.
    ''' </summary>
    Public Function fnFormataTelefone(ByVal numero As String) As String
        If Not numero Like "0800*" And numero.Length = 8 Then
            ' Eight digits, e.g. "12345678", become "1234-5678".
            numero = numero.Insert((numero.Length - 4), "-")
        ElseIf numero.Length = 11 And numero Like "0800*" Then
            ' An 11-digit 0800 number such as "08001234567" becomes "0800-1234567" and then
            ' "0800-123-4567".
            numero = numero.Insert(4, "-").Insert(8, "-")
        ElseIf numero.Length = 10 Then
            ' Ten digits, e.g. "1133334444", become "(1133334444", then "(11) 33334444", then
            ' "(11) 3333-4444".
            numero = numero.Insert(0, "(").Insert(3, ") ").Insert(9, "-")
        ElseIf numero.Length = 11 Then
            ' Other 11-digit numbers, e.g. "11933334444", become "(119) 33334444" and then "(119)
            ' 3333-4444".
            numero = numero.Insert(0, "(").Insert(4, ") ").Insert(10, "-")
        Else

        End If
        Return numero
    End Function

    ''' <summary>
    ''' Passes the current text box values, not the stored row, to the print form and shows it
    ''' modally; nothing happens while Nome is empty.
    ''' </summary>
    Private Sub cmdImprimir_Click(sender As Object, e As System.EventArgs) Handles cmdImprimir.Click
        If Not String.IsNullOrEmpty(Me.txtNome.Text) Then
            Dim frm As New frmImpressaoContatos
            frm.Nome = txtNome.Text
            frm.Endereço = txtEndereco.Text
            frm.Telefone1 = txtFone1.Text
            frm.Telefone2 = txtFone2.Text
            frm.Telefone3 = txtFone3.Text
            frm.Telefone4 = txtFone4.Text
            frm.Observação = txtObservacao.Text
            frm.ShowDialog(Me)
        End If
    End Sub
End Class
