''' <summary>
''' Reads and writes ini files ([section] and key=value lines). Sections and keys compare without
''' case; every call reads or writes the file itself, so several instances may share one file.
''' </summary>
Public Module modINI

    Public Class IniFile
        Private ReadOnly caminho As String

        Public Sub New(ByVal arquivo As String)
            caminho = arquivo
        End Sub

        ''' <summary>
        ''' The value of key in section, trimmed; padrao when the file, section or key is missing.
        ''' </summary>
        Public Function GetString(ByVal secao As String, ByVal chave As String, ByVal padrao As String) As String
            Dim linhas As List(Of String) = LeLinhas()
            Dim i As Integer = AchaChave(linhas, secao, chave)
            If i < 0 Then Return padrao
            Dim linha As String = linhas(i)
            Return linha.Substring(linha.IndexOf("="c) + 1).Trim()
        End Function

        ''' <summary>
        ''' Sets key in section, adding the section or key when missing; other lines stay as they are.
        ''' </summary>
        Public Sub WriteString(ByVal secao As String, ByVal chave As String, ByVal valor As String)
            Dim linhas As List(Of String) = LeLinhas()
            Dim i As Integer = AchaChave(linhas, secao, chave)
            If i >= 0 Then
                linhas(i) = chave & "=" & valor
            Else
                Dim inicio As Integer = AchaSecao(linhas, secao)
                If inicio < 0 Then
                    linhas.Add("[" & secao & "]")
                    linhas.Add(chave & "=" & valor)
                Else
                    Dim fim As Integer = inicio + 1
                    While fim < linhas.Count AndAlso Not linhas(fim).Trim().StartsWith("[")
                        fim += 1
                    End While
                    While fim > inicio + 1 AndAlso linhas(fim - 1).Trim() = ""
                        fim -= 1
                    End While
                    linhas.Insert(fim, chave & "=" & valor)
                End If
            End If
            System.IO.File.WriteAllLines(caminho, linhas.ToArray())
        End Sub

        Private Function LeLinhas() As List(Of String)
            If Not System.IO.File.Exists(caminho) Then Return New List(Of String)
            Return New List(Of String)(System.IO.File.ReadAllLines(caminho))
        End Function

        Private Shared Function AchaSecao(ByVal linhas As List(Of String), ByVal secao As String) As Integer
            For i As Integer = 0 To linhas.Count - 1
                If String.Equals(linhas(i).Trim(), "[" & secao & "]", StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Private Shared Function AchaChave(ByVal linhas As List(Of String), ByVal secao As String, ByVal chave As String) As Integer
            Dim inicio As Integer = AchaSecao(linhas, secao)
            If inicio < 0 Then Return -1
            For i As Integer = inicio + 1 To linhas.Count - 1
                Dim linha As String = linhas(i).Trim()
                If linha.StartsWith("[") Then Exit For
                Dim igual As Integer = linha.IndexOf("="c)
                If igual > 0 AndAlso String.Equals(linha.Substring(0, igual).Trim(), chave, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function
    End Class

End Module
