''' <summary>
''' Holds RIFF, fmt and data header values with derived minute, second and total-second lengths. The
''' nested modArquivo2 structure has the same members, but with a Long wavMinLength.
''' </summary>
Public Structure wavest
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

    Dim wavMinLength As Integer
    Dim wavSecLength As Integer
    Dim wavInSec As Integer
End Structure
