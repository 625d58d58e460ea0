' STAND-IN for System.Data.OleDb and the Access (Jet/ACE) and SQL Server engines behind it, which
' can't be had here (Mono's OleDb throws). It is VB source that the supervisor's project compiles,
' so these types take the place of System.Data's. Every call hands on to SQLite through
' Mono.Data.Sqlite:
' - a Jet/ACE connection string opens the SQLite file at its Data Source (the .mdb path);
' - a sqloledb one opens <Initial Catalog>.db in the program's folder;
' - the Access SQL the code sends runs unchanged: TOP n, dateserial, mid, len, Access column types
'   in CREATE and ALTER, several columns in one ALTER ... ADD; text columns made here compare
'   without case, as in Jet.
' Only the members the program calls are here.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private Shared funcoesRegistradas As Boolean
        Friend Banco As Mono.Data.Sqlite.SqliteConnection

        Public Property ConnectionString As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Banco Is Nothing Then Return ConnectionState.Closed
                Return Banco.State
            End Get
        End Property

        ''' <summary>
        ''' Opening a connection that is already open here replaces its SQLite connection without
        ''' closing the old one, unlike OleDb, which throws InvalidOperationException.
        ''' </summary>
        Public Sub Open()
            If Not funcoesRegistradas Then
                Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(FuncaoDateSerial))
                Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(FuncaoMid))
                Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(FuncaoLen))
                funcoesRegistradas = True
            End If
            Dim arquivo As String = ArquivoDoBanco(ConnectionString)
            ' A missing database file raises FileNotFoundException in this stub, where Jet through
            ' OleDb reports it as an OleDbException.
            If Not IO.File.Exists(arquivo) Then Throw New IO.FileNotFoundException("Não foi possível localizar o arquivo '" & arquivo & "'.", arquivo)
            Banco = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & arquivo & ";Version=3;")
            Banco.Open()
            Using pragma As New Mono.Data.Sqlite.SqliteCommand("PRAGMA busy_timeout=5000;", Banco)
                pragma.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            If Banco IsNot Nothing Then
                Banco.Dispose()
                Banco = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>
        ''' The SQLite file a connection string names.
        ''' </summary>
        Friend Shared Function ArquivoDoBanco(ByVal conexao As String) As String
            Dim partes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each parte As String In If(conexao, "").Split(";"c)
                Dim igual As Integer = parte.IndexOf("="c)
                If igual > 0 Then partes(parte.Substring(0, igual).Trim()) = parte.Substring(igual + 1).Trim()
            Next
            Dim provedor As String = ""
            partes.TryGetValue("Provider", provedor)
            Dim arquivo As String = ""
            If If(provedor, "").ToLower().Contains("sqloledb") Then
                Dim catalogo As String = "gravador"
                partes.TryGetValue("Initial Catalog", catalogo)
                arquivo = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, catalogo & ".db")
            Else
                partes.TryGetValue("Data Source", arquivo)
            End If
            If arquivo Is Nothing Then arquivo = ""
            If IO.Path.DirectorySeparatorChar = "/"c Then arquivo = arquivo.Replace("\"c, "/"c)
            Return arquivo
        End Function
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    ''' <summary>
    ''' Parameters bind by position to the ? marks, whatever name they are added under.
    ''' </summary>
    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim parametro As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(parametro)
            Return parametro
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private executando As Mono.Data.Sqlite.SqliteCommand

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' The SQLite command for this text and these parameters, on banco.
        ''' </summary>
        Friend Function CriaComando(ByVal banco As Mono.Data.Sqlite.SqliteConnection) As Mono.Data.Sqlite.SqliteCommand
            Dim comando As New Mono.Data.Sqlite.SqliteCommand(TradutorSql.Traduz(CommandText), banco)
            For Each parametro As OleDbParameter In Parameters
                comando.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = If(parametro.Value, DBNull.Value)})
            Next
            Return comando
        End Function

        Private Function Banco() As Mono.Data.Sqlite.SqliteConnection
            If Connection Is Nothing OrElse Connection.Banco Is Nothing Then Throw New InvalidOperationException("ExecuteReader: a conexão não está aberta.")
            Return Connection.Banco
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            executando = CriaComando(Banco())
            Dim leitor As New OleDbDataReader(executando.ExecuteReader(behavior))
            If behavior = CommandBehavior.CloseConnection Then leitor.Conexao = Connection
            Return leitor
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using comando As Mono.Data.Sqlite.SqliteCommand = CriaComando(Banco())
                Return comando.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using comando As Mono.Data.Sqlite.SqliteCommand = CriaComando(Banco())
                Return comando.ExecuteScalar()
            End Using
        End Function

        Public Sub Cancel()
            If executando IsNot Nothing Then executando.Cancel()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If executando IsNot Nothing Then executando.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Holds the rows of the statement, read when it ran, so that no SQLite statement (and no lock
    ''' on the file) outlives ExecuteReader, even when the program never closes the reader.
    ''' </summary>
    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly nomes As New List(Of String)
        Private ReadOnly linhas As New List(Of Object())
        Private posicao As Integer = -1
        Private fechado As Boolean
        Friend Conexao As OleDbConnection

        Friend Sub New(ByVal leitor As Mono.Data.Sqlite.SqliteDataReader)
            Using leitor
                For i As Integer = 0 To leitor.FieldCount - 1
                    nomes.Add(leitor.GetName(i))
                Next
                While leitor.Read()
                    Dim valores(leitor.FieldCount - 1) As Object
                    leitor.GetValues(valores)
                    linhas.Add(valores)
                End While
            End Using
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return linhas.Count > 0
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return nomes.Count
            End Get
        End Property

        ''' <summary>
        ''' Reading a column before the first Read gives ArgumentOutOfRangeException from the row
        ''' list in this stub, unlike OleDb, which throws InvalidOperationException because no row
        ''' holds data.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return linhas(posicao)(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return linhas(posicao)(nomes.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return fechado
            End Get
        End Property

        ''' <summary>
        ''' Read after Close just returns False here, while OleDb throws InvalidOperationException
        ''' on a closed reader.
        ''' </summary>
        Public Function Read() As Boolean
            posicao += 1
            Return posicao < linhas.Count
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return Item(ordinal)
        End Function

        ''' <summary>
        ''' Any value becomes text through ToString in this stub, so a number gives its digits and
        ''' DBNull gives an empty string, where OleDb's GetString throws InvalidCastException for a
        ''' value that is not a string.
        ''' </summary>
        Public Function GetString(ByVal ordinal As Integer) As String
            Return Item(ordinal).ToString()
        End Function

        Public Sub Close()
            posicao = linhas.Count
            fechado = True
            If Conexao IsNot Nothing Then Conexao.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand
        Friend Construtor As OleDbCommandBuilder

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        ''' <summary>
        ''' Runs acao with an SQLite adapter on the select command, opening the connection for the
        ''' call when it is closed, as OleDb does.
        ''' </summary>
        Private Function ComAdaptador(Of T)(ByVal acao As Func(Of Mono.Data.Sqlite.SqliteDataAdapter, T)) As T
            Dim conexao As OleDbConnection = SelectCommand.Connection
            Dim abriu As Boolean = conexao.Banco Is Nothing
            If abriu Then conexao.Open()
            Try
                Using adaptador As New Mono.Data.Sqlite.SqliteDataAdapter(SelectCommand.CriaComando(conexao.Banco))
                    Return acao(adaptador)
                End Using
            Finally
                If abriu Then conexao.Close()
            End Try
        End Function

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return ComAdaptador(Function(a) a.Fill(dataSet))
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return ComAdaptador(Function(a) a.Fill(dataSet, srcTable))
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return ComAdaptador(Function(a) a.Fill(dataTable))
        End Function

        ''' <summary>
        ''' Saves the table's added, changed and deleted rows through the commands of the
        ''' adapter's command builder, which finds the row by its key.
        ''' </summary>
        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Update(dataSet.Tables(srcTable))
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            If Construtor Is Nothing Then Throw New InvalidOperationException("Update requer um OleDbCommandBuilder para este adaptador.")
            Return ComAdaptador(Function(a) Construtor.Atualiza(a, dataTable))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Implements IDisposable

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            adapter.Construtor = Me
        End Sub

        Friend Function Atualiza(ByVal adaptador As Mono.Data.Sqlite.SqliteDataAdapter, ByVal tabela As DataTable) As Integer
            Using construtor As New Mono.Data.Sqlite.SqliteCommandBuilder(adaptador)
                ' OverwriteChanges makes the update and delete commands find the row by its key
                ' alone, so a row changed by someone else since Fill is overwritten silently,
                ' while a builder's default, CompareAllSearchableValues, compares the original
                ' values and raises DBConcurrencyException.
                construtor.ConflictOption = ConflictOption.OverwriteChanges
                adaptador.InsertCommand = construtor.GetInsertCommand(True)
                adaptador.UpdateCommand = construtor.GetUpdateCommand(True)
                adaptador.DeleteCommand = construtor.GetDeleteCommand(True)
                Return adaptador.Update(tabela)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Turns the Access SQL the program writes into SQL that SQLite runs.
    ''' </summary>
    Friend NotInheritable Class TradutorSql
        Private Const Opcoes As Text.RegularExpressions.RegexOptions = Text.RegularExpressions.RegexOptions.IgnoreCase

        Public Shared Function Traduz(ByVal sql As String) As String
            Dim texto As String = If(sql, "")
            Dim top As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(texto, "^\s*select\s+(distinct\s+)?top\s+(\d+)\s+", Opcoes)
            If top.Success Then
                texto = "SELECT " & top.Groups(1).Value & texto.Substring(top.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(2).Value
            End If
            If Text.RegularExpressions.Regex.IsMatch(texto, "^\s*(create|alter)\s+table\b", Opcoes) Then
                texto = Text.RegularExpressions.Regex.Replace(texto, "\b(counter|autoincrement|(long|integer|int)\s+identity\s*\(\s*\d+\s*,\s*\d+\s*\))(\s+(constraint\s+\w+\s+)?primary\s+key)?", "INTEGER PRIMARY KEY AUTOINCREMENT", Opcoes)
                texto = Text.RegularExpressions.Regex.Replace(texto, "\b(text|varchar|char|memo)\b(\s*\(\s*\d+\s*\))?", "$0 COLLATE NOCASE", Opcoes)
                Dim alter As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(texto, "^\s*alter\s+table\s+(\S+)\s+add\s+(column\s+)?(.*?);?\s*$", Opcoes Or Text.RegularExpressions.RegexOptions.Singleline)
                If alter.Success Then
                    Dim comandos As New Text.StringBuilder
                    For Each coluna As String In DivideColunas(alter.Groups(3).Value)
                        comandos.Append("ALTER TABLE " & alter.Groups(1).Value & " ADD COLUMN " & coluna & ";")
                    Next
                    texto = comandos.ToString()
                End If
            End If
            ' Access divides as floating point, SQLite truncates integers: 3 / 2 is 1.5 in both.
            texto = Text.RegularExpressions.Regex.Replace(texto, "('[^']*'|#[^#]*#)|/", Function(m) If(m.Groups(1).Success, m.Value, "*1.0/"))
            Return texto
        End Function

        ''' <summary>
        ''' Splits column definitions at the commas outside parentheses.
        ''' </summary>
        Private Shared Function DivideColunas(ByVal definicoes As String) As List(Of String)
            Dim colunas As New List(Of String)
            Dim nivel As Integer = 0, inicio As Integer = 0
            For i As Integer = 0 To definicoes.Length - 1
                Select Case definicoes(i)
                    Case "("c : nivel += 1
                    Case ")"c : nivel -= 1
                    Case ","c
                        If nivel = 0 Then
                            colunas.Add(definicoes.Substring(inicio, i - inicio).Trim())
                            inicio = i + 1
                        End If
                End Select
            Next
            colunas.Add(definicoes.Substring(inicio).Trim())
            Return colunas
        End Function
    End Class

    ''' <summary>Access dateserial(year, month, day): the date at midnight.</summary>
    <Mono.Data.Sqlite.SqliteFunctionAttribute(Name:="dateserial", Arguments:=3, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class FuncaoDateSerial
        Inherits Mono.Data.Sqlite.SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            ' Years are taken exactly as given, so a year of 5 gives year 5, where Access reads
            ' two-digit years as years of the 1900s or 2000s; months and days outside their range
            ' roll over as in Access, so dateserial(2024, 13, 0) is 2024-12-31.
            Return New DateTime(CInt(args(0)), 1, 1).AddMonths(CInt(args(1)) - 1).AddDays(CInt(args(2)) - 1)
        End Function
    End Class

    ''' <summary>
    ''' Access mid(text, start[, length]), start counted from 1. A result of digits only is a
    ''' number, so that it compares with numbers as Access compares them (mid(x,1,1) = 0).
    ''' </summary>
    <Mono.Data.Sqlite.SqliteFunctionAttribute(Name:="mid", Arguments:=-1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class FuncaoMid
        Inherits Mono.Data.Sqlite.SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
            Dim texto As String = Convert.ToString(args(0))
            ' A start below 1 is treated as 1 here, where Access's Mid raises an error.
            Dim inicio As Integer = Math.Max(CInt(args(1)) - 1, 0)
            If inicio >= texto.Length Then Return ""
            Dim parte As String = If(args.Length < 3, texto.Substring(inicio), texto.Substring(inicio, Math.Min(CInt(args(2)), texto.Length - inicio)))
            Dim numero As Long
            If parte.Length < 19 AndAlso parte.All(Function(c) Char.IsDigit(c)) AndAlso Long.TryParse(parte, numero) Then Return numero
            Return parte
        End Function
    End Class

    ''' <summary>Access len(text).</summary>
    <Mono.Data.Sqlite.SqliteFunctionAttribute(Name:="len", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class FuncaoLen
        Inherits Mono.Data.Sqlite.SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return Convert.ToString(args(0)).Length
        End Function
    End Class

End Namespace
