''' <summary>
''' Drives editing through the main window on a fresh template image: floor codes saved through
''' frmMessage1 and decoded again, voices replaced and deleted, music appended and deleted through
''' frmMessage2, playback, and the refusals shown by messages 4, 9 and 3. Each test starts from
''' NewImage, so every address begins at 528 and the entry count at 43. WAV clips take one byte more
''' than their sample count, the extra byte being &amp;H80. The assertions trace how that byte count
''' moves the later table entries.
''' </summary>
Public Class EditJobTests
    <Fact>
    Public Sub FloorCodeIsSavedThroughMessage1AndShownAgain()
        Dim f As frmMain = NewImage()
        f.tabMain.SelectedTab = f.tabShakhes
        ' Row 3 writes bytes 18 and 19, and row 4 writes bytes 20 and 21.
        f.lstShakhes.SelectedIndex = 3
        f.sgmFloor10.ShowSegment("64")
        f.sgmFloor1.ShowSegment("6")
        f.btnSaveShakhes.PerformClick()
        OpenForm(Of frmMessage1)().btnYes.PerformClick()
        f.lstShakhes.SelectedIndex = 4
        f.sgmFloor10.ShowSegment("91")
        f.sgmFloor1.ShowSegment("79")
        f.btnSaveShakhes.PerformClick()
        OpenForm(Of frmMessage1)().btnYes.PerformClick()
        ' Minus with 6 gives a tens byte of 0 and a units byte of 6 + 128 = 134. Two with 79 gives
        ' 2 and 79.
        Assert.Equal(New Byte() {0, 134, 2, 79}, f.bytCurrentBinData.Skip(18).Take(4))

        ' Reselecting a row decodes the stored bytes back onto both displays.
        f.lstShakhes.SelectedIndex = 3
        Assert.Equal(64, f.sgmFloor10.GetSegmentsByte())
        Assert.Equal(6, f.sgmFloor1.GetSegmentsByte())
        f.lstShakhes.SelectedIndex = 4
        Assert.Equal(91, f.sgmFloor10.GetSegmentsByte())
        Assert.Equal(79, f.sgmFloor1.GetSegmentsByte())
    End Sub

    <Fact>
    Public Sub ReplacingAVoiceMovesTheLaterAddresses()
        Dim f As frmMain = NewImage()
        f.lstSounds.Items(1).Selected = True
        ' Voice 0 is empty, so voice 1 starts at 528, and its 101 bytes push entries 2 to 43 to
        ' 629.
        f.AddFile(WaveFile("voice.wav", 1, 11025, Samples(100)))
        ' 100 samples and the closing &H80.
        Assert.Equal(Samples(100), f.bytCurrentBinData.Skip(528).Take(100))
        Assert.Equal(&H80, f.bytCurrentBinData(628))
        Assert.Equal(528, GetVoiceAddress(f.bytCurrentBinData, 1))
        For i As Integer = 2 To 43
            Assert.Equal(629, GetVoiceAddress(f.bytCurrentBinData, i))
        Next
        Assert.Equal("00000629", f.lstSounds.Items(2).SubItems(5).Text)
    End Sub

    <Fact>
    Public Sub MusicIsAddedAtTheEndThenDeletedThroughMessage2()
        Dim f As frmMain = NewImage()
        f.tabMain.SelectedTab = f.tabMusic
        ' 200 samples give 201 bytes at 528, raising the count from 43 to 44 in all four header
        ' bytes.
        f.AddFile(WaveFile("music.wav", 1, 11025, Samples(200)))
        Assert.Equal(1, f.lstMusics.Items.Count)
        Assert.Equal(New Byte() {44, 44, 44, 44}, {f.bytCurrentBinData(10), f.bytCurrentBinData(11), f.bytCurrentBinData(499), f.bytCurrentBinData(500)})
        Assert.Equal(528 + 201, GetVoiceAddress(f.bytCurrentBinData, 44))

        f.lstMusics.Items(0).Selected = True
        f.btnDelete.PerformClick()
        OpenForm(Of frmMessage2)().btnYes.PerformClick()
        Assert.Equal(0, f.lstMusics.Items.Count)
        ' Deleting the only music clip brings the count back to 43.
        Assert.Equal(43, f.bytCurrentBinData(500))
        Assert.True(f.Enabled)
    End Sub

    <Fact>
    Public Sub DeletingAVoiceLeavesASilenceRunAndMovesTheLaterAddresses()
        Dim f As frmMain = NewImage()
        f.lstSounds.Items(0).Selected = True
        ' 1000 samples give 1001 bytes starting at 528.
        f.AddFile(WaveFile("long.wav", 1, 11025, Samples(1000)))
        f.lstSounds.Items(0).Selected = True
        f.btnDelete.PerformClick()
        OpenForm(Of frmMessage2)().btnYes.PerformClick()
        ' The 1001 bytes give way to 550 bytes of &H80.
        Assert.All(f.bytCurrentBinData.Skip(528).Take(550), Sub(b) Assert.Equal(&H80, b))
        ' Entry 1 and every later one, up to 43, end at 528 + 550 = 1078, which is 451 bytes
        ' earlier than the 1529 they had.
        Assert.Equal(528 + 550, GetVoiceAddress(f.bytCurrentBinData, 1))
        Assert.Equal(528 + 550, GetVoiceAddress(f.bytCurrentBinData, 43))
        Assert.Equal("00001078", f.lstSounds.Items(1).SubItems(5).Text)
    End Sub

    <Fact>
    Public Sub PlayWritesTheClipAsAWaveFileAndPlaysIt()
        Dim f As frmMain = NewImage()
        f.lstSounds.Items(0).Selected = True
        f.AddFile(WaveFile("play.wav", 1, 11025, Samples(300)))
        f.lstSounds.Items(0).Selected = True
        f.btnPlay.PerformClick()
        Dim bytWave() As Byte = IO.File.ReadAllBytes(WavePlayer.SoundLocation)
        ' The 301-byte clip sits behind a 44-byte header, and the RIFF size is 36 + 301.
        Assert.Equal(44 + 301, bytWave.Length)
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(bytWave, 0, 4))
        Assert.Equal(36 + 301, BitConverter.ToInt32(bytWave, 4))
        Assert.Equal("WAVEfmt ", Text.Encoding.ASCII.GetString(bytWave, 8, 8))
        ' The fmt chunk is 16 bytes: PCM, mono, 11025 Hz, 11025 bytes a second, 1-byte blocks and
        ' 8 bits.
        Assert.Equal(New Integer() {16, 1, 1, 11025, 11025, 1, 8}, {BitConverter.ToInt32(bytWave, 16), BitConverter.ToInt16(bytWave, 20), BitConverter.ToInt16(bytWave, 22), BitConverter.ToInt32(bytWave, 24), BitConverter.ToInt32(bytWave, 28), BitConverter.ToInt16(bytWave, 32), BitConverter.ToInt16(bytWave, 34)})
        Assert.Equal("data", Text.Encoding.ASCII.GetString(bytWave, 36, 4))
        Assert.Equal(301, BitConverter.ToInt32(bytWave, 40))
        Assert.Equal(Samples(300), bytWave.Skip(44).Take(300))
    End Sub

    <Fact>
    Public Sub StereoOr22050HzWaveShowsMessage4AndChangesNothing()
        Dim f As frmMain = NewImage()
        f.lstSounds.Items(0).Selected = True
        For Each strFile As String In {WaveFile("stereo.wav", 2, 11025, Samples(100)), WaveFile("fast.wav", 1, 22050, Samples(100))}
            f.AddFile(strFile)
            Assert.NotNull(OpenForm(Of frmMessage4)())
            OpenForm(Of frmMessage4)().btnClose.PerformClick()
            ' After each refusal the image still equals the template byte for byte.
            Assert.Equal(IO.File.ReadAllBytes(strNewBinFile), f.bytCurrentBinData)
        Next
    End Sub

    <Fact>
    Public Sub ImageFilesOfEvenAndOddLengthGiveEverySecondSampleAndABadOneShowsMessage9()
        For Each iLength As Integer In {60, 61}
            Dim f As frmMain = NewImage()
            f.lstSounds.Items(0).Selected = True
            ' A 7-byte tag and 13 zero bytes make a 20-byte header before the samples.
            Dim bytImage() As Byte = Text.Encoding.ASCII.GetBytes("EGT HMR").Concat(New Byte(12) {}).Concat(Samples(iLength - 20)).ToArray()
            IO.File.WriteAllBytes(TempPath("voice.img"), bytImage)
            f.AddFile(TempPath("voice.img"))
            ' Lengths 60 and 61 give 20 and 21 clip bytes. Only the first iCount - 1 are checked
            ' against every second byte from byte 20.
            Dim iCount As Integer = (iLength - 19) \ 2
            Assert.Equal(528 + iCount, GetVoiceAddress(f.bytCurrentBinData, 1))
            For i As Integer = 0 To iCount - 2
                Assert.Equal(bytImage(20 + i * 2), f.bytCurrentBinData(528 + i))
            Next
        Next
        ' A wrong tag is refused with message 9.
        Dim bytBad() As Byte = Text.Encoding.ASCII.GetBytes("EGT HMX").Concat(New Byte(40) {}).ToArray()
        IO.File.WriteAllBytes(TempPath("bad.img"), bytBad)
        NewImage().AddFile(TempPath("bad.img"))
        Assert.NotNull(OpenForm(Of frmMessage9)())
        OpenForm(Of frmMessage9)().btnClose.PerformClick()
    End Sub

    <Fact>
    Public Sub AClipTooLargeForTheFlashShowsMessage3AndChangesNothing()
        Dim f As frmMain = NewImage()
        f.tabMain.SelectedTab = f.tabMusic
        ' A clip as large as the whole flash cannot fit after the 528-byte start.
        f.AddFile(WaveFile("large.wav", 1, 11025, New Byte(8192 * 528 - 1) {}))
        Assert.NotNull(OpenForm(Of frmMessage3)())
        OpenForm(Of frmMessage3)().btnClose.PerformClick()
        Assert.Equal(0, f.lstMusics.Items.Count)
        Assert.Equal(IO.File.ReadAllBytes(strNewBinFile), f.bytCurrentBinData)
    End Sub
End Class
