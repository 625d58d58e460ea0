''' <summary>
''' Holds the data for one recorded call, with every field kept as a string exactly as the parsers
''' produce it. Canal holds a number as text, which ProcessaArquivos converts with CInt for its
''' range filter. Data and Hora hold the day/month/year and hour:minute:second text built by the V2
''' and V3 parsers. Arquivo holds the full path of the recording, and Duração is backed by _Duracao.
''' </summary>
Public Class clsLigacao


    ''' <summary>
    ''' Set from CInt of digits in the name, so leading zeros are already gone: 0012 is stored as
    ''' 12.
    ''' </summary>
    Private _Canal As String
    Private _tipo As String
    Private _Data As String
    Private _Hora As String
    Private _Duracao As String
    Private _ramal As String
    Private _Bina As String
    Private _Arquivo As String

    Public Property Canal() As String
        Get
            Return _Canal
        End Get
        Set(ByVal value As String)
            _Canal = value
        End Set
    End Property
    Public Property Tipo() As String
        Get
            Return _tipo
        End Get
        Set(ByVal value As String)
            _tipo = value
        End Set
    End Property
    Public Property Data() As String
        Get
            Return _Data
        End Get
        Set(ByVal value As String)
            _Data = value
        End Set
    End Property

    Public Property Hora() As String
        Get
            Return _Hora
        End Get
        Set(ByVal value As String)
            _Hora = value
        End Set
    End Property

    Public Property Duração() As String
        Get
            Return _Duracao
        End Get
        Set(ByVal value As String)
            _Duracao = value
        End Set
    End Property

    Public Property Ramal() As String
        Get
            Return _ramal
        End Get
        Set(ByVal value As String)
            _ramal = value
        End Set
    End Property

    Public Property Bina() As String
        Get
            Return _Bina
        End Get
        Set(ByVal value As String)
            _Bina = value
        End Set
    End Property

    Public Property Arquivo() As String
        Get
            Return _Arquivo
        End Get
        Set(ByVal value As String)
            _Arquivo = value
        End Set
    End Property

End Class
