#Region "Imports"
Imports System, System.IO, System.Net.Mail, Microsoft.VisualBasic, System.Drawing, _
System.Net, System.Diagnostics, Microsoft.Win32, System.Net.Sockets, System.Text, _
System.Threading
#End Region

#Region "Definicoes"
Module modDefinicoes

    ''' <summary>
    ''' The upper bound is inclusive, so indices 0 to 300 give 301 entries.
    ''' </summary>
    Public canalStatus(300) As canais
    Public Structure canais
        Dim indice As Long
        Dim nome As String                 'nome do atendente que está atendendo este canal
        Dim estutaAtiva As Boolean        'se está ativado o canal
        Dim tempo As String 'qua duração está o canal ativo
        Dim bina As String               'quarda o nome da linha com que está conectada neste canal
        Dim ramal As String               'guarda o número do ramal deste canal
        Dim estado As String
        'status deste canal, se esta ocupado(*), livre, conectado, desconectado
        Dim nomeArquivo As String
        Dim tipo As Long                   '1-recebendo audio do servidor, 0-recendo vios do microfone(ramal)
        Dim horaAtualizado As DateTime
    End Structure
    ''' <summary>
    ''' Empty until set elsewhere; every database call in these files opens this string, so it must
    ''' be filled before any of them runs.
    ''' </summary>
    Public ConexaoGeral As String = ""
    Public ArquivoDeDados As String = ""
    Public DiretorioAudio As String = ""
    Public numeroBinaSelecionado As String = ""
    Public VolumeAtualAPI As Integer = 0
    Public CanalEscutaAtual As Integer = 1
    Public endereçoDoCanal As String = ""
    Public Enum tipoBanco
        MSAccess = 0
        MSSqlServer = 1
    End Enum

    Public Structure xconfig
        Dim UsarPlayerDoWindows As Boolean
        Dim TocarContinuadamente As Boolean
        Dim ExibirAtendente As Boolean
        ''' <summary>
        ''' This is a String and not the tipoBanco enum, so comparisons against it must use text.
        ''' </summary>
        Dim TipoDatabase As String
        Dim HabilitaTransparencia As Boolean
        Dim ExibirAvisoBina As Boolean
        Dim CopiarAntesDeTocar As Boolean
        Dim ExibirLigacoesSemArquivoVermelho As Boolean
        Dim FiltrarDDD As Boolean
    End Structure
    Public SqlServerName As String = "(LOCAL)"
    Public ServerSelecionado As String = ""
    Public CanalPesquisaEvento As Long
    Public primeriaPesquisaLigações As Boolean = False
    Public usuarioLogado As String
    Public usuarioCodigo As Long
    Public ipPrimario As String
    Public Preferencias As xconfig
    Public subform As Boolean
    Public pkgDebugAtivo As Boolean
    Public configSolicitaRestart As Boolean
    Public IP_Remetente_AoVivo As String
    Public xDebug As Boolean

    Public totalCanais As Long
    ''' <summary>
    ''' Numbers, extensions and channels whose calls the logged-in user may not see (clsBloqueio).
    ''' </summary>
    Public ListaDeTelefoneBloqueio As New List(Of String)
    Public ListaDeRamalBloqueio As New List(Of String)
    Public ListaDeCanaisBloqueio As New List(Of String)
    ''' <summary>
    ''' The members are consecutive positions 0 to 14; inserting or removing a member shifts the
    ''' value of every later one.
    ''' </summary>
    Public Enum coluna As Integer
        figuraImportante = 0
        figuraTipo = 1
        id = 2
        importante = 3
        ouvida = 4
        pa_atendimento = 5
        arquivo = 6
        tipo = 7
        data_lig = 8
        hora = 9
        duracao = 10
        ramal = 11
        telefone = 12
        contato = 13
        observacao = 14
    End Enum
End Module
#End Region
