Imports System.IO

Module modArquivo
    Structure wavest
        Dim riffID As String
        Dim riffSize As Integer
        Dim fileLength As Integer
        Dim riffFormat As String
        Dim fmtID As String
        Dim fmtSize As String
        Dim fmtAudioFormat As Short
        Dim fmtChannels As Integer
        Dim fmtSampleRate As Integer
        Dim fmtByteRate As Integer
        Dim fmtBlockAlign As Short
        Dim fmtBitsPerSample As Integer
        Dim dataID As String
        Dim dataSize As String
        Dim wavMinLength As Long
        Dim wavSecLength As Integer
        Dim wavInSec As Integer
    End Structure

    ''' <summary>
    ''' These are module-level and persist between calls. A header read that stops early leaves the
    ''' later fields holding the previous file's values.
    ''' </summary>
    Private wavRiffStruct As wavest
    Private wavInfoStruct As wavest
    Private wavFmtStruct, wavDataStruct As wavest

    ''' <summary>
    ''' Returns seconds as text, and "0" when the file is missing or the duration cannot be read.
    ''' </summary>
    Public Function fnPegaCampoDuracao(ByVal arquivo As String) As String
        fnPegaCampoDuracao = 0
        If File.Exists(arquivo) = False Then Exit Function
        ' Only a path whose extension is ".wav" takes the header route.
        If Path.GetExtension(arquivo).ToLower = ".wav" Then
            Try
                fnPegaCampoDuracao = fnDuracaoWave(arquivo)
            Catch
                fnPegaCampoDuracao = 0
            End Try
        Else
            Try
                Dim Objeto As New WMPLib.WindowsMediaPlayer
                Dim objetoMidia As WMPLib.IWMPMedia = Objeto.newMedia(arquivo)
                If objetoMidia Is Nothing = False Then
                    ' duration is a Double in seconds; Convert.ToInt32 rounds half to even, e.g.
                    ' 12.5 gives 12 and 13.5 gives 14.
                    fnPegaCampoDuracao = Convert.ToInt32(objetoMidia.duration)
                    Objeto.close()
                End If
            Catch
                fnPegaCampoDuracao = 0
            End Try
        End If
    End Function
    Private Declare Function mciSendString Lib "winmm" Alias "mciSendStringA" _
        (ByVal lpstrCommand As String, _
         ByVal lpstrReturnString As String, _
         ByVal uReturnLength As Long, _
         ByVal hwndCallback As Long) As Long

    ''' <summary>
    ''' Hours do not wrap at 24, e.g. 90061 seconds gives "25:01:01". Above 99 hours the hour field
    ''' has three digits.
    ''' </summary>
    Public Function fnFormataDuração(ByVal segundos As Integer) As String
        Try
            Dim time As New TimeSpan(0, 0, segundos)
            Return Math.Truncate(time.TotalHours).ToString("00") & ":" & time.Minutes.ToString("00") & ":" & time.Seconds.ToString("00")
        Catch
            Return "00:00:00"
        End Try

    End Function

    ''' <summary>
    ''' Assumes the canonical 44-byte layout: the RIFF header at 0, fmt at 12 and data at 36, each
    ''' read at a fixed offset.
    ''' </summary>
    Public Function fnDuracaoWave(ByVal arquivo As String) As Long
        ' A missing file returns 0.
        If File.Exists(arquivo) = False Then Exit Function
        Dim fRiffInfo As String = "", Fl As New FileStream(arquivo, FileMode.Open, FileAccess.Read)
        Dim br As BinaryReader

        br = New BinaryReader(Fl)


        ' A file shorter than 44 bytes throws at the first short read, and the remaining fields
        ' are not updated.
        Try
            'begin of riff header - 12 bytes long
            Fl.Position = 0 'starts
            fRiffInfo = New String(br.ReadChars(4)) '4 bytes-text string, "RIFF"
            wavRiffStruct.riffID = fRiffInfo
            Fl.Position = 4 'starts
            ' Convert.ToUInt32 throws on a negative Int32, which ends the header read at this
            ' point.
            wavRiffStruct.riffSize = Convert.ToUInt32(br.ReadInt32()) '4 bytes-long integer, file length - 8
            fRiffInfo = "" 'clear var
            Fl.Position = 8 'starts
            fRiffInfo = New String(br.ReadChars(4)) '4 bytes-text string, "WAVE"
            wavRiffStruct.riffFormat = fRiffInfo
            'end of riff header - 12 byte long

            wavInfoStruct.fileLength = Convert.ToUInt32(Fl.Length)

            'begin of fmt chunk - 24 bytes long
            fRiffInfo = "" 'clear var
            Fl.Position = 12 'starts
            fRiffInfo = New String(br.ReadChars(4)) ' 4 bytes-text string, "fmt<NULL> or fmt<SPACE>"
            wavFmtStruct.fmtID = fRiffInfo
            Fl.Position = 16 'starts
            wavFmtStruct.fmtSize = Convert.ToUInt32(br.ReadInt32()) ' 4 bytes-long integer or binary data, format data length (normally 10h - 16 bytes long)
            Fl.Position = 20 'starts
            wavFmtStruct.fmtAudioFormat = br.ReadInt16() '2 bytes-unsigned integer or binary data, audio format
            Fl.Position = 22 'starts
            wavFmtStruct.fmtChannels = br.ReadInt16() '2 bytes - unsigned integer or binary data, num of channels (mono = 1, stereo = 2)
            Fl.Position = 24 'starts
            wavFmtStruct.fmtSampleRate = Convert.ToUInt32(br.ReadInt32()) '4 bytes-long integer or binary data, wave file sample rate
            Fl.Position = 28 'starts
            wavFmtStruct.fmtByteRate = Convert.ToUInt32(br.ReadInt32()) '4 bytes-long integer or binary data, wave file byte rate (= sample rate * num of channels * bits per sample / 8) ex. 44100 x 2 x 16 / 8 = 176400
            Fl.Position = 32 'starts
            wavFmtStruct.fmtBlockAlign = br.ReadInt16() '2 bytes-unsigned integer or binary data, block align (block align = num of channels * bits per sample / 8) ex. mono = 2 x 16 / 8 = 4
            Fl.Position = 34 'starts
            wavFmtStruct.fmtBitsPerSample = Convert.ToUInt16(br.ReadInt16()) '2 bytes-unsigned integer or binary data, bits per sample (8 or 16)
            'end of fmt chunk - 24 bytes long

            'begin of data chunk - 8 bytes long
            fRiffInfo = "" 'clear var
            Fl.Position = 36 'starts
            fRiffInfo = New String(br.ReadChars(4)) ' 4 bytes-text string, "data"
            wavDataStruct.dataID = fRiffInfo
            Fl.Position = 40 'starts
            wavDataStruct.dataSize = br.ReadInt32() '4 bytes-long integer or binary data, data size - fantastic, isn't it?
            'end of data chunk - 8 bytes long
            'end of wave information reading
        Catch
            br.Close()
            Fl.Close()
            Return 0
        End Try

        'calculates minutes and seconds
        Try
            ' Example: a dataSize of 1,764,000 at a byte rate of 176,400 gives 10 seconds, so 0
            ' minutes.
            wavDataStruct.wavMinLength = (Convert.ToUInt64(wavDataStruct.dataSize) / Convert.ToUInt64(wavFmtStruct.fmtByteRate)) / 60 'minutes length
        Catch
            wavDataStruct.wavMinLength = 0
        End Try
        Try
            wavDataStruct.wavSecLength = (Convert.ToDouble(wavDataStruct.dataSize) / Convert.ToDouble(wavFmtStruct.fmtByteRate)) - (Convert.ToDouble(wavDataStruct.wavMinLength) * 60) 'seconds length
        Catch
            wavDataStruct.wavSecLength = 0
        End Try
        Try
            wavDataStruct.wavInSec = (Convert.ToDouble(wavDataStruct.dataSize) / Convert.ToDouble(wavFmtStruct.fmtByteRate))
        Catch
            wavDataStruct.wavSecLength = 0
        End Try


        Dim dWavdur As Long = 0

        Try
            ' The file is closed before the final figure is worked out, because that figure uses
            ' only the stored fields.
            br.Close()
            Fl.Close()
        Catch
        End Try
        'good but inacurate number, it can process wave header of voice and speech files 
        Try
            ' Example: a 160,044-byte mono file at 8000 Hz and 16 bits gives 160044 / 16000 = 10.0028,
            ' which rounds to 10. A zero rate gives Infinity, ToInt32 throws, and the result is 0.
            dWavdur = Convert.ToInt32(wavInfoStruct.fileLength / (wavFmtStruct.fmtSampleRate * wavFmtStruct.fmtChannels * (wavFmtStruct.fmtBitsPerSample / 8)))
        Catch
            dWavdur = 0
        End Try


        Return dWavdur

    End Function


End Module
