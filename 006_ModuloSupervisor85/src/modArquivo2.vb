' Works out an audio file's length in whole seconds and formats seconds as hours:minutes:seconds.
' Files other than WAV go through a Windows Media Player media object. WAV files go through
' fnDuracaoWave, which reads fixed header offsets into module-level structures and divides the
' file size by bytes per second. Each call overwrites those structures, so they only reflect the
' most recent file read.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms
Imports WMPLib

Module modArquivo2

    ''' <summary>
    ''' Each structure fills only its own group: riff ID, size and format; fileLength; the fmt
    ''' fields; the data fields and derived lengths.
    ''' </summary>
    Private wavRiffStruct, wavInfoStruct, wavFmtStruct, wavDataStruct As wavest

    Structure wavest
        Dim riffID As String ' use chr() to convert to Ascii
        Dim riffSize As Integer ' BitConverter.ToUInt32
        Dim fileLength As Integer
        Dim riffFormat As String

        Dim fmtID As String
        Dim fmtSize As String '32Bit
        Dim fmtAudioFormat As Short '16Bit
        Dim fmtChannels As Integer '16Bit
        Dim fmtSampleRate As Integer '32Bit
        Dim fmtByteRate As Integer '32Bit
        Dim fmtBlockAlign As Short
        Dim fmtBitsPerSample As Integer '16Bit

        Dim dataID As String
        Dim dataSize As String '32Bit

        Dim wavMinLength As Long '32Bit
        Dim wavSecLength As Integer
        Dim wavInSec As Integer

    End Structure

    ''' <summary>
    ''' Returns whole seconds as text, or "0" when the file is missing or reading fails. Any path
    ''' whose extension is ".wav" takes the header route.
    ''' </summary>
    Public Function fnPegaCampoDuracao(ByVal arquivo As String) As String

        ' Assigning 0 to a String gives "0"; CInt later rounds the Double duration to even, so
        ' 12.5 becomes 12 and 13.5 becomes 14.
        Dim retorno As String = 0
        Dim Tocador As IWMPMedia
        Dim wmp As WindowsMediaPlayer

        If Not File.Exists(arquivo) Then

            Return retorno
        End If

        If Not (Path.GetExtension(arquivo).ToLower = ".wav") Then

            Try
                wmp = New WindowsMediaPlayer

                Tocador = wmp.newMedia(arquivo)

                ' The player is closed only when a media object was returned.
                If Not Tocador Is Nothing Then
                    retorno = CInt(Tocador.duration)
                    wmp.close()
                End If

            Catch

                retorno = 0
            End Try

        Else

            Try
                retorno = fnDuracaoWave(arquivo)
            Catch
                retorno = 0
            End Try

        End If

        Return retorno
    End Function

    Private Declare Function mciSendString Lib "winmm" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, _
    ByVal uReturnLength As Long, ByVal hwndCallback As Long) As Long

    ''' <summary>
    ''' Reads a fixed 44-byte header layout: fmt chunk at 12, data chunk at 36. A read error
    ''' returns 0. A missing file returns 0.
    ''' </summary>
    Public Function fnDuracaoWave(ByVal arquivo As String) As Long

        If Not (File.Exists(arquivo)) Then
            Exit Function
        End If

        Dim NomeArq As String = "", X As Long = 0
        ' The stream is opened outside any Try, so an open failure reaches the caller, where
        ' fnPegaCampoDuracao turns it into "0".
        Dim fs As New FileStream(arquivo, FileMode.Open, FileAccess.Read)
        Dim br As System.IO.BinaryReader
        br = New System.IO.BinaryReader(fs)

        Try
            ' Every field is read at an explicit offset, little-endian. A file shorter than 44
            ' bytes throws EndOfStreamException and lands in the Catch.
            fs.Position = 0
            NomeArq = br.ReadChars(4)
            wavRiffStruct.riffID = NomeArq

            fs.Position = 4
            ' Convert.ToUInt32 throws on a negative Int32, so a size field with its top bit set
            ' sends the read to the Catch.
            wavRiffStruct.riffSize = Convert.ToUInt32(br.ReadInt32)

            NomeArq = ""

            fs.Position = 8
            NomeArq = br.ReadChars(4)
            wavRiffStruct.riffFormat = NomeArq

            ' A file of 2 GiB or more overflows the Integer field and sends the read to the Catch.
            wavInfoStruct.fileLength = Convert.ToUInt32(fs.Length)

            NomeArq = ""
            fs.Position = 12
            NomeArq = (br.ReadChars(4))
            wavFmtStruct.fmtID = NomeArq

            fs.Position = 16
            wavFmtStruct.fmtSize = Convert.ToUInt32(br.ReadInt32)

            fs.Position = 20
            wavFmtStruct.fmtAudioFormat = br.ReadInt16

            fs.Position = 22
            wavFmtStruct.fmtChannels = br.ReadInt16

            fs.Position = 24
            wavFmtStruct.fmtSampleRate = Convert.ToUInt32(br.ReadInt32)

            fs.Position = 28

            wavFmtStruct.fmtByteRate = Convert.ToUInt32(br.ReadInt32)

            fs.Position = 32

            wavFmtStruct.fmtBlockAlign = br.ReadInt16

            fs.Position = 34

            wavFmtStruct.fmtBitsPerSample = Convert.ToUInt16(br.ReadInt16)

            NomeArq = ""

            fs.Position = 36

            NomeArq = (br.ReadChars(4))
            wavDataStruct.dataID = NomeArq

            fs.Position = 40
            wavDataStruct.dataSize = (br.ReadInt32)

        Catch
            ' Resetting leaves every field zero or Nothing, so the divisions below fail and fall
            ' back to 0.
            wavRiffStruct = Nothing
            wavInfoStruct = Nothing
            wavFmtStruct = Nothing
            wavDataStruct = Nothing
        End Try

        Try
            ' The quotient is a Double that rounds on assignment to Long, so 100 seconds gives
            ' 1.67 minutes, stored as 2.
            wavDataStruct.wavMinLength = CDbl(Convert.ToUInt64(wavDataStruct.dataSize) / Convert.ToUInt64(wavFmtStruct.fmtByteRate) / 60)
        Catch
            wavDataStruct.wavMinLength = 0
        End Try


        Try
            wavDataStruct.wavSecLength = wavDataStruct.dataSize / wavFmtStruct.fmtByteRate - wavDataStruct.wavMinLength * 60
        Catch
            wavDataStruct.wavSecLength = 0
        End Try

        ' These derived lengths are not used for the return value, which comes from the file
        ' length below.
        Try
            wavDataStruct.wavInSec = wavDataStruct.dataSize / wavFmtStruct.fmtByteRate
        Catch
            wavDataStruct.wavSecLength = 0
        End Try

        X = 0

        Try

            ' Closing sits in its own Try so that a close failure cannot skip the duration
            ' calculation.
            br.Close()
            fs.Close()

        Catch

        End Try

        Try

            ' Uses the whole file length, header included. Example: 8000 Hz, 16-bit mono, 1,600,044
            ' bytes gives 1,600,044 / 16,000 = 100. A zero rate, sample size or channel count makes
            ' the quotient infinite, so the Long conversion throws and X stays 0.
            X = (wavInfoStruct.fileLength / (wavFmtStruct.fmtSampleRate * wavFmtStruct.fmtChannels * (wavFmtStruct.fmtBitsPerSample / 8)))

        Catch

            X = 0

        End Try


        Return X

    End Function

    ''' <summary>
    ''' Hours come from TotalHours truncated, so they do not wrap at 24: 90061 seconds gives
    ''' "25:01:01".
    ''' </summary>
    Public Function fnFormataDuração(ByVal segundos As Integer) As String

        Dim retorno As String

        Try

            Dim ts As TimeSpan = New TimeSpan(0, 0, segundos)

            retorno = String.Concat(Math.Truncate(ts.TotalHours).ToString("00"), ":", ts.Minutes.ToString("00"), ":", ts.Seconds.ToString("00"))

        Catch

            retorno = "00:00:00"

        End Try

        Return retorno

    End Function


End Module
