' Maintains channel rows in the PAS table through OleDb, using the ConexaoGeral connection string.
' Renaming and back-filling channels both build SQL text and pass it to fnExecSqlReader, which
' reports only whether execution threw.
Imports ModuloSupervisor85.modDefinicoes

Public Class clsGerenciaCanais

    Public Sub New()
        MyBase.New()
    End Sub

    Public Function fnAlteraNomeCanais(ByVal NovoNome As String, ByVal NomeAnterior As String, ByVal Indice As Integer) As Boolean

        Try

            Dim conn As New OleDb.OleDbCommand
            ' Apostrophes are doubled to keep the string literal intact. The name Sala 'A' becomes
            ' 'Sala ''A'''.
            Dim strSQL As String = "Update PAS set Nome_pa='" & Replace(NovoNome, "'", "''") & "' where Pa=" & Indice
            If (fnExecSqlReader(strSQL, ConexaoGeral) = True) Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try

    End Function

    Public Sub fnCompletaCanais(total As Integer, lido As Integer)

        ' When lido is greater than or equal to total, no rows are inserted. Each insert's result
        ' is ignored.
        For i As Integer = lido + 1 To total

            Dim strSql = "Insert into Pas( "
            strSql = strSql & "Nome_pa,"
            strSql = strSql & "Pa,"
            strSql = strSql & "Pode_gravar,"
            strSql = strSql & "Tipo"
            strSql = strSql & ") values ("

            ' The channel number is padded to two digits: 7 gives 'Canal 07', and 123 gives 'Canal
            ' 123'.
            strSql = strSql & "'" & "Canal " & i.ToString("00") & "',"
            strSql = strSql & i & ","
            strSql = strSql & 1 & ","
            strSql = strSql & 0 & ")"
            fnExecSqlReader(strSql, ConexaoGeral)


        Next

    End Sub

    Public Function fnExecSqlReader(ByVal cmdSql As String, ByVal conexao As String) As Boolean

        Dim Comando As New System.Data.OleDb.OleDbCommand
        Dim cn As OleDb.OleDbConnection = Nothing

        Try

            cn = New OleDb.OleDbConnection(conexao)

            cn.Open()
            Comando.Connection = cn
            Comando.CommandText = cmdSql

            ' Because CloseConnection is used, closing the reader also closes the connection. True
            ' means only that no exception was raised.
            Dim drr As OleDb.OleDbDataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)

            Try
                drr.Close()
                cn.Close()
            Catch
            End Try
            System.GC.Collect()
            Return True
        Catch
            If cn IsNot Nothing Then cn.Dispose()
            Return False
        End Try

    End Function

End Class
