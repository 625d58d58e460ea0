' Keeps the OLE DB database schema current and drives the user, permission and channel steps of
' the setup wizard. The schema routines create tables or add columns, then catch the error a
' second run raises (for example, a column that already exists) and either ignore it or log it, so
' later steps still run. The connection string comes from modDefinicoes.ConexaoGeral.
' Preferencias.TipoDatabase picks the SQL dialect: 0 uses ADD COLUMN and long, 1 uses ADD and int.
' The event handlers share form fields (alteraSenha, defNovoRegistro, fimWizard, dsUsuario,
' daUsuario); Cancel sets fimWizard, and Finish reads it to decide whether to save instance
' settings and restart.
#Region "Imports"
Imports System.Data
Imports System.Data.OleDb
Imports ModuloSupervisor85.modDbFunctions
Imports ModuloSupervisor85.modBasicFunctions
Imports ModuloSupervisor85.modDefinicoes
#End Region

Partial Public Class frmAssistente
    Inherits System.Windows.Forms.Form

#Region "Properties"

#End Region



#Region "Funções -  Regras das Tabelas"

    'preenche os canais
    Function fnVerificaPreencheCanais() As Boolean
        Dim strSql As String
        Dim drPas As OleDbDataReader
        Dim cdPas As New OleDbCommand
        Dim conexao As OleDbConnection = Nothing
        Try
            conexao = New OleDbConnection(modDefinicoes.ConexaoGeral)
            conexao.Open()
            cdPas.Connection = conexao
            cdPas.CommandText = "Select count (*) from pas"
            ' With CommandBehavior.CloseConnection, closing drPas also closes conexao, so no
            ' separate Close is needed on success.
            drPas = cdPas.ExecuteReader(CommandBehavior.CloseConnection)

            ' COUNT(*) yields one row, so the loop body runs once.
            Do While drPas.Read
                ' Example: an empty table with 8 selected inserts Pa 1 to 8, named "Canal 01" to
                ' "Canal 08", with tipo '0'. A non-numeric ddlQtdLinhas makes Int throw, which
                ' lands in the Catch below.
                If Int(drPas(0).ToString) = 0 Then
                    For i As Integer = 1 To Int(ddlQtdLinhas.Text)
                        strSql = "insert into pas (Pa,Nome_pa,tipo)values(" & i & ",'Canal " & i.ToString("00") & "','0')"
                        modDbFunctions.fnExecutaOledbSql(strSql, modDefinicoes.ConexaoGeral)
                    Next
                ElseIf Int(drPas(0).ToString) < Int(ddlQtdLinhas.Text) Then
                    ' New numbers continue from the row count. Example: 3 existing rows and 8
                    ' selected inserts Pa 4 to 8.
                    For i As Integer = Int(drPas(0).ToString) + 1 To Int(ddlQtdLinhas.Text)
                        strSql = "insert into pas (Pa,Nome_pa,tipo)values(" & i & ",'Canal " & i.ToString("00") & "','0')"
                        modDbFunctions.fnExecutaOledbSql(strSql, modDefinicoes.ConexaoGeral)
                    Next
                Else
                    ''Banco tem maios canais do que foi configurado.

                End If
            Loop
            drPas.Close()
        Catch
            ' conexao is Nothing if the constructor failed; the inner Try absorbs the resulting
            ' error.
            Try : conexao.Close() : Catch : End Try
        End Try
    End Function


    'cria a tabela tbacRamal
    Sub sbAdicionaTabelaTbAcRamal()
        Dim strSQL As String
        Dim dr As OleDbDataReader
        Dim cd As New OleDbCommand
        Try

            Dim conexao As New OleDbConnection(modDefinicoes.ConexaoGeral)
            conexao.Open()

            cd.Connection = conexao


            strSQL = "CREATE TABLE tbAcRamal"
            strSQL &= "(id long IDENTITY(1,1) CONSTRAINT primarykey PRIMARY KEY,"
            strSQL &= "idusuario long,"
            strSQL &= "ramal TEXT (20), "
            strSQL &= "telefone TEXT (20), "
            strSQL &= "canal TEXT (4), "
            strSQL &= "FOREIGN KEY (idusuario) REFERENCES usuarios(id));"

            cd.CommandText = strSQL
            ' DDL runs through ExecuteReader; the returned reader carries no rows.
            dr = cd.ExecuteReader(CommandBehavior.CloseConnection)
            conexao.Close()

        Catch ex As Exception
        End Try

    End Sub

    'cria a tabela de emails
    Sub sbAdicionaTabelaEmail()
        Dim strSQL As String
        Dim dr As OleDbDataReader
        Dim cd As New OleDbCommand
        Try

            Dim conexao As New OleDbConnection(modDefinicoes.ConexaoGeral)
            conexao.Open()

            cd.Connection = conexao


            strSQL = "CREATE TABLE tbEmail"
            strSQL &= "(id long IDENTITY(1,1) CONSTRAINT primarykey PRIMARY KEY,"
            strSQL &= "idusuario long,"
            strSQL &= "email TEXT (100), "
            strSQL &= "senha TEXT (50), "
            strSQL &= "smtp TEXT (50), "
            strSQL &= "FOREIGN KEY (idusuario) REFERENCES usuarios(id));"

            cd.CommandText = strSQL
            dr = cd.ExecuteReader(CommandBehavior.CloseConnection)
            conexao.Close()

        Catch ex As Exception
        End Try

    End Sub

    'altera a tabela tbacRamal para adicionar o campo telefone e canal
    Sub sbAlteraTabelaTbAcRamal()
        Dim strSQL As String
        Dim dr As OleDbDataReader
        Dim cd As New OleDbCommand
        Dim conexao As New OleDbConnection(modDefinicoes.ConexaoGeral)
        ' Open is outside any Try, so a failed Open propagates to the caller.
        conexao.Open()
        cd.Connection = conexao


        ' Each ALTER has its own Try, so an existing telefone column does not stop canal from
        ' being added.
        Try
            strSQL = "ALTER TABLE tbAcRamal add column telefone TEXT (20);"
            cd.CommandText = strSQL
            ' This reader is opened without CloseConnection so the connection stays open for the
            ' second ALTER.
            dr = cd.ExecuteReader()
            dr.Close()
        Catch ex As Exception
        End Try

        Try
            strSQL = "ALTER TABLE tbAcRamal add column canal TEXT (4);"
            cd.CommandText = strSQL
            dr = cd.ExecuteReader(CommandBehavior.CloseConnection)
            dr.Close()
            conexao.Close()
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Adds the ramal text column to ligacoes; any failure, including an existing column, is
    ''' ignored.
    ''' </summary>
    Sub sbAlteraTabelaRamal()
        Dim dr As OleDbDataReader
        Dim cd As New OleDbCommand
        Try

            Dim conexao As New OleDbConnection(modDefinicoes.ConexaoGeral)
            conexao.Open()

            cd.Connection = conexao


            cd.CommandText = "Alter table ligacoes add column ramal varchar(30);"
            dr = cd.ExecuteReader(CommandBehavior.CloseConnection)
            dr.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds nome and baixar_ligacoes to usuarios, then runs the admin password update.
    ''' </summary>
    Sub sbAlteraTabelaUsuarios()
        Debug.Print("sbAlteraTabelaUsuarios")
        Dim dr As OleDbDataReader
        Dim cd As OleDbCommand
        Dim conexao As OleDbConnection = Nothing
        Try
            conexao = New OleDbConnection(modDefinicoes.ConexaoGeral)
            conexao.Open()

            cd = New OleDbCommand
            cd.Connection = conexao


            ' Any TipoDatabase other than 0 or 1 leaves CommandText empty, so ExecuteReader throws
            ' and the error is logged.
            If modDefinicoes.Preferencias.TipoDatabase = 0 Then
                cd.CommandText = "Alter table usuarios add column nome varchar(250),baixar_ligacoes bit;"
            ElseIf modDefinicoes.Preferencias.TipoDatabase = 1 Then
                cd.CommandText = "Alter table usuarios add nome varchar(250),baixar_ligacoes bit;"
            End If

            dr = cd.ExecuteReader(CommandBehavior.CloseConnection)
            dr.Close()
            conexao.Close()

            ' Runs only after the ALTER succeeds. Once the columns exist, later calls fail at the
            ' ALTER and skip this update.
            fnResetaSenhaAdminMD5SHA1()


        Catch ex As Exception
            modDbFunctions.fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            ' This closes the local conexao declared before Try.
            ' The inner Try absorbs the error when it is Nothing.
            Try : conexao.Close() : Catch : End Try
        End Try

    End Sub

    ''' <summary>
    ''' Grants baixar_ligacoes to the login 'admin'; errors are ignored.
    ''' </summary>
    Function fnPermiteAdminBaixarLigacao() As Boolean
        Dim drUpdate As OleDbDataReader
        Dim cdUpdate As New OleDbCommand
        Try
            Dim conexao As New OleDbConnection(modDefinicoes.ConexaoGeral)
            conexao.Open()
            cdUpdate.Connection = conexao
            cdUpdate.CommandText = "update usuarios set baixar_ligacoes = true where usuarios.usuario='admin'"
            drUpdate = cdUpdate.ExecuteReader(CommandBehavior.CloseConnection)
            drUpdate.Close()
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Replaces the admin's stored senha with a fixed value, but only while it still equals one
    ''' specific earlier value.
    ''' </summary>
    Function fnResetaSenhaAdminMD5SHA1() As Boolean
        Dim conexao As OleDbConnection = Nothing
        Try
            conexao = New OleDbConnection(modDefinicoes.ConexaoGeral)
            conexao.Open()


            Dim cd As New OleDbCommand, dr As OleDbDataReader
            cd.Connection = conexao
            ' The senha condition leaves any other admin password untouched and makes repeated
            ' runs change nothing.
            cd.CommandText = "update usuarios set senha = 'DA39A3EE5E6B4B0D3255BFEF95601890AFD80709' where usuarios.usuario='admin' and senha='d41d8cd98f00b204e9800998ecf8427e'"
            dr = cd.ExecuteReader(CommandBehavior.CloseConnection)
            dr.Close()
            conexao.Close()

        Catch ex As Exception
            modDbFunctions.fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            Try : conexao.Close() : Catch : End Try
        End Try
    End Function


    ''' <summary>
    ''' Runs three independent stages on one connection object, each in its own Try: add an id
    ''' identity column, add Tipo and reset it, and seed the layout when config has none.
    ''' </summary>
    Sub sbAlteraTabelaPas()
        Dim strSql As String
        Dim cdAlteraPas As New OleDbCommand
        Dim drAlteraPas As OleDbDataReader
        Try
            Dim conexao As New OleDbConnection(modDefinicoes.ConexaoGeral)
            ' Each stage reopens conexao because the previous reader closed it through
            ' CloseConnection. Each Catch closes it so the next Open can succeed.
            Try
                conexao.Open()
                cdAlteraPas.Connection = conexao
                If modDefinicoes.Preferencias.TipoDatabase = 0 Then
                    strSql = "ALTER TABLE Pas add column id long IDENTITY(1,1);"
                Else
                    strSql = "ALTER TABLE Pas add id int IDENTITY(1,1);"
                End If
                cdAlteraPas.CommandText = strSql
                drAlteraPas = cdAlteraPas.ExecuteReader(CommandBehavior.CloseConnection)
                drAlteraPas.Close()
            Catch ex As Exception
                Try
                    conexao.Close()
                Catch : End Try
            End Try


            Try
                conexao.Open()
                cdAlteraPas.Connection = conexao
                If modDefinicoes.Preferencias.TipoDatabase = 0 Then
                    strSql = "ALTER TABLE Pas add column Tipo long;"
                Else
                    strSql = "ALTER TABLE Pas add Tipo int;"
                End If
                ' This inner Try absorbs a failed ALTER, such as Tipo already existing, so
                ' sbDefineTiposPas still runs. Every call therefore sets Tipo to 0 on all rows.
                Try
                    cdAlteraPas.CommandText = strSql
                    drAlteraPas = cdAlteraPas.ExecuteReader(CommandBehavior.CloseConnection)
                    drAlteraPas.Close()
                Catch
                    conexao.Close()
                End Try


                sbDefineTiposPas()


            Catch ex As Exception
                modDbFunctions.fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
                Try
                    conexao.Close()
                Catch : End Try
            End Try

            Try
                conexao.Open()
                cdAlteraPas.Connection = conexao
                If modDefinicoes.Preferencias.TipoDatabase = 0 Then
                    strSql = "select count(layout) from config"
                Else
                    strSql = "select count(layout) from config"
                End If

                cdAlteraPas.CommandText = strSql
                drAlteraPas = cdAlteraPas.ExecuteReader(CommandBehavior.CloseConnection)
                ' COUNT(layout) counts non-null layout values, so "0" means config has no layout
                ' stored yet, and only then is sbConfiguraPas(2) called.
                If drAlteraPas.Read Then
                    If drAlteraPas(0).ToString = "0" Then
                        modDbFunctions.sbConfiguraPas(2)
                    End If
                End If
                drAlteraPas.Close()
            Catch ex As Exception
                Try
                    conexao.Close()
                Catch : End Try
            End Try
        Catch ex As Exception
            modDbFunctions.fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try


    End Sub

    ''' <summary>
    ''' Sets Tipo to 0 on every pas row. The UPDATE returns no rows, so Read is False.
    ''' </summary>
    Sub sbDefineTiposPas()

        Dim strSql As String
        Dim drUpdate As OleDbDataReader
        Dim cdUpdate As New OleDbCommand
        strSql = "Update PAS set Tipo=" & 0
        Dim conexao As New OleDbConnection(modDefinicoes.ConexaoGeral)
        ' Open is outside the Try, so a failure here reaches the caller; errors from the UPDATE
        ' are logged.
        conexao.Open()
        Try
            cdUpdate.Connection = conexao
            cdUpdate.CommandText = strSql
            drUpdate = cdUpdate.ExecuteReader(CommandBehavior.CloseConnection)

            If drUpdate.Read Then

            End If
            drUpdate.Close()
        Catch ex As Exception
            modDbFunctions.fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try

        ' The reader has already closed the connection through CloseConnection; calling Close on a
        ' closed connection does nothing.
        conexao.Close()

    End Sub


    ''' <summary>
    ''' Adds a primary key on Contatos.id. If the key already exists, the error is ignored and the
    ''' connection is still closed.
    ''' </summary>
    Sub sbAlteraTbContatos()
        Dim strSQL As String
        Dim dr As OleDbDataReader
        Dim cd As New OleDbCommand
        Try
            Dim conexao As New OleDbConnection(modDefinicoes.ConexaoGeral)
            conexao.Open()
            cd.Connection = conexao
            Try
                strSQL = "ALTER TABLE Contatos ADD PRIMARY KEY (id);"
                cd.CommandText = strSQL
                dr = cd.ExecuteReader(CommandBehavior.CloseConnection)
            Catch ex As Exception
            End Try
            conexao.Close()
        Catch ex As Exception
        End Try
    End Sub


#End Region

#Region "Controles"
    ''' <summary>
    ''' Next stays disabled until a line count is chosen, because fnVerificaPreencheCanais reads
    ''' ddlQtdLinhas.Text.
    ''' </summary>
    Private Sub txtQtdLinhas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlQtdLinhas.SelectedIndexChanged
        Wizard1.NextEnabled = True
    End Sub

    ''' <summary>
    ''' Switches the form to insert mode: cleared fields, defNovoRegistro True, Gravar enabled and
    ''' New disabled until the record is handled.
    ''' </summary>
    Private Sub cmdNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNovo.Click
        'faz o processo para criar um novo registro
        alteraSenha = False
        fnLimpaControles()
        cmdNovo.Enabled = False
        defNovoRegistro = True 'define que é um novo registro a ser inserido
        cmdGravar.Enabled = True
        txtLogin.Focus()
        fnRemoveDataBinding()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        ' Both flags are reset after the selection. Any TextChanged raised on txtSenha while the
        ' record loads therefore does not leave alteraSenha set.
        fnSelecionaRegistroGrid() 'realiza a função para modificar o registro selecionado


        alteraSenha = False 'nao há alteração de senhas
        defNovoRegistro = False

    End Sub

    ''' <summary>
    ''' Keeps the edit fields in step with keyboard navigation. Unlike CellContentClick, it leaves
    ''' alteraSenha and defNovoRegistro as they are.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged

        fnSelecionaRegistroGrid()

    End Sub

    ''' <summary>
    ''' Any change sets the flag, including one made by code.
    ''' </summary>
    Private Sub txtSenha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSenha.TextChanged
        'é usado para que ao ter o evento TextChanged criptografar o valor do campo, nao apenas alterar o valor 'em tela'
        alteraSenha = True
    End Sub

    Private Sub ddlUsuarios_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ddlUsuarios.MouseUp

    End Sub

    ''' <summary>
    ''' Loads the five permission flags of the selected login into the checkboxes.
    ''' </summary>
    Private Sub ddlUsuarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlUsuarios.SelectedIndexChanged
        If ddlUsuarios.Text = "" Then
            'se nao há valor nenhum selecioando, nao faz nada
        Else
            ' OleDb binds ? placeholders by position, so the name "@usuario" given below plays no
            ' part in matching.
            Dim str As String = "Select excluir_ligacoes,baixar_ligacoes,visualizar_relatorios,visualizar_contatos, configurar from usuarios where usuario=?;"
            Dim conexao As New OleDbConnection(modDefinicoes.ConexaoGeral)
            conexao.Open()

            ' These locals hide the form's dsUsuario and daUsuario, so this lookup leaves the data
            ' used by cmdExcluir_Click untouched.
            Dim dsUsuario As New DataSet
            Dim daUsuario As New OleDbDataAdapter(str, conexao)
            daUsuario.SelectCommand.Parameters.AddWithValue("@usuario", ddlUsuarios.Text)
            daUsuario.Fill(dsUsuario, "usuarios")

            'os campos permissoes sao categóricos se estao setado ou nao.
            For Each dr As DataRow In dsUsuario.Tables(0).Rows
                ' Only a value whose text is "True" checks a box; DBNull gives "" and leaves it
                ' unchecked.
                If dr("excluir_ligacoes").ToString = "True" Then
                    chkExcluir_ligacoes.Checked = True
                Else
                    chkExcluir_ligacoes.Checked = False
                End If
                If dr("baixar_ligacoes").ToString = "True" Then
                    chkBaixar_ligacoes.Checked = True
                Else
                    chkBaixar_ligacoes.Checked = False
                End If
                If dr("visualizar_relatorios").ToString = "True" Then
                    chkVisualizar_relatorios.Checked = True
                Else
                    chkVisualizar_relatorios.Checked = False
                End If
                If dr("visualizar_contatos").ToString = "True" Then
                    chkVisualizar_contatos.Checked = True
                Else
                    chkVisualizar_contatos.Checked = False
                End If
                If dr("configurar").ToString = "True" Then
                    chkConfigurar.Checked = True
                Else
                    chkConfigurar.Checked = False
                End If
            Next
            conexao.Close()


        End If

    End Sub

    ''' <summary>
    ''' Saves visualizar_relatorios as 1 or 0 for the login shown in ddlUsuarios. Doubling quotes
    ''' turns O'Neil into 'O''Neil' inside the literal.
    ''' </summary>
    Private Sub chkVisualizar_relatorios_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisualizar_relatorios.CheckedChanged
        Dim str As String
        If ddlUsuarios.Text = "" Then
            'se nao há valor nenhum selecioando, nao faz nada
        Else
            str = ""
            If chkVisualizar_relatorios.Checked Then
                str = "update usuarios set visualizar_relatorios = 1 where usuario ='" & Replace(ddlUsuarios.Text, "'", "''") & "'"
            Else
                str = "update usuarios set visualizar_relatorios = 0 where usuario ='" & Replace(ddlUsuarios.Text, "'", "''") & "'"
            End If

            modDbFunctions.fnExecutaOledbSql(str, modDefinicoes.ConexaoGeral)

        End If
    End Sub
    ''' <summary>
    ''' Same pattern as above for excluir_ligacoes; an empty ddlUsuarios writes nothing.
    ''' </summary>
    Private Sub chkExcluir_ligacoes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExcluir_ligacoes.CheckedChanged
        Dim str As String
        If ddlUsuarios.Text = "" Then
            'se nao há valor nenhum selecioando, nao faz nada
        Else
            str = ""
            If chkExcluir_ligacoes.Checked Then
                str = "update usuarios set excluir_ligacoes = 1 where usuario ='" & Replace(ddlUsuarios.Text, "'", "''") & "'"
            Else
                str = "update usuarios set excluir_ligacoes = 0 where usuario ='" & Replace(ddlUsuarios.Text, "'", "''") & "'"
            End If
            modDbFunctions.fnExecutaOledbSql(str, modDefinicoes.ConexaoGeral)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for baixar_ligacoes.
    ''' </summary>
    Private Sub chkBaixar_ligacoes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBaixar_ligacoes.CheckedChanged
        Dim str As String
        If ddlUsuarios.Text = "" Then
            'se nao há valor nenhum selecioando, nao faz nada
        Else
            str = ""
            If chkBaixar_ligacoes.Checked Then
                str = "update usuarios set Baixar_ligacoes = 1 where usuario ='" & Replace(ddlUsuarios.Text, "'", "''") & "'"
            Else
                str = "update usuarios set Baixar_ligacoes = 0 where usuario ='" & Replace(ddlUsuarios.Text, "'", "''") & "'"
            End If

            modDbFunctions.fnExecutaOledbSql(str, modDefinicoes.ConexaoGeral)

        End If

    End Sub

    ''' <summary>
    ''' Same pattern for visualizar_contatos.
    ''' </summary>
    Private Sub chkVisualizar_contatos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisualizar_contatos.CheckedChanged
        Dim str As String
        If ddlUsuarios.Text = "" Then
            'se nao há valor nenhum selecioando, nao faz nada
        Else
            str = ""
            If chkVisualizar_contatos.Checked Then
                str = "update usuarios set Visualizar_contatos = 1 where usuario ='" & Replace(ddlUsuarios.Text, "'", "''") & "'"
            Else
                str = "update usuarios set Visualizar_contatos = 0 where usuario ='" & Replace(ddlUsuarios.Text, "'", "''") & "'"
            End If
            modDbFunctions.fnExecutaOledbSql(str, modDefinicoes.ConexaoGeral)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for configurar.
    ''' </summary>
    Private Sub chkConfigurar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConfigurar.CheckedChanged
        Dim str As String
        If ddlUsuarios.Text = "" Then
            'se nao há valor nenhum selecioando, nao faz nada
        Else
            str = ""
            If chkConfigurar.Checked Then
                str = "update usuarios set Configurar = 1 where usuario ='" & Replace(ddlUsuarios.Text, "'", "''") & "'"
            Else
                str = "update usuarios set Configurar = 0 where usuario ='" & Replace(ddlUsuarios.Text, "'", "''") & "'"
            End If
            modDbFunctions.fnExecutaOledbSql(str, modDefinicoes.ConexaoGeral)
        End If
    End Sub


    ''' <summary>
    ''' Deletes the current grid row's user after confirmation, then reloads both login dropdowns.
    ''' </summary>
    Private Sub cmdExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcluir.Click
        Try
            If MsgBox("Tem certeza que deseja excluir o registro?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


                'localiza a PK na coluna id
                Dim intCodigo As Long
                Dim intLinha As Integer
                Dim iColuna As Integer
                iColuna = DataGridView1.Columns.Item("id").Index
                intLinha = DataGridView1.CurrentRow.Index
                ' Reads the key from the "id" column rather than from the grid's selected cell, so
                ' the clicked column does not matter.
                intCodigo = DataGridView1.Item(iColuna, intLinha).Value
                Dim drExcluir As DataRow = dsUsuario.Tables("usuarios").Select("id = " & intCodigo)(0)
                'excluir registro de relacao de ramais 
                fnExcluiRegistroAcRamal(intCodigo)
                ' The row is found by its id, so the grid's sort order does not matter. With no
                ' current row, an exception is thrown and written to the log.
                drExcluir.Delete()
                ' The builder generates the DELETE command daUsuario.Update needs, which requires
                ' the adapter's select to return a primary key.
                Dim cb As New OleDbCommandBuilder(daUsuario)
                daUsuario.Update(dsUsuario, "usuarios")
                dsUsuario.AcceptChanges()
                fnCarregaDDLLoginUsuarios()
                fnCarregaDDLUsuarios()
            End If
        Catch ex As Exception
            modDbFunctions.fnSalvaLog(vbCrLf & " ->" & ex.Message & vbCrLf & "   [" & ex.StackTrace & "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
        End Try
    End Sub
    ''' <summary>
    ''' Removes every tbAcRamal row of the user; id is numeric, so it is concatenated into the SQL
    ''' without quotes.
    ''' </summary>
    Function fnExcluiRegistroAcRamal(ByVal id As Long) As Boolean

        Dim strSql As String
        strSql = "delete from tbAcRamal where idusuario =" & id
        modDbFunctions.fnExecutaOledbSql(strSql, modDefinicoes.ConexaoGeral)
    End Function
    Private Sub txtLogin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogin.TextChanged

        Debug.Print("txtLogin_TextChanged")

        ' The match ignores case, so "Admin" also locks the login field and disables delete. Once
        ' ReadOnly, only code can change the text back.
        If txtLogin.Text.ToLower = "admin" Then
            txtLogin.ReadOnly = True
            Me.cmdExcluir.Enabled = False
        Else
            txtLogin.ReadOnly = False
            Me.cmdExcluir.Enabled = True
        End If

    End Sub



    ''' <summary>
    ''' Stops frmPrincipal.receiveThread on cancel, ignoring errors such as a thread that was never
    ''' started.
    ''' </summary>
    Private Sub Wizard1_Cancel(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Wizard1.Cancel
        Debug.Print("Wizard1_Cancel")
        modDefinicoes.subform = False
        Try
            frmPrincipal.receiveThread.Abort()
        Catch : End Try

        ' Cancel labelled "OK" marks the wizard as completed, which is the condition
        ' Wizard1_Finish checks before saving and restarting.
        If Wizard1.CancelText = "OK" Then
            fimWizard = True
        End If

    End Sub

    Private Sub Wizard1_Finish(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wizard1.Finish
        Debug.Print("Wizard1_Finish")
        modDefinicoes.configSolicitaRestart = True

        ' Without fimWizard, Finish only sets configSolicitaRestart.
        If fimWizard Then
            Try
                frmPrincipal.receiveThread.Abort()
            Catch : End Try
            ' The test uses Enabled, not Checked. The instance name is saved whenever the option
            ' is available and the name is not blank, and the checkbox only chooses MultiSite 1 or
            ' 0.
            If chkAtivaInstancia.Enabled And Trim(txtNomeInstancia.Text) <> "" Then
                Dim ini2 As IniFile = New IniFile(Application.StartupPath + "\" + "ConfigInstancia.ini")
                ini2.WriteString("Config", "NomeInstancia", txtNomeInstancia.Text)
                If chkAtivaInstancia.Checked = True Then
                    ini2.WriteString("Config", "MultiSite", "1")
                    Try
                        ' NomeInstancia is set before fnAlteraRegistro runs; any error from either
                        ' is ignored.
                        modBasicFunctions.NomeInstancia = txtNomeInstancia.Text
                        Call fnAlteraRegistro()
                    Catch : End Try
                Else
                    ini2.WriteString("Config", "MultiSite", "0")
                End If

            End If
            Application.DoEvents()
            ' Disposing the tray icon before the restart removes it from the notification area
            ' instead of leaving it behind the closed instance.
            frmPrincipal.NotifyIcon1.Dispose()
            modDefinicoes.configSolicitaRestart = True
            ' Closes this instance and starts a new one that reads the saved settings.
            Application.Restart()

        End If


    End Sub

#End Region

End Class
