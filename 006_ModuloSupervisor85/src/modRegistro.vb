' Reads and writes single registry values under a hive chosen by RegistryHive. fnEscreveNoRegistro
' opens the subkey writable, creates it when missing, sets the value and reports success as True
' or False. fnPegaRegistro opens the subkey read-only and returns the value as a string, reporting
' problems through ErrInfo instead of throwing.
Imports Microsoft.Win32
Module modRegistro
    Public Function fnEscreveNoRegistro(ByVal ParentKeyHive As RegistryHive, ByVal SubKeyName As String, _
                                     ByVal ValueName As String, ByVal Value As Object) As Boolean
        Dim Hive As RegistryKey
        Dim Key As RegistryKey

        Try
            ' A hive value not listed leaves Hive as Nothing; OpenSubKey then throws and the
            ' function returns False.
            Select Case ParentKeyHive
                Case RegistryHive.ClassesRoot
                    Hive = Registry.ClassesRoot
                Case RegistryHive.CurrentConfig
                    Hive = Registry.CurrentConfig
                Case RegistryHive.CurrentUser
                    Hive = Registry.CurrentUser
                Case RegistryHive.DynData
                    Hive = Registry.DynData
                Case RegistryHive.LocalMachine
                    Hive = Registry.LocalMachine
                Case RegistryHive.PerformanceData
                    Hive = Registry.PerformanceData
                Case RegistryHive.Users
                    Hive = Registry.Users
            End Select

            ' Opened writable so SetValue can change an existing key; a missing key gives Nothing
            ' and is created.
            Key = Hive.OpenSubKey(SubKeyName, True)

            If Key Is Nothing Then
                Key = Hive.CreateSubKey(SubKeyName)
            End If

            ' The registry value kind follows the runtime type of Value, for example String or
            ' Integer.
            Key.SetValue(ValueName, Value)

            Return True
        Catch
            Return False
        Finally
            ' Key stays Nothing if the failure came before it was opened.
            If Not Key Is Nothing Then Key.Close()
        End Try

    End Function
    Public Function fnPegaRegistro(ByVal Hive As Microsoft.Win32.RegistryHive, ByVal Key As String, ByVal ValueName As String, Optional ByRef ErrInfo As String = "") As String
        Dim objParentKey As RegistryKey
        Dim objSubKey As RegistryKey
        Dim sAns As String

        System.Diagnostics.Debug.Print("fnPegaRegistro")


        ' This choice sits outside the Try, but an unlisted hive only fails at OpenSubKey inside
        ' it, where the message goes to ErrInfo.
        Select Case Hive
            Case RegistryHive.ClassesRoot
                objParentKey = Registry.ClassesRoot
            Case RegistryHive.CurrentConfig
                objParentKey = Registry.CurrentConfig
            Case RegistryHive.CurrentUser
                objParentKey = Registry.CurrentUser
            Case RegistryHive.DynData
                objParentKey = Registry.DynData
            Case RegistryHive.LocalMachine
                objParentKey = Registry.LocalMachine
            Case RegistryHive.PerformanceData
                objParentKey = Registry.PerformanceData
            Case RegistryHive.Users
                objParentKey = Registry.Users
        End Select

        Try
            objSubKey = objParentKey.OpenSubKey(Key)
            If Not objSubKey Is Nothing Then
                ' A missing value name yields Nothing.
                sAns = objSubKey.GetValue(ValueName)
            End If

        Catch ex As Exception
            ErrInfo = ex.Message
        Finally
            If Not objSubKey Is Nothing Then objSubKey.Close()
            ' Nothing compares equal to "" here, so a missing key or value with no exception still
            ' fills ErrInfo and returns an empty result.
            If ErrInfo = "" And sAns = "" Then
                ErrInfo = "No value found for requested registry key"
            End If
        End Try

        Return sAns

    End Function

End Module
