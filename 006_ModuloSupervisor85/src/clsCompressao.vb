''' <summary>
''' Converts a WAV file to MP3 by running lame.exe from the application folder, writing the result
''' beside the source with the extension changed to .mp3. The result is False when lame.exe is
''' absent or the WAV does not exist. It is True once the encoder has been started and waited on.
''' </summary>
Public Class clsCompressao

    Public Function fnConverteMidiaPorChamadaAComando(ByVal arquivoWav As String) As Boolean

        Try

            Dim Comando As String = "--priority 2 --cbr -b 16 -q 2 " & Chr(34) & arquivoWav & Chr(34) & " " & Chr(34) & System.IO.Path.ChangeExtension(arquivoWav, ".mp3") & Chr(34)
            ' The encoder must sit in Application.StartupPath, since the process is started by
            ' bare file name with that folder as its working directory.
            If Not System.IO.File.Exists(Application.StartupPath & "\lame.exe") Then Return False
            Dim Shell As New Process()
            Shell.StartInfo.FileName = "lame.exe"
            Shell.StartInfo.WorkingDirectory = Application.StartupPath
            If System.IO.File.Exists(arquivoWav) Then
                ' The options ask for constant 16 kbps output at quality 2. For C:\a\x.wav the
                ' output is C:\a\x.mp3.
                Shell.StartInfo.Arguments = " --priority 2 --cbr -b 16 -q 2 " & Chr(34) & arquivoWav & Chr(34) & " " & Chr(34) & System.IO.Path.ChangeExtension(arquivoWav, ".mp3") & Chr(34)
                Shell.StartInfo.UseShellExecute = True
                Shell.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                Shell.Start()
                ' The wait lasts at most 10 seconds, and True is returned whether or not the
                ' encoder finished or succeeded.
                Shell.WaitForExit(10000)
                Shell.Close()
                Shell = Nothing
                Return True

            End If

        Catch
        End Try

    End Function

End Class
