' Loads startup settings into shared globals and holds small helpers. fnCarregaConfigurações reads
' the instance name and data file path from the config, then switches on preference flags from the
' registry key for that instance. From the data file's extension it builds ConexaoGeral and sets
' the database type, and the OleDb helpers in modDbFunctions read that connection string.
' FormatFileSize turns byte counts into text, and fnPegaListaIpsDaMaquinaLocal lists this host's
' addresses. fnDetectaWindows64 chooses the Access provider, and failures go to Supervisor.log
' beside the executable.
Imports System.Runtime.InteropServices
Imports System.Net
Imports Microsoft.Win32

Module modBasicFunctions

    ''' <summary>
    ''' Binary units, each a power of 1024. terabyte needs Long because 2^40 is beyond the Integer
    ''' range, while the smaller units fit in Integer.
    ''' </summary>
    Const terabyte As Long = 1099511627776
    Const gigabyte As Integer = 1073741824
    Const megabyte As Integer = 1048576
    Const kilobyte As Integer = 1024
    ''' <summary>
    ''' Instance name that picks the registry key SOFTWARE\GRAVADOR\&lt;name&gt;\CONFIG read below.
    ''' </summary>
    Public NomeInstancia As String = ""
    Public MultiSite As String = ""
    ''' <summary>
    ''' Order matters here: the instance name is fixed first because every registry read uses it,
    ''' and the data file path is read before the connection string is built from its extension.
    ''' </summary>
    Public Function fnCarregaConfigurações() As Boolean

        Dim config As New clsConfig
        Debug.Print("fnCarregaConfigurações")

        ' Without ConfigInstancia.ini the instance name falls back to GRAVADOR and MultiSite keeps
        ' its previous value.
        If System.IO.File.Exists(Application.StartupPath + "\ConfigInstancia.ini") Then
            MultiSite = config.fnObtemConfig("config", "multisite")
            If MultiSite = "0" Then NomeInstancia = "Gravador"

            NomeInstancia = config.fnObtemConfig("config", "NomeInstancia")


        Else
            NomeInstancia = "GRAVADOR"
        End If

        ' A path already set elsewhere wins; the config value dbFile is read only when the path is
        ' empty.
        If ArquivoDeDados = "" Then ArquivoDeDados = config.fnObtemConfig("config", "dbFile")
        ' The audio folder is the data file's folder, so C:\Dados\gravador.mdf gives C:\Dados. The
        ' LastIndexOf guard keeps Substring valid, and a path with no backslash leaves
        ' DiretorioAudio unchanged.
        If ArquivoDeDados <> "" AndAlso ArquivoDeDados.LastIndexOf("\") >= 0 Then DiretorioAudio = ArquivoDeDados.Substring(0, ArquivoDeDados.LastIndexOf("\"))

        Try
            ' Each flag has its own Try, so a failed read is logged and the next flag still loads.
            ' A flag is only turned on when the stored text is exactly "True"; nothing here sets
            ' it back to False.
            If (fnPegaRegistro(RegistryHive.LocalMachine, "SOFTWARE\GRAVADOR\" & NomeInstancia & "\" & "CONFIG", "UsarPlayerDoWindows", CStr(False)) = "True") Then
                Preferencias.UsarPlayerDoWindows = True
            End If

        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")

        End Try

        Try
            If (fnPegaRegistro(RegistryHive.LocalMachine, "SOFTWARE\GRAVADOR\" & NomeInstancia & "\" & "CONFIG", "TocarContinuamente", CStr(False)) = "True") Then
                Preferencias.TocarContinuadamente = True
            End If

        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")

        End Try

        Try
            If (fnPegaRegistro(RegistryHive.LocalMachine, "SOFTWARE\GRAVADOR\" & NomeInstancia & "\" & "CONFIG", "HabilitaTransparencia", CStr(False)) = "True") Then
                Preferencias.HabilitaTransparencia = True
            End If

        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")

        End Try

        Try
            If (fnPegaRegistro(RegistryHive.LocalMachine, "SOFTWARE\GRAVADOR\" & NomeInstancia & "\" & "CONFIG", "CopiarAntesDeTocar", CStr(False)) = "True") Then
                Preferencias.CopiarAntesDeTocar = True
            End If

        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")

        End Try

        Try
            If (fnPegaRegistro(RegistryHive.LocalMachine, "SOFTWARE\GRAVADOR\" & NomeInstancia & "\" & "CONFIG", "ExibirAvisoBina", CStr(False)) = "True") Then
                Preferencias.ExibirAvisoBina = True
            End If

        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")

        End Try

        Try

            If (fnPegaRegistro(RegistryHive.LocalMachine, "SOFTWARE\GRAVADOR\" & NomeInstancia & "\" & "CONFIG", "ExibirAtendente", "False") = "True") Then
                Preferencias.ExibirAtendente = True
            End If

        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")

        End Try

        Try
            ' And evaluates both sides, so a Nothing path throws on ToLowerInvariant and the Catch
            ' turns it into an empty string. Any other path without .mdf or .mdb is cleared, and
            ' the empty value is saved back to the config.
            If ArquivoDeDados <> "" And (ArquivoDeDados.ToLowerInvariant().Contains(".mdf") = False And ArquivoDeDados.ToLowerInvariant().Contains(".mdb") = False) Then
                ArquivoDeDados = ""
                config.fnSalvaConfig("config", "dbfile", "")
            End If
        Catch
            ArquivoDeDados = ""
        End Try

        ' Contains matches the extension anywhere in the path. .mdb is tested first, so a path
        ' containing both extensions selects Access.
        If ArquivoDeDados <> "" And (ArquivoDeDados.ToLowerInvariant().Contains(".mdf") = True Or ArquivoDeDados.ToLowerInvariant().Contains(".mdb") = True) Then
            If ArquivoDeDados.ToLowerInvariant().Contains(".mdb") Then
                ConexaoGeral = "Provider=MICROSOFT.ACE.OLEDB.12.0;Data Source=" & ArquivoDeDados & "; Jet OLEDB:Database Password=SUA_SENHA_AQUI"
                ' The provider follows process bitness: a 64-bit process gets the ACE provider and
                ' a 32-bit one gets Jet 4.0.
                If fnDetectaWindows64() Then
                    ConexaoGeral = "Provider=MICROSOFT.ACE.OLEDB.12.0;Data Source=" & ArquivoDeDados & "; Jet OLEDB:Database Password=SUA_SENHA_AQUI"
                Else
                    ConexaoGeral = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ArquivoDeDados & "; Jet OLEDB:Database Password=SUA_SENHA_AQUI"
                End If

                Preferencias.TipoDatabase = tipoBanco.MSAccess
            Else
                If ArquivoDeDados.ToLowerInvariant().Contains(".mdf") Then
                    If String.IsNullOrEmpty(config.fnObtemConfig("config", "ServerName")) = False Then
                        ' The configured ServerName replaces SqlServerName only when the config
                        ' value is non-empty and the current name is empty or (LOCAL).
                        If SqlServerName = "" Or SqlServerName = "(LOCAL)" Then
                            SqlServerName = config.fnObtemConfig("config", "ServerName")
                            If String.IsNullOrEmpty(SqlServerName) Then SqlServerName = "(LOCAL)"
                        End If
                    End If
                    ' Both catalogs are on the sqlexpress named instance of the chosen server.
                    ' Only a path containing lansaro.mdf selects the lansaro catalog.
                    If ArquivoDeDados.ToLowerInvariant().Contains("lansaro.mdf") Then
                        ConexaoGeral = "Provider=sqloledb;Data Source=" & SqlServerName & "\sqlexpress;Initial Catalog=lansaro;User ID=gravador;Password=SUA_SENHA_AQUI;"
                    Else
                        ConexaoGeral = "Provider=sqloledb;Data Source=" & SqlServerName & "\sqlexpress;Initial Catalog=gravador;User ID=gravador;Password=SUA_SENHA_AQUI;"
                    End If
                    Preferencias.TipoDatabase = tipoBanco.MSSqlServer
                End If

            End If

        End If

    End Function

    ''' <summary>
    ''' Picks the largest unit the value strictly exceeds and divides as Double, so 1536 gives 1.50
    ''' KB while exactly 1024 stays 1024 Bytes.
    ''' </summary>
    Public Function FormatFileSize(ByVal bytes As Long) As String
        Dim s As String
        'exa = 1,152,921,504,606,846,976 bytes       
        'peta = 1,125,899,906,842,624 bytes
        'tera = 1,099,511,627,776 bytes
        'giga = 1,073,741,824 bytes
        'mega = 1,048,576 bytes
        'kilo = 1,024 bytes

        Try
            If bytes > terabyte Then
                Dim TB As Double = bytes / terabyte
                s = TB.ToString("0.00 TB")
                Return s
            ElseIf bytes > gigabyte Then
                Dim GB As Double = bytes / gigabyte
                s = GB.ToString("0.00 GB")
                Return s
            ElseIf bytes > megabyte Then
                Dim MB As Double = bytes / megabyte
                s = MB.ToString("0.00 MB")
                Return s
            ElseIf bytes > kilobyte Then
                Dim KB As Double = bytes / kilobyte
                s = KB.ToString("0.00 KB")
                Return s
            Else
                Return bytes & " Bytes"
            End If

        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            Return "0.00 KB"
        End Try

    End Function

    ''' <summary>
    ''' Resolves this host's own name and copies each address as text, growing the array by one per
    ''' entry; with no addresses the result is Nothing.
    ''' </summary>
    Public Function fnPegaListaIpsDaMaquinaLocal() As String()

        Dim hostName As String = System.Net.Dns.GetHostName()
        Dim hostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(hostName)
        Dim ip As IPAddress
        Dim ipList As String()
        Dim cont As Long

        For Each ip In hostEntry.AddressList
            ReDim Preserve ipList(cont)
            ipList(cont) = ip.ToString
            cont = cont + 1
        Next
        Try
            Return ipList
        Catch ex As Exception
            fnSalvaLog(vbNewLine & " ->" & ex.Message & vbNewLine & "   [" + ex.StackTrace + "]", Application.StartupPath & "\Supervisor.log", True, True, "Supervisor85")
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Checks pointer size, so it reports the bitness of the running process: a 32-bit process on
    ''' 64-bit Windows returns False.
    ''' </summary>
    Public Function fnDetectaWindows64() As Boolean
        If (IntPtr.Size = 8) Then Return (True)
        Return (False)
    End Function

End Module
