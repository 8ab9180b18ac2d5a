' Keeps per-user settings under one key in the current user's registry hive: an install record
' with a run counter, and the most recently used file path. Startup_Registry_Check uses
' CreateSubKey on the nested Install path, which also creates the parent key if it is missing. The
' recent-file routines use OpenSubKey, which returns Nothing when the key does not exist, so the
' startup check must run before them.
Imports Microsoft.Win32
Module Registry
    Public i_ShamsiYear As Integer
    Public i_ShamsiMonth As Integer
    Public i_ShamsiDay As Integer
    Public strDirectoryName As String
    Dim strRegistryKeyPath As String = "Software\OBLANOR Co\OBLANOR Annunciator\"
    Public Sub Startup_Registry_Check()
        Dim regKey As RegistryKey


        regKey = My.Computer.Registry.CurrentUser.CreateSubKey(strRegistryKeyPath & "\Install\")
        ' A missing value comes back as Nothing, which compares equal to 0 here, so a first run
        ' records the path, date and time.
        If regKey.GetValue("Login Counter") = 0 Then
            regKey.SetValue("Path", My.Application.Info.DirectoryPath)
            regKey.SetValue("Date", (My.Computer.Clock.LocalTime.Date.Year & "/" & My.Computer.Clock.LocalTime.Date.Month & "/" & My.Computer.Clock.LocalTime.Date.Day))
            regKey.SetValue("Time", Format(My.Computer.Clock.LocalTime.Hour, "00") & ":" & Format(My.Computer.Clock.LocalTime.Minute, "00"))
            regKey.SetValue("Login Counter", "1")
        Else
            ' The counter is stored as a string; "1" + 1 converts to 2 and is written back as "2".
            regKey.SetValue("Login Counter", (regKey.GetValue("Login Counter") + 1).ToString)
        End If

        regKey.Close()

    End Sub
    Public Function ReadeRecentFileFromRegistry() As String

        Dim regKey As RegistryKey
        regKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegistryKeyPath, True)
        ReadeRecentFileFromRegistry = regKey.GetValue("Recent File")
        regKey.Close()

    End Function
    Public Sub WriteRecentFileToRegistry(ByVal strFilePath As String)
        Dim regKey As RegistryKey
        regKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegistryKeyPath, True)
        regKey.SetValue("Recent File", strFilePath)
        regKey.Close()
    End Sub
End Module
