' STAND-IN for System.ServiceProcess.ServiceController (Mono's throws NotImplementedException) and
' the recording service behind it, a host that can't be had here. VB source compiled into the
' recorder configurator, so it takes the place of System.ServiceProcess's type. Stop ends the
' recording program's stand-in (LansaroGravadorID.exe in the configurator's folder, through its pid
' file) and Start starts it again.
Namespace Global.System.ServiceProcess

    Public Class ServiceController
        Implements IDisposable

        Private Const Programa As String = "LansaroGravadorID.exe"
        Private estado As ServiceControllerStatus = ServiceControllerStatus.Running

        Public ReadOnly Property ServiceName As String

        Public Sub New(ByVal name As String)
            ServiceName = name
        End Sub

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Return estado
            End Get
        End Property

        Private Shared ReadOnly Property Caminho As String
            Get
                Return IO.Path.Combine(System.Windows.Forms.Application.StartupPath, Programa)
            End Get
        End Property

        Public Sub [Stop]()
            If Not IO.File.Exists(Caminho) Then Throw New InvalidOperationException("Cannot open " & ServiceName & " service on computer '.'.")
            Dim pid As String = IO.Path.ChangeExtension(Caminho, ".pid")
            Dim numero As Integer
            If IO.File.Exists(pid) AndAlso Integer.TryParse(IO.File.ReadAllText(pid).Trim(), numero) AndAlso IO.File.Exists("/proc/" & numero & "/cmdline") AndAlso IO.File.ReadAllText("/proc/" & numero & "/cmdline").Contains(Programa) Then
                Process.GetProcessById(numero).Kill()
            End If
            estado = ServiceControllerStatus.Stopped
        End Sub

        Public Sub Start()
            If Not IO.File.Exists(Caminho) Then Throw New InvalidOperationException("Cannot open " & ServiceName & " service on computer '.'.")
            Process.Start(Caminho)
            estado = ServiceControllerStatus.Running
        End Sub

        Public Sub WaitForStatus(ByVal desiredStatus As ServiceControllerStatus)
            While estado <> desiredStatus
                Threading.Thread.Sleep(50)
            End While
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
