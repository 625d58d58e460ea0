''' <summary>
''' Holds a shared cancel flag and the file-name layout versions; Invalido takes the value 5.
''' </summary>
Module enumeradores

    Public cancelar As Boolean = False

    Enum VersaoNomeArquivoAudio
        v1 = 1
        v2 = 2
        v3 = 3
        v4fx = 4
        Invalido
    End Enum

End Module
