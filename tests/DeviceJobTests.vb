''' <summary>
''' Runs under LD_PRELOAD of stubs/ptyioctl.so (the README's test command), with socat and the
''' device stand-in on the other end of the line.
''' </summary>
Public Class DeviceJobTests
    <Fact>
    Public Sub WriteThenReadThroughTheDeviceStandIn()
        Dim strDevice As String = TempPath("device-tty")
        Dim strPort As String = TempPath("port-tty")
        Dim strFlash As String = TempPath("flash.bin")
        For Each strFile As String In {strDevice, strPort, strFlash}
            IO.File.Delete(strFile)
        Next
        ' socat joins two raw ptys: Device.exe serves one link and the program opens the other.
        Dim prcLine As Process = Process.Start("socat", "pty,raw,echo=0,link=" & strDevice & " pty,raw,echo=0,link=" & strPort)
        Dim prcDevice As Process = Nothing
        Dim f As frmMain = NewImage()
        Try
            Assert.True(Pump(Function() IO.File.Exists(strDevice) And IO.File.Exists(strPort), 5))
            prcDevice = Process.Start("mono", "Device.exe " & strDevice & " " & strFlash)
            ' The flash file appears once Device.exe has started.
            Assert.True(Pump(Function() IO.File.Exists(strFlash)))
            f.lstSounds.Items(0).Selected = True
            ' 700 samples become 701 bytes after the 528-byte first page, putting entry 1 at 1229,
            ' within three 528-byte pages.
            f.AddFile(WaveFile("device.wav", 1, 11025, Samples(700)))
            Dim bytWritten() As Byte = f.bytCurrentBinData
            f.cmbPort.Text = strPort

            f.mnuWriteToMemory.PerformClick()
            Assert.True(Pump(Function() OpenForm(Of frmWrtieToFlashMemory)().Text = "اتمام پروگرم حافظه دستگاه"))
            OpenForm(Of frmWrtieToFlashMemory)().Close()
            ' Whole pages, the last one padding.
            Assert.True(Pump(Function() New IO.FileInfo(strFlash).Length = 3 * 528))
            ' New reloads the template first, so the read below has to bring the written address
            ' back.
            f.mnuNew.PerformClick()
            Assert.Equal("00000528", f.lstSounds.Items(1).SubItems(5).Text)

            f.mnuReadFromMemory.PerformClick()
            Assert.True(Pump(Function() OpenForm(Of frmReadFlashMemory)().Text = "اتمام خواندن حافظه دستگاه"))
            OpenForm(Of frmReadFlashMemory)().Close()
            ' The read image starts with the written one and runs on through the page padding.
            Assert.Equal(bytWritten, f.bytCurrentBinData.Take(bytWritten.Length))
            ' Every byte that the device sent, its last one too, and no more.
            Assert.Equal(IO.File.ReadAllBytes(strFlash), f.bytCurrentBinData)
            Assert.Equal("00001229", f.lstSounds.Items(1).SubItems(5).Text)
        Finally
            ' Closes the port and ends both processes even when an assertion fails.
            f.Serial.Close()
            If prcDevice IsNot Nothing Then prcDevice.Kill()
            prcLine.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub APortThatCannotBeOpenedShowsMessage5()
        Dim f As frmMain = MainForm()
        ' A path with no port behind it, so opening fails.
        f.cmbPort.Text = TempPath("no-such-port")
        f.mnuReadFromMemory.PerformClick()
        Assert.NotNull(OpenForm(Of frmMessage5)())
        OpenForm(Of frmMessage5)().btnClose.PerformClick()
        ' Closing message 5 leaves the main window visible and enabled again.
        Assert.True(f.Visible And f.Enabled)
    End Sub
End Class
