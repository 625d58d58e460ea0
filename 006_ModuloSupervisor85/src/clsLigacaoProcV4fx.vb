''' <summary>
''' Parses underscore-separated call-recording file names into display fields: field 0 is the
''' channel, 1 the date, 2 the time, 4 the phone number and 5 the duration in seconds. Each method
''' splits the name again on its own, and no state is shared. Direction is the exception: it comes
''' from substrings anywhere in the name. Any name with too few fields makes the indexing methods
''' throw IndexOutOfRangeException. The same happens with too few characters in a field, except that
''' the date and time methods throw ArgumentOutOfRangeException.
''' </summary>
Public Class clsLigacaoProcV4fx

    Public Function fnObtemV4_TipoDirecaoLigacao(ByVal arquivo As String) As String
        If (arquivo Like "*TX*") Then '' tem TX e é ligação originada
            Return "Originada"
        ElseIf (arquivo Like "*RO*") Then '' tem RO e é ligação recebida
            Return "Recebida"
        ElseIf (arquivo Like "*NI*") Then '' tem NI e não é possível identificar o tipo de ligação originada ou recebida
            Return "Não identificado"
        Else
            Return "Recebida" ''caso não seja possível identificar o tipo de ligação o padrão será recebida.
        End If
    End Function


    Public Function fnObtemV4_NumeroTelefone(ByVal arquivo As String) As String
        Dim s As String(), arquivoSV4 As String = arquivo

        s = arquivoSV4.Split("_")
        arquivoSV4 = s(4)
        arquivoSV4 = arquivoSV4.Replace("B", "")

        Return arquivoSV4
    End Function

    Public Function fnObtemV4_Data(ByVal arquivo As String) As String
        Dim s As String(), arquivoSV4 As String = arquivo
        Dim _DIA_MES_ANO_SV4, _ano_sv4, _mes_sv4, _dia_sv4 As String
        s = arquivoSV4.Split("_")
        _DIA_MES_ANO_SV4 = s(1)

        _ano_sv4 = _DIA_MES_ANO_SV4.Substring(0, 4)
        _mes_sv4 = _DIA_MES_ANO_SV4.Substring(4, 2)
        _dia_sv4 = _DIA_MES_ANO_SV4.Substring(6, 2)
        _DIA_MES_ANO_SV4 = _dia_sv4 & "/" & _mes_sv4 & "/" & _ano_sv4

        Return _DIA_MES_ANO_SV4

    End Function

    Public Function fnObtemV4_Canal(ByVal arquivo As String) As String
        Dim s As String(), arquivoSV4 As String = arquivo
        Dim _CANAL_SV4 As String
        s = arquivoSV4.Split("_")
        _CANAL_SV4 = s(0)
        Return CInt(_CANAL_SV4)
    End Function

    Public Function fnObtemV4_Ramal(ByVal arquivo As String) As String
        Return "0000"
    End Function

    Public Function fnObtemV4_Tempo(ByVal arquivo As String) As String
        Dim s As String(), arquivoSV4 As String = arquivo
        Dim _HORA_MIN_SEG_SV4 As String, _hora_sv4 As String, _min_sv4 As String, _seg_sv4 As String
        Dim _tempo_sv4 As String
        s = arquivoSV4.Split("_")
        _HORA_MIN_SEG_SV4 = s(2)

        _hora_sv4 = _HORA_MIN_SEG_SV4.Substring(0, 2)
        _min_sv4 = _HORA_MIN_SEG_SV4.Substring(2, 2)
        _seg_sv4 = _HORA_MIN_SEG_SV4.Substring(4, 2)
        _tempo_sv4 = _hora_sv4 & ":" & _min_sv4 & ":" & _seg_sv4

        Return _tempo_sv4
    End Function

    Public Function fnObtemV4_DuracaoLigacao(ByVal arquivo As String) As String
        Dim s As String(), arquivoSV4 As String = arquivo

        s = arquivoSV4.Split("_")
        arquivoSV4 = s(5)
        arquivoSV4 = arquivoSV4.Replace("D", "")
        arquivoSV4 = modArquivo.fnFormataDuração(CInt(arquivoSV4))
        Return arquivoSV4
    End Function

End Class
