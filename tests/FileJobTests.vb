Imports Microsoft.Win32

Public Class FileJobTests
    <Fact>
    Public Sub StartRecordsTheFirstRunAndCountsTheNextThenExitCloses()
        ' Removing the install key, if it exists, makes the first loop pass a first run.
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree("Software\OBLANOR Co\OBLANOR Annunciator\Install", False)
        For iRun As Integer = 1 To 2
            Dim f As New frmMain()
            f.Show()
            Dim key As RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\OBLANOR Co\OBLANOR Annunciator\Install")
            ' Each start raises the login counter, to "1" on the first run and "2" on the second,
            ' and records a path.
            Assert.Equal(CStr(iRun), key.GetValue("Login Counter"))
            Assert.NotNull(key.GetValue("Path"))
            key.Close()
            f.mnuExit.PerformClick()
            ' Exit closes the main window and disposes it.
            Assert.True(f.IsDisposed)
        Next
    End Sub

    <Fact>
    Public Sub NewLoadsTheEmptyImageWithoutAPath()
        Dim f As frmMain = NewImage()
        ' The template has 43 voices, all starting at 528, no music, and 32 fixed floor input
        ' rows.
        Assert.Equal(43, f.lstSounds.Items.Count)
        Assert.Equal("صدا 1", f.lstSounds.Items(0).SubItems(2).Text)
        Assert.Equal("00000528", f.lstSounds.Items(42).SubItems(5).Text)
        Assert.Equal(0, f.lstMusics.Items.Count)
        Assert.Equal(32, f.lstShakhes.Items.Count)
        Assert.Equal("", f.strCurrentFilePath)
        Assert.True(f.mnuWriteToMemory.Enabled)
    End Sub

    <Fact>
    Public Sub OpenShowsTheImageAndStoresItAsRecentThenRecentOpensIt()
        Dim f As frmMain = MainForm()
        Dim bytImage() As Byte = IO.File.ReadAllBytes(strNewBinFile)
        ' Byte 13 is input 0's units byte, so the test expects 6 on the ones display after
        ' opening.
        bytImage(13) = 6
        IO.File.WriteAllBytes(TempPath("open.bin"), bytImage)
        f.OpenBinFile(TempPath("open.bin"))
        Assert.Equal(TempPath("open.bin"), f.sslPath.Text)
        Assert.Equal(TempPath("open.bin"), ReadeRecentFileFromRegistry())
        Assert.Equal(6, f.sgmFloor1.GetSegmentsByte())
        f.mnuNew.PerformClick()
        ' New clears the path, and Recent reopens the stored file with both its path and its
        ' bytes.
        f.mnuRecentFile.PerformClick()
        Assert.Equal(TempPath("open.bin"), f.strCurrentFilePath)
        Assert.Equal(bytImage, f.bytCurrentBinData)
    End Sub

    <Fact>
    Public Sub OpenOfAnInvalidImageShowsMessage6()
        Dim f As frmMain = NewImage()
        Dim bytImage() As Byte = IO.File.ReadAllBytes(strNewBinFile)
        ' Setting byte 9 to 1 is enough for IsBinFileValid to refuse the file.
        bytImage(9) = 1
        IO.File.WriteAllBytes(TempPath("invalid.bin"), bytImage)
        f.OpenBinFile(TempPath("invalid.bin"))
        Assert.NotNull(OpenForm(Of frmMessage6)())
        Assert.False(f.mnuWriteToMemory.Enabled)
        OpenForm(Of frmMessage6)().btnClose.PerformClick()
        Assert.True(f.Enabled)
    End Sub

    <Fact>
    Public Sub OpenOfAMissingFileShowsMessage8()
        Dim f As frmMain = MainForm()
        ' No file exists at this path.
        f.OpenBinFile(TempPath("missing.bin"))
        Assert.NotNull(OpenForm(Of frmMessage8)())
        OpenForm(Of frmMessage8)().btnClose.PerformClick()
    End Sub

    <Fact>
    Public Sub SaveWritesTheCurrentFileAndSaveAsAnother()
        Dim f As frmMain = NewImage()
        f.SaveBinFile(TempPath("saved-as.bin"))
        ' Changing a byte after the first save shows that Save writes the newer image to the same
        ' path without a dialog.
        f.bytCurrentBinData(13) = 91
        f.mnuSave.PerformClick()
        Assert.Equal(TempPath("saved-as.bin"), f.sslPath.Text)
        Assert.Equal(f.bytCurrentBinData, IO.File.ReadAllBytes(TempPath("saved-as.bin")))
    End Sub

    <Fact>
    Public Sub AboutOpensTheAboutWindow()
        Dim f As frmMain = MainForm()
        f.mnuAbout.PerformClick()
        Assert.NotNull(OpenForm(Of frmAboutSoftware)())
        ' The about window leaves the main window disabled until it closes.
        Assert.False(f.Enabled)
        OpenForm(Of frmAboutSoftware)().Close()
        Assert.True(f.Enabled)
    End Sub
End Class
