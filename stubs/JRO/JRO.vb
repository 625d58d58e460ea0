' STAND-IN for JRO's JetEngine (Jet replication objects, COM that can't be had here). The data file
' is SQLite (see stubs/OleDb), so CompactDatabase compacts the source file into the destination
' with SQLite's VACUUM INTO.
Namespace Global.JRO

    Public Class JetEngine
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim destino As String = System.Data.OleDb.OleDbConnection.ArquivoDoBanco(Destconnection)
            If IO.File.Exists(destino) Then Throw New IO.IOException("O arquivo de destino já existe: " & destino)
            Using origem As New System.Data.OleDb.OleDbConnection(SourceConnection)
                origem.Open()
                Using comando As New Mono.Data.Sqlite.SqliteCommand("VACUUM INTO ?", origem.Banco)
                    comando.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = destino})
                    comando.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

End Namespace
