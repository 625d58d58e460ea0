''' <summary>
''' Creates the tbAuditoria audit table in the database named by ConexaoGeral. Any error, including
''' the table already existing, is swallowed, so calling it on every start leaves an existing table
''' as it is.
''' </summary>
Module modManutencao
    Public Function fnVerificaAuditoria() As Boolean
        Dim conexao As OleDb.OleDbConnection = Nothing
        Try
            Dim dr As OleDb.OleDbDataReader
            Dim comm As New OleDb.OleDbCommand
            conexao = New OleDb.OleDbConnection(ConexaoGeral)
            conexao.Open()
            comm.Connection = conexao
            Dim sql As String
            ' Uses Access/Jet DDL types: long, TEXT (n) and an IDENTITY(1,1) primary key.
            sql = "CREATE TABLE tbAuditoria"
            sql += "(id long IDENTITY(1,1) CONSTRAINT primarykey PRIMARY KEY,"
            sql += "usuCodigo long,"
            sql += "usuLogin text (100),"
            sql += "audOperacao TEXT (255), "
            sql += "audHost TEXT (80), "
            sql += "audIP TEXT (15), "
            sql += "audDataHoraSerial long); "
            comm.CommandText = sql
            ' CloseConnection ties the connection's closing to the reader's closing.
            dr = comm.ExecuteReader(CommandBehavior.CloseConnection)
            conexao.Close()
        Catch
        Finally
            If conexao IsNot Nothing Then conexao.Close()
        End Try
    End Function
End Module
