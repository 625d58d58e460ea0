' Hashes a string with SHA-1 over its ASCII bytes, where non-ASCII characters become '?', and
' returns the 20-byte digest as 40 uppercase hexadecimal digits.
Imports System.Security.Cryptography
Imports System.Text
Module modCriptografia

    Public Function fnPegaValorHash(ByVal valor As String) As String

        Dim txt As Byte() = New ASCIIEncoding().GetBytes(valor)
        Dim SHA As New SHA1Managed()
        SHA.Initialize()
        txt = SHA.ComputeHash(txt)
        SHA.Clear()

        Dim sbHash As String = String.Empty
        For Each byteItem As Byte In txt
            sbHash += byteItem.ToString("X2")
        Next

        Return sbHash

    End Function

End Module
