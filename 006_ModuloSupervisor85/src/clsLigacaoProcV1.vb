''' <summary>
''' Declares no members, fields or behaviour of any kind.
''' </summary>
Public Class clsLigacaoProcV1

End Class
