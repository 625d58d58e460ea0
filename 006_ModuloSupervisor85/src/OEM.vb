''' <summary>
''' Defines three OEM values numbered from 1, so zero matches none.
''' </summary>
Public Enum OEM
    pctel = 1
    auvo = 2
    generico = 3
End Enum
