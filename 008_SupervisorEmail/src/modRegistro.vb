' Registry helpers that map a RegistryHive value to its root key, then write or read one named
' value under a subkey. The write helper reports success as a Boolean. The read helper returns the
' value as text and puts any error or "not found" message in an optional ByRef string. Only the
' subkeys they open are closed; the root keys are left open.
Imports Microsoft.Win32
Module modRegistro
    ''' <summary>
    ''' Returns True only if the value was stored. Any exception, including an unmapped hive that
    ''' leaves ParentKey as Nothing, gives False.
    ''' </summary>
    Public Function fnWriteToRegistry(ByVal ParentKeyHive As RegistryHive, ByVal SubKeyName As String, _
                                            ByVal ValueName As String, ByVal Value As Object) As Boolean
        Dim ParentKey As RegistryKey
        Dim SubKey As RegistryKey = Nothing

        Try
            Select Case ParentKeyHive
                Case RegistryHive.ClassesRoot
                    ParentKey = Registry.ClassesRoot
                Case RegistryHive.CurrentConfig
                    ParentKey = Registry.CurrentConfig
                Case RegistryHive.CurrentUser
                    ParentKey = Registry.CurrentUser
                Case RegistryHive.DynData
                    ParentKey = Registry.DynData
                Case RegistryHive.LocalMachine
                    ParentKey = Registry.LocalMachine
                Case RegistryHive.PerformanceData
                    ParentKey = Registry.PerformanceData
                Case RegistryHive.Users
                    ParentKey = Registry.Users
            End Select


            ' The key is opened writable so that SetValue is allowed. A missing subkey is created
            ' on the next line, so the first write to a new path succeeds.
            SubKey = ParentKey.OpenSubKey(SubKeyName, True)

            If SubKey Is Nothing Then SubKey = ParentKey.CreateSubKey(SubKeyName)

            ' The registry value kind is taken from the runtime type of Value.
            SubKey.SetValue(ValueName, Value)

            fnWriteToRegistry = True

        Catch ex As Exception
            fnWriteToRegistry = False
        Finally
            If SubKey IsNot Nothing Then SubKey.Close()
        End Try
        Return fnWriteToRegistry
    End Function

    ''' <summary>
    ''' The value's text is returned. A missing key or value gives an empty result, and the reason
    ''' is put in ErrInfo.
    ''' </summary>
    Public Function fnRegValue(ByVal Hive As RegistryHive, _
             ByVal Key As String, ByVal ValueName As String, Optional ByRef ErrInfo As String = "") As String
        Dim RegKey As RegistryKey = Nothing

        Select Case Hive
            Case RegistryHive.ClassesRoot
                RegKey = Registry.ClassesRoot
            Case RegistryHive.CurrentConfig
                RegKey = Registry.CurrentConfig
            Case RegistryHive.CurrentUser
                RegKey = Registry.CurrentUser
            Case RegistryHive.DynData
                RegKey = Registry.DynData
            Case RegistryHive.LocalMachine
                RegKey = Registry.LocalMachine
            Case RegistryHive.PerformanceData
                RegKey = Registry.PerformanceData
            Case RegistryHive.Users
                RegKey = Registry.Users
        End Select
        Dim SubKey As RegistryKey = Nothing
        Dim RVal As String

        Try
            ' The key is opened read-only, so reading needs no write access.
            SubKey = RegKey.OpenSubKey(Key)

            If Not SubKey Is Nothing Then _
                RVal = CStr(SubKey.GetValue(ValueName))
        Catch ex As Exception
            ErrInfo = ex.Message
        Finally
            ' A missing key, a missing value and an existing empty string all compare equal to "".
            ' All three set the not-found message, unless an exception message or a non-empty
            ' ErrInfo passed in by the caller is already there.
            If ErrInfo = "" And RVal = "" Then ErrInfo = "No value found for requested registry key"
            If SubKey IsNot Nothing Then SubKey.Close()
        End Try
        Return RVal
    End Function
End Module
