Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A data file made from the shipped schema in a folder of its own, with ConexaoGeral pointed at
''' it the way fnCarregaConfigurações builds it for an .mdb.
''' </summary>
Public Class BancoDeTeste
    Implements IDisposable

    Public ReadOnly Pasta As String
    Public ReadOnly Arquivo As String

    Public Sub New()
        Pasta = IO.Path.Combine(IO.Path.GetTempPath(), "sup" & Guid.NewGuid().ToString("N").Substring(0, 8))
        IO.Directory.CreateDirectory(Pasta)
        ' Mono's file dialogs open on the desktop folder and stop on a warning when it is missing.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Arquivo = IO.Path.Combine(Pasta, "gravador.mdb")
        Dim esquema As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql"))
        Executa(esquema)
        ModuloSupervisor85.modDefinicoes.ConexaoGeral = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Arquivo & "; Jet OLEDB:Database Password=x"
        ' The program's own form of the path, with \ before the file name.
        ModuloSupervisor85.modDefinicoes.ArquivoDeDados = Pasta & "\gravador.mdb"
        ModuloSupervisor85.modDefinicoes.usuarioLogado = ""
        ModuloSupervisor85.modDefinicoes.ListaDeTelefoneBloqueio.Clear()
        ModuloSupervisor85.modDefinicoes.ListaDeRamalBloqueio.Clear()
        ModuloSupervisor85.modDefinicoes.ListaDeCanaisBloqueio.Clear()
    End Sub

    ''' <summary>Runs SQL on the file directly, outside the program.</summary>
    Public Sub Executa(ByVal sql As String)
        Using banco As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Arquivo & ";Version=3;")
            banco.Open()
            Using comando As New Mono.Data.Sqlite.SqliteCommand(sql, banco)
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The first column of each row a query returns, read directly from the file.</summary>
    Public Function Consulta(ByVal sql As String) As List(Of Object)
        Dim valores As New List(Of Object)
        Using banco As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Arquivo & ";Version=3;")
            banco.Open()
            Using comando As New Mono.Data.Sqlite.SqliteCommand(sql, banco)
                Using leitor = comando.ExecuteReader()
                    While leitor.Read()
                        valores.Add(leitor.GetValue(0))
                    End While
                End Using
            End Using
        End Using
        Return valores
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Telas.FechaTodas()
        Try
            IO.Directory.Delete(Pasta, True)
        Catch
        End Try
    End Sub
End Class
