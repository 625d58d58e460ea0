''' <summary>
''' Reads call details out of a recording's file name, with one function per field. fnObtemLigacaoV2
''' calls each of them on the bare name and calls the duration function on the full path. Names
''' containing X start with a 4-character channel, then yyyyMMdd, then HHmmss. Other names use a
''' 2-character channel, with the same fields shifted two places left. The duration comes from the
''' audio itself: NAudio reads .wav files and Windows Media Player reads anything else.
''' </summary>
Public Class clsLigacaoProcV2

    Public Function fnObtemV2_TipoDirecaoLigacao(ByVal arquivo As String) As String
        ' Tested in order: TX means originated and RXEN unanswered; everything else, with or
        ' without RX, counts as received.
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


    Public Function fnObtemV2_NumeroTelefone(ByVal arquivo As String) As String
        Dim FimNumero As String = ""

        Try
            ' When B and D are adjacent, the slice between them is empty and becomes Sem número.
            ' Otherwise the number runs from after the last B to the extension dot, so B123.wav
            ' gives 123. A missing marker makes Remove throw, and the Catch also turns that into
            ' Sem número.
            If arquivo.ToUpper.Contains("BD") Then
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


    Public Function fnObtemV2_Data(ByVal arquivo As String) As String
        Dim data As String

        If arquivo.ToUpper.Contains("X") Then
            ' Skips the 4 channel characters and keeps the 8 date digits yyyyMMdd, which are
            ' reordered below into dd/MM/yyyy. A name shorter than 12 characters throws.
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

    Public Function fnObtemV2_Canal(ByVal arquivo As String) As String
        If arquivo.ToUpper.Contains("X") Then
            ' The CInt result is returned as text, so leading zeros are dropped: 0012 becomes 12.
            Return CInt(arquivo.Substring(0, 4))
        Else
            Return CInt(arquivo.Substring(0, 2))
        End If
    End Function

    Public Function fnObtemV2_Tempo(ByVal arquivo As String) As String
        Dim hora As String
        Dim minuto As String
        Dim segundo As String

        If arquivo.ToUpper.Contains("X") Then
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

    Public Function fnObtemV2_Ramal(ByVal arquivo As String) As String
        Dim Ramal As String = "0000"

        If arquivo.ToUpper.Contains("X") Then

            ' The extension lies between the last E and the last B, with each N turned into 0:
            ' E12NB456 gives 120. If no B follows the E, Remove throws and the exception goes to
            ' the caller.
            Ramal = arquivo.Substring(arquivo.LastIndexOf("E") + 1)
            Ramal = Ramal.Remove(Ramal.LastIndexOf("B"))

            If String.IsNullOrEmpty(Ramal) Then Ramal = "0000"

            Ramal = Ramal.Replace("N", "0")

            Return Ramal
        End If

        Return Ramal

    End Function

    Public Function fnObtemV2_DuracaoLigacao(ByVal arquivo As String) As String

        Dim Duracao As String = "00:00:00"

        Dim player As WMPLib.WindowsMediaPlayer = Nothing

        Try

            If IO.Path.GetExtension(arquivo).ToLower = ".wav" Then
                Dim duracaoWav As TimeSpan
                duracaoWav = GetWavFileTimeSpan(arquivo)
                ' TimeSpan.ToString gives hh:mm:ss, followed by fractional seconds when there are
                ' any. For lengths under a day, the first 8 characters keep hh:mm:ss.
                Duracao = duracaoWav.ToString.Substring(0, 8)
            Else

                Dim tempo As String = ""
                player = New WMPLib.WindowsMediaPlayerClass()

                Dim myMedia As WMPLib.IWMPMedia
                myMedia = player.newMedia(arquivo)

                Dim qtdtempo As Integer = 0
                If Not myMedia Is Nothing Then

                    ' duration is a Double in seconds; Convert.ToInt32 rounds it to whole seconds
                    ' before formatting.
                    Duracao = fnFormataDuração(Convert.ToInt32(myMedia.duration))
                    player.close()
                End If

            End If

            Return Duracao
        Catch

            ' Any failure, such as an unreadable file, leaves the default 00:00:00.
            Return Duracao
        Finally
            If player IsNot Nothing Then
                player.close()
            End If
        End Try


    End Function
    Public Shared Function GetWavFileTimeSpan(ByVal fileName As String) As TimeSpan
        ' Using disposes the reader, which releases the file once the length is read.
        Using wavreader As New NAudio.Wave.WaveFileReader(fileName)
            Return wavreader.TotalTime
        End Using
    End Function

End Class
