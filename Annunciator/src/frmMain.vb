''' <summary>
''' The main window: the file menu, the voice, music and floor input lists of the open image
''' (bytCurrentBinData), and the serial port that the device forms use.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Raw bytes of the last file OpenBinFile read, kept even when IsBinFileValid rejects them.
    ''' </summary>
    Public bytBinFileData() As Byte
    ''' <summary>
    ''' The image being edited, which the lists show and Save writes: a clip address table read
    ''' through GetVoiceAddress, floor codes from byte 12, and the entry count at bytes 10, 11, 499
    ''' and 500.
    ''' </summary>
    Public bytCurrentBinData() As Byte
    ''' <summary>
    ''' False while the lists are refilled, so selecting a floor input shows no code before the
    ''' image is in place.
    ''' </summary>
    Public bChange As Boolean = False
    ''' <summary>
    ''' Empty means the image has no file yet, as after File &gt; New, and that makes Save fall
    ''' through to Save As.
    ''' </summary>
    Public strCurrentFilePath As String = ""

    ''' <summary>
    ''' Only the ports present at load are listed. The tens display is put in preset mode, so a
    ''' click steps it through minus, one, two and blank.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Startup_Registry_Check()
        cmbPort.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        sgmFloor10.b7SegmentMode = False
    End Sub

    ''' <summary>
    ''' Adds one row per table entry below iMusicIndexOffset, each showing its clip's start address,
    ''' also split into page and byte, then refills the music list. An empty voice starts where the
    ''' next one does, so in a new image every row reads 00000528.
    ''' </summary>
    Public Sub FillList()
        Dim i As Integer
        Dim lvItem As ListViewItem
        Dim iAddress As Integer
        ' AddFile keeps byte 500 equal to bytes 10, 11 and 499, and uses it as the last entry to
        ' move.
        iLastIndex = bytCurrentBinData(500)
        lstSounds.Items.Clear()
        For i = 0 To iMusicIndexOffset - 1
            iAddress = GetVoiceAddress(bytCurrentBinData, i)
            lvItem = lstSounds.Items.Add("")
            lvItem.SubItems.Add(i + 1)
            lvItem.SubItems.Add("صدا " & (i + 1))
            lvItem.SubItems.Add(Format(GetPageFromAddress(iAddress), "0000"))
            lvItem.SubItems.Add(Format(GetByteFromAddress(iAddress), "000"))
            lvItem.SubItems.Add(Format(iAddress, "00000000"))
            lvItem.SubItems.Add("")
        Next
        FillMusicList()
    End Sub

    Public Sub FillSetting()
        lstShakhes.Items.Clear()
        For i As Integer = 1 To 32
            lstShakhes.Items.Add("ورودی " & i)
        Next
    End Sub

    ''' <summary>
    ''' The floor input of a row of lstShakhes.
    ''' </summary>
    Public Function GetFloorInput(ByVal iIndex As Integer) As Integer
        ' Rows map one to one onto inputs, so row 3 reads bytes 18 and 19.
        Return iIndex
    End Function

    Public Function ConectToDevice() As Boolean
        Try
            ' The port is opened only when it is closed, so a new name in cmbPort needs the port
            ' closed first. Any exception, in opening or in ReadyToTransmitData, becomes False.
            If Not Serial.IsOpen Then
                Serial.PortName = cmbPort.Text
                Serial.Open()
            End If
            ReadyToTransmitData()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads a .bin image into the lists. bNew loads it as a new image: no path is kept.
    ''' </summary>
    Public Sub OpenBinFile(ByVal strFilePath As String, Optional ByVal bNew As Boolean = False)
        If Not IO.File.Exists(strFilePath) Then
            frmMessage8.Show()
            Exit Sub
        End If
        ' Cleared first, so a floor-input selection during the swap decodes nothing.
        bChange = False
        WavePlayer.Stop()
        iMaxPageAddress = 0
        bytBinFileData = IO.File.ReadAllBytes(strFilePath)
        ' A rejected file leaves the previous image in place but disables both write items.
        If IsBinFileValid(bytBinFileData) Then
            ' A new image comes from the template without a path, so Save asks for a name instead
            ' of overwriting the template, and the template is not made the recent file.
            If bNew Then
                strCurrentFilePath = ""
            Else
                strCurrentFilePath = strFilePath
                WriteRecentFileToRegistry(strFilePath)
            End If
            OpenAndFillAll()
        Else
            mnuWriteToMemory.Enabled = False
            mnuWriteSettingToFlash.Enabled = False
            frmMessage6.Show()
        End If
    End Sub

    Public Sub SaveBinFile(ByVal strFilePath As String)
        IO.File.WriteAllBytes(strFilePath, bytCurrentBinData)
        strCurrentFilePath = strFilePath
        sslPath.Text = strFilePath
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        OpenBinFile(strNewBinFile, True)
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If dlgOpen.ShowDialog() = DialogResult.OK Then OpenBinFile(dlgOpen.FileName)
    End Sub

    Private Sub mnuRecentFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecentFile.Click
        OpenBinFile(ReadeRecentFileFromRegistry())
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If bytCurrentBinData Is Nothing Then Exit Sub
        If strCurrentFilePath = "" Then
            mnuSaveAs.PerformClick()
        Else
            SaveBinFile(strCurrentFilePath)
        End If
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        If bytCurrentBinData Is Nothing Then Exit Sub
        If dlgSave.ShowDialog() = DialogResult.OK Then SaveBinFile(dlgSave.FileName)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuReadFromMemory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReadFromMemory.Click
        frmReadFlashMemory.Show()
    End Sub

    ''' <summary>
    ''' The settings live in the image and the device only erases the whole chip, so both items
    ''' write the whole image.
    ''' </summary>
    Private Sub mnuWriteToMemory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWriteToMemory.Click, mnuWriteSettingToFlash.Click
        frmWrtieToFlashMemory.Show()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        frmAboutSoftware.Show()
    End Sub

    ''' <summary>
    ''' Shows the stored code of the selected input, the reverse of frmMessage1.
    ''' </summary>
    Private Sub lstShakhes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstShakhes.SelectedIndexChanged
        If Not bChange Or lstShakhes.SelectedIndex < 0 Then Exit Sub
        ' Each input n has a tens byte at 12 + 2n and a units byte at 13 + 2n. The low seven bits
        ' of the units byte are the ones digit's segments and the top bit marks a minus. Input 3
        ' stored as 0, 134 shows 6 (134 And 127) and a minus, since 134 >= 128.
        Dim bytUnits As Byte = bytCurrentBinData(13 + GetFloorInput(lstShakhes.SelectedIndex) * 2)
        sgmFloor1.ShowSegment(bytUnits And 127)
        If bytUnits >= 128 Then
            sgmFloor10.ShowSegment("64")
        Else
            ' Without the minus bit, the tens byte picks the preset: 1 gives one, 2 gives two, and
            ' any other value blanks the digit.
            Select Case bytCurrentBinData(12 + GetFloorInput(lstShakhes.SelectedIndex) * 2)
                Case 1
                    sgmFloor10.ShowSegment("6")
                Case 2
                    sgmFloor10.ShowSegment("91")
                Case Else
                    sgmFloor10.ShowSegment("0")
            End Select
        End If
    End Sub

    Private Sub btnSaveShakhes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveShakhes.Click
        If lstShakhes.SelectedIndex >= 0 Then frmMessage1.Show()
    End Sub

    Private Sub btnAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFile.Click
        ' The voices tab needs a selected voice to replace. The music tab appends and needs none.
        If bytCurrentBinData Is Nothing Or tabMain.SelectedTab Is tabShakhes Then Exit Sub
        If tabMain.SelectedTab Is tabVoice And lstSounds.SelectedItems.Count = 0 Then Exit Sub
        If dlgAddFile.ShowDialog() = DialogResult.OK Then AddFile(dlgAddFile.FileName)
    End Sub

    ''' <summary>
    ''' On the voices tab the file replaces the selected voice; on the music tab it is added as a new
    ''' music clip at the end of the image.
    ''' </summary>
    Public Sub AddFile(ByVal strFilePath As String)
        Dim bytFileData() As Byte = IO.File.ReadAllBytes(strFilePath)
        Dim bytData() As Byte
        Dim i As Integer
        ' Any extension but .wav, in any letter case, is read as an image file. A rejected file
        ' shows its message before the image changes.
        If IO.Path.GetExtension(strFilePath).ToLower = ".wav" Then
            If Not IsItAdmissibleWaveFile(bytFileData) Then
                frmMessage4.Show()
                Exit Sub
            End If
            bytData = GetSampledDataFromWaveFileData(bytFileData)
        Else
            If Not IsItAdmissibleImageFile(bytFileData) Then
                frmMessage9.Show()
                Exit Sub
            End If
            bytData = GetSampledDataFromImageFileData(bytFileData)
        End If

        If tabMain.SelectedTab Is tabVoice Then
            Dim iIndex As Integer = lstSounds.SelectedItems(0).Index
            Dim lStartAddress As Long = GetVoiceAddress(bytCurrentBinData, iIndex)
            Dim lEndAddress As Long = GetVoiceAddress(bytCurrentBinData, iIndex + 1)
            ' lDif is how far the later clips move. For example, 101 bytes replacing the empty
            ' voice 1 at 528 in a new image give lDif = 101.
            Dim lDif As Long = bytData.Length - (lEndAddress - lStartAddress)
            ' The flash holds 8192 pages of 528 bytes. The check runs before any change, so a
            ' refused clip leaves the image as it was.
            If bytCurrentBinData.Length + lDif > 8192 * 528 Then
                frmMessage3.Show()
                Exit Sub
            End If
            bytCurrentBinData = ReplaceDataFromBin(bytCurrentBinData, bytData, lStartAddress, lEndAddress)
            ' Each entry after the voice, the closing one included, moves by lDif exactly once. In
            ' the example, entries 2 to 43 go from 528 to 629.
            For i = iIndex + 1 To iLastIndex
                WriteAddressToBinData(bytCurrentBinData, i, GetPageFromAddress(GetVoiceAddress(bytCurrentBinData, i) + lDif), GetByteFromAddress(GetVoiceAddress(bytCurrentBinData, i) + lDif))
            Next
            FillList()
        Else
            ' Music goes at the closing entry's address, which becomes the new clip's start. In a
            ' new image, 201 bytes start at 528 and make the new closing entry 44 sit at 729.
            Dim lLastAddress As Long = GetVoiceAddress(bytCurrentBinData, iLastIndex)
            If lLastAddress + bytData.Length > 8192 * 528 Then
                frmMessage3.Show()
                Exit Sub
            End If
            bytCurrentBinData = AddMusicDataToEndOfBin(bytCurrentBinData, lLastAddress, bytData)
            iLastIndex = iLastIndex + 1
            bytCurrentBinData(10) = iLastIndex
            bytCurrentBinData(11) = iLastIndex
            bytCurrentBinData(499) = iLastIndex
            bytCurrentBinData(500) = iLastIndex
            WriteAddressToBinData(bytCurrentBinData, iLastIndex, GetPageFromAddress(lLastAddress + bytData.Length), GetByteFromAddress(lLastAddress + bytData.Length))
            FillMusicList()
        End If
        FillSoundsLength()
        FillMusicsLength()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The deletion itself is done by the frmMessage2 confirmation.
        If (tabMain.SelectedTab Is tabVoice And lstSounds.SelectedItems.Count > 0) Or (tabMain.SelectedTab Is tabMusic And lstMusics.SelectedItems.Count > 0) Then
            frmMessage2.Show()
        End If
    End Sub

    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        If tabMain.SelectedTab Is tabVoice And lstSounds.SelectedItems.Count > 0 Then
            PlayClip(lstSounds.SelectedItems(0).Index)
        ElseIf tabMain.SelectedTab Is tabMusic And lstMusics.SelectedItems.Count > 0 Then
            ' Music rows index the table from iMusicIndexOffset, so music row 0 plays entry
            ' iMusicIndexOffset.
            PlayClip(iMusicIndexOffset + lstMusics.SelectedItems(0).Index)
        End If
    End Sub

    ''' <summary>
    ''' Plays the clip of table entry iIndex from a temporary WAV file.
    ''' </summary>
    Public Sub PlayClip(ByVal iIndex As Integer)
        Dim lStartAddress As Long = GetVoiceAddress(bytCurrentBinData, iIndex)
        ' An upper bound of end - start - 1 gives exactly end - start bytes, and an empty clip
        ' gives a zero-length array.
        Dim bytClip(GetVoiceAddress(bytCurrentBinData, iIndex + 1) - lStartAddress - 1) As Byte
        Array.Copy(bytCurrentBinData, lStartAddress, bytClip, 0, bytClip.Length)
        ' A new temp file is made for each play. CreateHeaderWaveFile adds the WAV header, so a
        ' 301-byte clip becomes a 345-byte file.
        Dim strFilePath As String = IO.Path.GetTempFileName()
        IO.File.WriteAllBytes(strFilePath, bytClip)
        CreateHeaderWaveFile(strFilePath)
        WavePlayer.Stop()
        WavePlayer.SoundLocation = strFilePath
        WavePlayer.Play()
    End Sub
End Class
