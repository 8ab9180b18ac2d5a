Imports Microsoft.Win32
Module Registry
    Public i_ShamsiYear As Integer
    Public i_ShamsiMonth As Integer
    Public i_ShamsiDay As Integer
    Public strDirectoryName As String
    Dim strRegistryKeyPath As String = "Software\OBLANOR Co\OBLANOR Annunciator\"
    Public Sub Startup_Registry_Check()
        Dim strRegistryKeyPathCounter As RegistryKey


        strRegistryKeyPathCounter = My.Computer.Registry.CurrentUser.CreateSubKey(strRegistryKeyPath & "\Install\")
        ' A counter of 0 marks the first run: install path, date and time are recorded and the
        ' counter is set to 1. The counter is stored as a string and converted on read.
        If strRegistryKeyPathCounter.GetValue("Login Counter") = 0 Then
            strRegistryKeyPathCounter.SetValue("Path", My.Application.Info.DirectoryPath)
            strRegistryKeyPathCounter.SetValue("Date", (My.Computer.Clock.LocalTime.Date.Year & "/" & My.Computer.Clock.LocalTime.Date.Month & "/" & My.Computer.Clock.LocalTime.Date.Day))
            ' Hours and minutes are zero-padded, so 9:05 is stored as "09:05". The date parts
            ' above are not padded.
            strRegistryKeyPathCounter.SetValue("Time", Format(My.Computer.Clock.LocalTime.Hour, "00") & ":" & Format(My.Computer.Clock.LocalTime.Minute, "00"))
            strRegistryKeyPathCounter.SetValue("Login Counter", "1")
        Else
            strRegistryKeyPathCounter.SetValue("Login Counter", (strRegistryKeyPathCounter.GetValue("Login Counter") + 1).ToString)
        End If

        strRegistryKeyPathCounter.Close()

    End Sub
    Public Function ReadeRecentFileFromRegistry() As String

        Dim strRegistryKeyPathCounter As RegistryKey
        strRegistryKeyPathCounter = My.Computer.Registry.CurrentUser.OpenSubKey(strRegistryKeyPath, True)
        ' Returns Nothing when no recent file has been stored.
        ReadeRecentFileFromRegistry = strRegistryKeyPathCounter.GetValue("Recent File")
        strRegistryKeyPathCounter.Close()

    End Function
    ''' <summary>
    ''' Only the last path is kept; each call overwrites the previous one.
    ''' </summary>
    Public Sub WriteRecentFileToRegistry(ByVal strFilePath As String)
        Dim strRegistryKeyPathCounter As RegistryKey
        strRegistryKeyPathCounter = My.Computer.Registry.CurrentUser.OpenSubKey(strRegistryKeyPath, True)
        strRegistryKeyPathCounter.SetValue("Recent File", strFilePath)
        strRegistryKeyPathCounter.Close()
    End Sub
End Module
