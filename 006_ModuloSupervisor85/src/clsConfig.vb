' Stores and reads settings in ConfigInstancia.ini in the application folder through IniFile.
' Section and key names are lowercased on both the write and the read path, so lookups do not
' depend on case.
Imports ModuloSupervisor85.modINI

Public Class clsConfig

    Private ini As IniFile

    Public Sub New()
        ini = New IniFile(Application.StartupPath & "\ConfigInstancia.ini")
        ini = New IniFile(Application.StartupPath & "\ConfigInstancia.ini")
    End Sub

    Public Function fnSalvaConfig(Optional ByVal sessao As String = "config",
                                 Optional ByVal item As String = "Item",
                                 Optional ByVal valor As String = "0") As Boolean

        Try

            ' The value is lowercased too, so a later fnObtemConfig returns "abc" for a saved
            ' "ABC".
            ini.WriteString(sessao.ToLower, item.ToLower, valor.ToLower)
            Return True
        Catch
            Return False
        End Try


    End Function

    Public Function fnObtemConfig(Optional ByVal sessao As String = "config",
                                  Optional ByVal item As String = "Item") As String

        Try
            ' A missing key yields an empty string. If the call throws, the function ends without
            ' a Return and yields Nothing.
            Return ini.GetString(sessao.ToLower, item.ToLower, "")
        Catch

        End Try

    End Function

End Class
