''' <summary>
''' STAND-IN for the system mixer's master volume (a device, not reachable here): it keeps the level
''' it is given in modDefinicoes.VolumeAtualAPI, 0 to 65535.
''' </summary>
Module modVolumeAPI

    Public Class AudioMixerHelper

        Public Shared Sub SetVolume(ByVal volume As Integer)
            VolumeAtualAPI = Math.Max(0, Math.Min(65535, volume))
        End Sub

        Public Shared Function GetVolume() As Integer
            Return VolumeAtualAPI
        End Function

    End Class

End Module
