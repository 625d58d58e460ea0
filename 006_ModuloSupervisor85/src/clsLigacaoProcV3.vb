''' <summary>
''' Parses the same file-name layout as the V2 parser. fnObtemLigacao picks it for names that
''' contain both X and D but no S. Type, date, channel, time and extension are read at the same
''' positions with the same rules. The phone number also handles a B and D that are not adjacent.
''' The duration comes from digits in the name rather than the audio, so it needs no access to the
''' file.
''' </summary>
Public Class clsLigacaoProcV3

    Public Function fnObtemV3_TipoDirecaoLigacao(ByVal arquivo As String) As String
        If arquivo Like "*TX*" Then
            Return "Originada"

        ElseIf arquivo Like "*RXEN*" Then
            Return "Não atendida"

        ElseIf arquivo Like "*RX*" Then
            Return "Recebida"
        Else
            Return "Recebida"
        End If
    End Function


    Public Function fnObtemV3_NumeroTelefone(ByVal arquivo As String) As String
        Dim FimNumero As String = ""

        Try
            ' The branches are tested in order. An adjacent BD leaves an empty slice, which gives
            ' Sem número. A B and D apart, as in B123D30.wav, give 123, the text between the last
            ' B and the last D. A B alone runs to the extension dot.
            If arquivo.ToUpper.Contains("BD") Then
                Dim tel As String = arquivo.Substring(arquivo.LastIndexOf("B") + 1)
                FimNumero = tel.Remove(tel.LastIndexOf("D"))
            ElseIf arquivo.ToUpper.Contains("B") And arquivo.ToUpper.Contains("D") Then
                Dim tel As String = arquivo.Substring(arquivo.LastIndexOf("B") + 1)
                FimNumero = tel.Remove(tel.LastIndexOf("D"))
            ElseIf arquivo.ToUpper.Contains("B") Then
                Dim tel As String = arquivo.Substring(arquivo.LastIndexOf("B") + 1)
                FimNumero = tel.Remove(tel.LastIndexOf("."))
            ElseIf arquivo.ToUpper.Contains("_") Then
                Dim tel As String = arquivo.Substring(arquivo.LastIndexOf("_") + 1)
                FimNumero = tel.Remove(tel.LastIndexOf("."))
            End If

            If String.IsNullOrEmpty(FimNumero) Then FimNumero = "Sem número"

        Catch
            FimNumero = "Sem número"
        End Try

        Return FimNumero
    End Function


    Public Function fnObtemV3_Data(ByVal arquivo As String) As String
        Dim data As String

        If arquivo.ToUpper.Contains("X") Then
            ' With X, the 4 channel characters are skipped and the next 8 are yyyyMMdd, returned
            ' as dd/MM/yyyy.
            arquivo = arquivo.Remove(0, 4)
            arquivo = arquivo.Substring(0, 8)

            Dim ano As String = Mid(arquivo, 1, 4)
            Dim mes As String = Mid(arquivo, 5, 2)
            Dim dia As String = Mid(arquivo, 7, 2)

            data = dia & "/" & mes & "/" & ano
        Else
            arquivo = arquivo.Remove(0, 2)
            arquivo = arquivo.Substring(0, 8)

            Dim ano As String = Mid(arquivo, 1, 4)
            Dim mes As String = Mid(arquivo, 5, 2)
            Dim dia As String = Mid(arquivo, 7, 2)

            data = dia & "/" & mes & "/" & ano
        End If

        Return data
    End Function

    Public Function fnObtemV3_Canal(ByVal arquivo As String) As String
        If arquivo.ToUpper.Contains("X") Then
            ' Leading zeros are lost when the CInt result becomes the String return value: 0007
            ' returns 7.
            Return CInt(arquivo.Substring(0, 4))
        Else
            Return CInt(arquivo.Substring(0, 2))
        End If
    End Function

    Public Function fnObtemV3_Tempo(ByVal arquivo As String) As String
        Dim hora As String
        Dim minuto As String
        Dim segundo As String

        If arquivo.ToUpper.Contains("X") Then
            ' Characters 13-18 hold HHmmss after the 4 channel and 8 date characters; without X
            ' they sit two places earlier.
            hora = Mid(arquivo, 13, 2)
            minuto = Mid(arquivo, 15, 2)
            segundo = Mid(arquivo, 17, 2)

            Return hora & ":" & minuto & ":" & segundo
        Else
            hora = Mid(arquivo, 11, 2)
            minuto = Mid(arquivo, 13, 2)
            segundo = Mid(arquivo, 15, 2)

            Return hora & ":" & minuto & ":" & segundo
        End If
    End Function

    Public Function fnObtemV3_Ramal(ByVal arquivo As String) As String
        Dim Ramal As String = "0000"

        If arquivo.ToUpper.Contains("X") Then
            ' Takes the text between the last E and the last B, with N read as 0. In
            ' RXE10NB123D30.wav the slice is 10N, which gives 100.
            Ramal = arquivo.Substring(arquivo.LastIndexOf("E") + 1)
            Ramal = Ramal.Remove(Ramal.LastIndexOf("B"))

            If String.IsNullOrEmpty(Ramal) Then Ramal = "0000"
            Ramal = Ramal.Replace("N", "0")

            Return Ramal
        End If

        Return Ramal

    End Function

    ''' <summary>
    ''' The duration is taken from the name, not the audio. The digits between the last D and the
    ''' extension dot are the count passed to fnFormataDuração, the same function V2 feeds
    ''' with the media length in seconds. For example, "D125.wav" passes 125.
    ''' </summary>
    Public Function fnObtemV3_DuracaoLigacao(ByVal arquivo As String) As String
        Try

            Dim Duração As String = arquivo.Substring(arquivo.LastIndexOf("D") + 1)
            Duração = Duração.Remove(Duração.LastIndexOf("."))
            ' CInt rejects non-digit text, which sends it to the Catch. Converting back to String
            ' drops leading zeros, so 0125 becomes 125.
            Dim Dur2 As String = CInt(Duração)
            Dur2 = fnFormataDuração(Dur2)
            Return Dur2
        Catch
            Return "00:00:00"
        End Try
    End Function

    Public Shared Function GetWavFileTimeSpan(ByVal fileName As String) As TimeSpan
        Dim wavreader As New NAudio.Wave.WaveFileReader(fileName)
        Return wavreader.TotalTime
    End Function
End Class
