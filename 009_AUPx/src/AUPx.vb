''' <summary>
''' A user control that checks a remote version file on a timer and, when a newer version is listed,
''' can download an installer and run it. Each tick of tmrVerificacao calls
''' fnVerificaPorAtualizaçãoOnline, which reports the result through events. When
''' AtualizaAutomaticamente is on, it calls ExecDownload, and BackgroundWorker1 streams the file
''' into the startup folder. When the download completes, fnAtualiza stops any process with the
''' installer's file name, starts the installer silently and raises EncerramentoSolicitado. The
''' timer runs only while the control is enabled. _EndereçoLocal is the download target, the
''' taskkill image name and the launch path.
''' </summary>
Public Class AUPx
    ''' <summary>
    ''' Running count of bytes written for the current download. It is reset at the start of DoWork
    ''' and updated on the worker thread.
    ''' </summary>
    Dim ByteTotalCorrente As Long
    Private _EndereçoDownload As String = "http://downloads.example/update/Supervisor/SetupSupervisor85RC1.exe"
    Private _EndereçoLocal As String = "AgUpdate.exe"
    ''' <summary>
    ''' Minutes between checks. In this code only the TempoVerificação setter writes this value to
    ''' the timer's interval.
    ''' </summary>
    Private _tempoVerificação As Integer = 1
    Public _StatusLabel As String
    Private _versaoAtualSite As String
    Private _EndereçoArquivoVersao As String
    ''' <summary>
    ''' Full path where the downloaded version file is saved and then read as INI.
    ''' </summary>
    Private _EndereçoArquivoVersaoLocal As String = Application.StartupPath & "\v.up"
    Private _VersaoNoLocal As String
    Private _AtualizaAutomaticamente As Boolean

    Public Event DownloadPacoteConcluido(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event NovaVersaoDisponivelEncontrada()
    Public Event NenhumaVersaoDisponivelEncontrada()
    Public Event EncerramentoSolicitado()
    Public Event ErroNaVerificaçãoOnline()

    ''' <summary>
    ''' The previous download is deleted first, and a failed delete, for example when no file
    ''' exists, is ignored. Calling this while BackgroundWorker1 is still busy makes RunWorkerAsync
    ''' throw.
    ''' </summary>
    Public Sub ExecDownload()
        Try
            Me.lbStatus.Text = "Excluindo cache..."
            Kill(Application.StartupPath & "\" & _EndereçoLocal)
        Catch
        End Try
        Me.lbStatus.Text = "Baixando atualização..."
        BackgroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub AUP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        ' Ties the periodic check to the control's Enabled state, so disabling the control stops
        ' further checks.
        If Me.Enabled Then tmrVerificacao.Enabled = True Else tmrVerificacao.Enabled = False
    End Sub

    Private Sub UserControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub


    ''' <summary>
    ''' Runs on a worker thread. Any exception here, such as a bad URI or a network failure, ends up
    ''' in e.Error in RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ByteTotalCorrente = 0
        Dim sourceUri As New Uri(_EndereçoDownload)

        ' The first request is made only to read ContentLength for the progress percentage. The
        ' response is closed at once, and WebClient fetches the body separately.
        Dim req As System.Net.HttpWebRequest = CType(Net.WebRequest.Create(sourceUri), Net.HttpWebRequest)
        Dim res As System.Net.HttpWebResponse = CType(req.GetResponse(), Net.HttpWebResponse)
        res.Close()
        Dim ByteTotal As Long = res.ContentLength

        Dim wc As New System.Net.WebClient
        Using stream As System.IO.Stream = wc.OpenRead(New Uri(_EndereçoDownload))
            Using wc
                ' FileMode.Create truncates any existing file at the target path, so a partial
                ' earlier file is replaced.
                Dim writeStream As System.IO.Stream = New System.IO.FileStream(Application.StartupPath & "\" & _EndereçoLocal, System.IO.FileMode.Create, System.IO.FileAccess.Write, IO.FileShare.None)
                Dim Length As Integer = 0
                ' The download is copied in chunks of 8192 bytes, and each Read may return fewer.
                Dim RealLenght() As Byte = New Byte(8191) {}
                Length = stream.Read(RealLenght, 0, RealLenght.Length)
                While Length > 0
                    writeStream.Write(RealLenght, 0, Length)
                    ByteTotalCorrente = ByteTotalCorrente + CInt(Length)
                    Dim parcial As Double = Convert.ToDouble(ByteTotalCorrente)
                    Dim total As Double = Convert.ToDouble(ByteTotal)
                    ' Example: after 4096 of 8192 bytes, progress is 0.5 and PercDone is 50.
                    Dim progress As Double = parcial / total
                    Dim PercDone As Integer = CInt((progress * 100))
                    ' A server that sends no length (-1) leaves the bar where it is.
                    If ByteTotal > 0 Then BackgroundWorker1.ReportProgress(PercDone)
                    Length = stream.Read(RealLenght, 0, RealLenght.Length)
                End While
                writeStream.Close()
            End Using
            stream.Close()
        End Using
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Raised on the thread that called RunWorkerAsync, which is why the control's labels and
        ' bar can be set here.
        Me.ProgressBar1.Value = e.ProgressPercentage
        Me.lbStatus.Text = "Baixando atualização (" & e.ProgressPercentage & "%)..."
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' On failure the bar is reset, no event is raised and nothing is installed.
        If e.Error IsNot Nothing Then
            Me.lbStatus.Text = "Erro ao baixar atualização."
            Me.ProgressBar1.Value = 0
            Exit Sub
        End If
        Me.lbStatus.Text = "Donwload completo."
        ' The event is raised with Nothing for both sender and arguments.
        RaiseEvent DownloadPacoteConcluido(Nothing, Nothing)
        Me.ProgressBar1.Value = 0
        ' The automatic update runs the installer once it is all on disk.
        If _AtualizaAutomaticamente = True Then fnAtualiza()
    End Sub

    Private Sub tmrVerificacao_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrVerificacao.Tick
        fnVerificaPorAtualizaçãoOnline()
    End Sub

    Public Property EndereçoDownload() As String
        Get
            Return _EndereçoDownload
        End Get
        Set(ByVal Value As String)
            _EndereçoDownload = Value
        End Set
    End Property

    Public Property EndereçoLocal() As String
        Get
            Return _EndereçoLocal
        End Get
        Set(ByVal Value As String)
            _EndereçoLocal = Value
        End Set
    End Property

    Public Property TempoVerificação() As Integer
        Get
            Return _tempoVerificação
        End Get
        Set(ByVal Value As Integer)
            _tempoVerificação = Value
            ' The value is converted from minutes to milliseconds. Example: 5 gives 300000.
            tmrVerificacao.Interval = Value * 60000
        End Set
    End Property

    Public Property TextoStatus() As String
        Get
            Return _StatusLabel
        End Get
        Set(ByVal value As String)
            _StatusLabel = value
            ' Setting the property also updates the visible label right away.
            Me.lbStatus.Text = value
        End Set
    End Property

    Public ReadOnly Property VersaoAtual() As String
        Get
            Return _versaoAtualSite
        End Get
    End Property

    ''' <summary>
    ''' Declared without a type, so it holds Object. fnVerificaPorAtualizaçãoOnline treats it as a
    ''' dotted numeric version string.
    ''' </summary>
    Public Property VersaoNoLocal()
        Get
            Return _VersaoNoLocal
        End Get
        Set(ByVal value)
            _VersaoNoLocal = value
        End Set
    End Property

    Public Property EndereçoArquivoVersao() As String
        Get
            Return _EndereçoArquivoVersao
        End Get
        Set(ByVal value As String)
            _EndereçoArquivoVersao = value
        End Set
    End Property


    Public Property EndereçoArquivoVersaoLocal() As String
        Get
            Return _EndereçoArquivoVersaoLocal
        End Get
        Set(ByVal Value As String)
            _EndereçoArquivoVersaoLocal = Value
        End Set
    End Property

    Function fnAtualiza() As Boolean
        Try
            Dim matar As New Process
            ' Takes the part after the last backslash as the image name. With "AgUpdate.exe",
            ' LastIndexOf returns -1, so Substring(0) keeps the whole name.
            matar.StartInfo.Arguments = "/f /im " & _EndereçoLocal.Substring(_EndereçoLocal.LastIndexOf("\") + 1)
            matar.StartInfo.FileName = "taskkill.exe"
            matar.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            matar.Start()
        Catch
        End Try

        ' The installer runs only if the downloaded file exists in the startup folder.
        If IO.File.Exists(Application.StartupPath & "\" & _EndereçoLocal) = True Then
            Try
                Dim Executar As New Process
                Executar.StartInfo.Arguments = "/SILENT /NORESTART"
                Executar.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                Executar.StartInfo.FileName = Application.StartupPath & "\" & _EndereçoLocal
                Executar.StartInfo.WorkingDirectory = Application.StartupPath
                Executar.Start()
                Executar = Nothing
                ' The host is asked to close only after Start has succeeded. An exception from
                ' Start skips this.
                RaiseEvent EncerramentoSolicitado()
            Catch
            End Try
        End If
    End Function

    ''' <summary>
    ''' The old local copy is deleted first, so a failed download leaves no file and nothing is
    ''' raised, rather than an old file being read again.
    ''' </summary>
    Function fnVerificaPorAtualizaçãoOnline() As Boolean
        Try
            Dim cod As String
            Try
                Kill(_EndereçoArquivoVersaoLocal)
            Catch
            End Try
            Try
                WebClient1.DownloadFile(New Uri(_EndereçoArquivoVersao), _EndereçoArquivoVersaoLocal)
            Catch
            End Try
            If IO.File.Exists(_EndereçoArquivoVersaoLocal) Then
                Dim inifile As modINI.IniFile
                inifile = New modINI.IniFile(_EndereçoArquivoVersaoLocal)

                ' The version is read from key "atual" in section "versao". An empty or missing
                ' value ends the check silently.
                cod = inifile.GetString("versao", "atual", "")
                If cod = "" Then Exit Function
                Try
                    Dim contador As Integer = 0
                    ' Versions are compared as integers with the dots removed. Example: local
                    ' "8.4.9" gives 849 and remote "8.5.1" gives 851, so a new version is
                    ' reported. A Nothing or non-numeric local version throws here, the inner
                    ' Catch swallows it, and no event is raised.
                    contador = CInt(_VersaoNoLocal.Replace(".", ""))
                    cod = cod.Replace(".", "")
                    If contador < CInt(cod) Then
                        RaiseEvent NovaVersaoDisponivelEncontrada()
                        If _AtualizaAutomaticamente = True Then
                            ExecDownload()
                        End If
                    Else
                        RaiseEvent NenhumaVersaoDisponivelEncontrada()
                    End If
                Catch
                End Try
            End If
        Catch ex As Exception
            ' Only exceptions outside the inner Try blocks reach here, such as those from creating
            ' or reading the IniFile.
            RaiseEvent ErroNaVerificaçãoOnline()
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' This one flag controls both steps: downloading after a newer version is found and running
    ''' the installer after the download.
    ''' </summary>
    Public Property AtualizaAutomaticamente() As Boolean
        Get
            Return _AtualizaAutomaticamente
        End Get
        Set(ByVal value As Boolean)
            _AtualizaAutomaticamente = value
        End Set
    End Property
End Class
