''' <summary>
''' Checks phone numbers, extensions and channels against the shared lists ListaDeTelefoneBloqueio,
''' ListaDeRamalBloqueio and ListaDeCanaisBloqueio. Each Verifica function reports whether one
''' trimmed value appears in its list, using exact, case-sensitive String.Equals. compoeBloqueio
''' joins three SQL fragments, one per non-empty list. Each fragment starts with " and (", so the
''' result is appended after an existing condition. An empty list, or an error while building a
''' fragment, contributes an empty string.
''' </summary>
Public Class clsBloqueio

    Public Function VerificaTelefoneBloqueado(ByVal telefone As String) As Boolean
        For Each itemtel As String In ListaDeTelefoneBloqueio
            ' Only the argument is trimmed; list entries are compared as stored, so an entry with
            ' surrounding spaces never matches.
            If itemtel.Equals(Trim(telefone)) Then
                Return True
            End If
        Next

        Return False
    End Function
    Public Function VerificaRamalBloqueado(ByVal Ramal As String) As Boolean
        For Each itemRmc As String In ListaDeRamalBloqueio
            If itemRmc.Equals(Trim(Ramal)) Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function VerificaCanalBloqueio(ByVal Canal As String) As Boolean
        For Each itemCn As String In ListaDeCanaisBloqueio
            If itemCn.Equals(Trim(Canal)) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function compoeBloqueio() As String
        Return compoeBloqueioTelefone() & compoeBloqueioRamal() & compoeBloqueioCanal()
    End Function

    Private Function compoeBloqueioTelefone() As String
        Try

            Dim SubCondicao As String
            If ListaDeTelefoneBloqueio.Count > 0 Then
                SubCondicao = " and ("
                For Each itemBLo As String In ListaDeTelefoneBloqueio
                    ' Single quotes are doubled so a value such as O'B stays inside the SQL string
                    ' literal.
                    SubCondicao = SubCondicao & " telefone <> '" & Replace(itemBLo, "'", "''") & "' and "

                Next
                ' This cuts at the trailing " and " added by the last pass, which is always the
                ' last "and" in the string. One entry 'a' gives " and ( telefone <> 'a' )".
                SubCondicao = SubCondicao.Substring(0, SubCondicao.LastIndexOf("and")) & ")"

                Return SubCondicao
            End If

        Catch
        End Try

        Return ""
    End Function

    Private Function compoeBloqueioRamal() As String

        Try

            Dim SubCondicao As String
            If ListaDeRamalBloqueio.Count > 0 Then
                SubCondicao = " and ("
                For Each itemBLo As String In ListaDeRamalBloqueio
                    SubCondicao = SubCondicao & " ramal <> '" & Replace(itemBLo, "'", "''") & "' and "

                Next
                SubCondicao = SubCondicao.Substring(0, SubCondicao.LastIndexOf("and")) & ")"

                Return SubCondicao
            End If

        Catch
        End Try

        Return ""
    End Function
    Private Function compoeBloqueioCanal() As String
        Try

            Dim SubCondicao As String
            If ListaDeCanaisBloqueio.Count > 0 Then
                SubCondicao = " and ("
                For Each itemBLo As String In ListaDeCanaisBloqueio
                    ' Channels are compared as numbers, without quotes. Val reads the leading
                    ' digits, so "12abc" becomes 12 and a non-numeric entry becomes 0.
                    SubCondicao = SubCondicao & " pa_atendimento <> " & CLng(Val(itemBLo)) & " and "

                Next
                SubCondicao = SubCondicao.Substring(0, SubCondicao.LastIndexOf("and")) & ")"

                Return SubCondicao
            End If

        Catch
        End Try

        Return ""
    End Function
End Class
