' STAND-IN for SQL-DMO's server discovery (a host that can't be had here). It finds no server on
' the network, so the setup wizard takes its own path: "(LOCAL)" or a name typed in.
Namespace Global.SQLDMO

    Public Class NameList
        Private ReadOnly nomes As New List(Of String)

        Public ReadOnly Property Count As Integer
            Get
                Return nomes.Count
            End Get
        End Property

        ''' <summary>Items count from 1, as in SQL-DMO.</summary>
        Default Public ReadOnly Property Item(ByVal indice As Integer) As String
            Get
                Return nomes(indice - 1)
            End Get
        End Property
    End Class

    Public Class Application
        Public Function ListAvailableSQLServers() As NameList
            Return New NameList()
        End Function
    End Class

End Namespace
