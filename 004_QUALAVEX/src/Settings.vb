Imports Microsoft.Win32
''' <summary>
''' The agent's settings, shared by the service LTService and its tray program. Each GSettings
''' name is read from HKLM\SOFTWARE\EvvaLin\Service (the key whose ClientID and LocationID the
''' control center rewrites), else from the program's appSettings. GlobalSettings also holds what
''' the server sends (StartupDefs, TempLoc); a missing key reads as Nothing.
''' </summary>
Public Module Settings
    Public Enum GSettings
        ComputerID
        ClientID
        LocationID
        Password
        SystemPassword
        ServerAddress
        Compatiblity
        EventFilter
        StartupDefs
        TempLoc
    End Enum

    Public Const SettingsKey As String = "SOFTWARE\EvvaLin\Service"
    Public GlobalSettings As New Hashtable

    Public Sub LoadSettings()
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(SettingsKey)
            For Each name As GSettings In [Enum].GetValues(GetType(GSettings))
                Dim value As Object = Nothing
                If key IsNot Nothing Then value = key.GetValue(name.ToString)
                If value Is Nothing Then value = System.Configuration.ConfigurationManager.AppSettings(name.ToString)
                If value IsNot Nothing Then GlobalSettings(name) = value
            Next
        End Using
    End Sub

    ''' <summary>Keeps a setting for this run and in the registry for the next.</summary>
    Public Sub SaveSetting(ByVal name As GSettings, ByVal value As String)
        GlobalSettings(name) = value
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SettingsKey)
            key.SetValue(name.ToString, value)
        End Using
    End Sub

    ''' <summary>Appends a dated line to LTService.log beside the program.</summary>
    Public Sub LogEvent(ByVal Message As String)
        Try
            System.IO.File.AppendAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LTService.log"), Now.ToString("yyyy-MM-dd HH:mm:ss ") & Message & Environment.NewLine)
        Catch
        End Try
    End Sub
End Module
