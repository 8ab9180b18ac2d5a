''' <summary>
''' Builds and edits a memory image of 8-bit, 11025 Hz sound clips and shows its contents on
''' frmMain. Wave files and "EGT HMR" image files are turned into raw sample bytes, which are then
''' spliced into, out of, or onto the end of the image. The image holds an address table at offset
''' 149 with four bytes per entry: a two-byte page and a two-byte byte offset, both high byte first.
''' The linear address of an entry is page × 528 + byte. The list and length routines read that
''' table from frmMain.bytCurrentBinData, so that array must be set before they run.
''' </summary>
Module mdlWaveFunction

    ''' <summary>
    ''' Highest music page that FillMusicList has seen. It is only ever raised, never reset, in this
    ''' module.
    ''' </summary>
    Public iMaxPageAddress As Integer = 0
    Public bSoundList As Boolean = True
    Public WavePlayer As New System.Media.SoundPlayer()
    Public strWaveNotifySoundPath As String = My.Application.Info.DirectoryPath & "\notify.wav"
    Public strNewBinFile As String = My.Computer.FileSystem.CurrentDirectory & "\Empty.bin"
    ''' <summary>
    ''' Number of table entries in use. FillMusicsLength reads entry iLastIndex as the end of the
    ''' last music clip, so the table must hold one entry past the last clip.
    ''' </summary>
    Public iLastIndex As Integer = 0
    ''' <summary>
    ''' Table entries 0 to 42 are voice clips and entries from 43 on are music.
    ''' </summary>
    Public iMusicIndexOffset As Integer = 43
    Public stConnectPicturePath As String = My.Computer.FileSystem.CurrentDirectory & "\Connect.png"
    Public stDisconnectPicturePath As String = My.Computer.FileSystem.CurrentDirectory & "\Disconnect.png"

    ''' <summary>
    ''' Makes the loaded file the current image and refreshes the form. The length fillers write
    ''' into list subitem 6, so the lists must be filled before they run.
    ''' </summary>
    Public Sub OpenAndFillAll()
        With frmMain
            .mnuWriteToMemory.Enabled = True
            .mnuWriteSettingToFlash.Enabled = True
            ' Arrays are reference types, so both fields now point to the same array, and in-place
            ' edits through one show through the other.
            .bytCurrentBinData = .bytBinFileData
            .sslPath.Text = .strCurrentFilePath
            .FillSetting()
            .FillList()
            FillSoundsLength()
            FillMusicsLength()
            .bChange = True
            ' Moves the selection down one row. When nothing is selected the index is -1, so the
            ' first row becomes selected.
            .lstShakhes.SelectedIndex = .lstShakhes.SelectedIndex + 1
        End With
    End Sub


    ''' <summary>
    ''' Overwrites a raw sample file in place with the same samples behind a 44-byte wave header.
    ''' </summary>
    Public Sub CreateHeaderWaveFile(ByVal StrFilePath As String)
        Dim bWaveFileData() As Byte
        Dim bWaveNewData() As Byte
        Dim i As Integer
        bWaveFileData = IO.File.ReadAllBytes(StrFilePath)

        ' PCM, mono, 11025 Hz, 8 bits; the RIFF and data sizes are set from the samples below.
        Dim bHeader() As Byte = {82, 73, 70, 70, 0, 0, 0, 0, 87, 65, 86, 69, 102, 109, 116, 32, 16, 0, 0, 0, 1, 0, 1, 0, &H11, &H2B, 0, 0, &H11, &H2B, 0, 0, 1, 0, 8, 0, 100, 97, 116, 97}
        ' An upper bound of 43 + n gives 44 + n bytes. The 40 header bytes fill the start, the
        ' loop below fills offsets 40–43, and the samples start at 44.
        ReDim bWaveNewData(43 + bWaveFileData.Length)
        For i = 0 To bHeader.Length - 1
            bWaveNewData(i) = bHeader(i)
        Next
        For i = 0 To 3
            ' Writes little-endian sizes. For 1000 samples the RIFF size is 1036 (0C 04 00 00) and
            ' the data size is 1000 (E8 03 00 00).
            bWaveNewData(4 + i) = ((36 + bWaveFileData.Length) >> (8 * i)) And &HFF
            bWaveNewData(40 + i) = (bWaveFileData.Length >> (8 * i)) And &HFF
        Next
        bWaveFileData.CopyTo(bWaveNewData, 44)


        IO.File.WriteAllBytes(StrFilePath, bWaveNewData)

    End Sub

    ''' <summary>
    ''' Expects at least 20 bytes. The first seven must match the signature text and bytes 7–19 must
    ''' all be zero, which makes a 20-byte header.
    ''' </summary>
    Public Function IsItAdmissibleImageFile(ByVal bWaveFileData() As Byte) As Boolean
        Dim i As Integer
        If bWaveFileData(0) <> Asc("E") Then Return False
        If bWaveFileData(1) <> Asc("G") Then Return False
        If bWaveFileData(2) <> Asc("T") Then Return False
        If bWaveFileData(3) <> Asc(" ") Then Return False
        If bWaveFileData(4) <> Asc("H") Then Return False
        If bWaveFileData(5) <> Asc("M") Then Return False
        If bWaveFileData(6) <> Asc("R") Then Return False
        For i = 7 To 19
            If bWaveFileData(i) <> 0 Then Return False
        Next
        Return True

    End Function
    ''' <summary>
    ''' Accepts only RIFF/WAVE files with one channel at 11025 Hz. The "data" id is looked for at
    ''' 36, 50 or 72, chosen by the fmt chunk size of 16, 18 or 40. Any other fmt size returns True
    ''' without a data check.
    ''' </summary>
    Public Function IsItAdmissibleWaveFile(ByVal bWaveFileData() As Byte) As Boolean
        Dim iMonoOrStero, iSampleRate, iSizeOfVoice, iBytesPerSample As Integer
        Dim lSizeOfWave, lFmtChunkSize, lTmp As Long
        Dim bSamplesData16() As Byte
        Dim bSamplesData18() As Byte
        Dim bSamplesData40() As Byte

        IsItAdmissibleWaveFile = True
        '$RIFF00000000WAVEfmt                 data00000000
        lSizeOfWave = bWaveFileData(7) * 256 * 256 * 256 + bWaveFileData(6) * 256 * 256 + bWaveFileData(5) * 256 + bWaveFileData(4)
        lFmtChunkSize = bWaveFileData(19) * 256 * 256 * 256 + bWaveFileData(18) * 256 * 256 + bWaveFileData(17) * 256 + bWaveFileData(16)

        'RIFF
        If Chr(bWaveFileData(0)) <> "R" Or Chr(bWaveFileData(1)) <> "I" Or Chr(bWaveFileData(2)) <> "F" Or Chr(bWaveFileData(3)) <> "F" Then
            Return False
        End If
        'WAVE
        If Chr(bWaveFileData(8)) <> "W" Or Chr(bWaveFileData(9)) <> "A" Or Chr(bWaveFileData(10)) <> "V" Or Chr(bWaveFileData(11)) <> "E" Then
            Return False
        End If
        'fmt<space>
        If Chr(bWaveFileData(12)) <> "f" Or Chr(bWaveFileData(13)) <> "m" Or Chr(bWaveFileData(14)) <> "t" Or Chr(bWaveFileData(15)) <> " " Then
            Return False
        End If
        'Mono or sterio
        iMonoOrStero = bWaveFileData(23) * 256 + bWaveFileData(22)
        If iMonoOrStero <> 1 Then Return False

        'Sample Rate
        iSampleRate = bWaveFileData(27) * 256 * 256 * 256 + bWaveFileData(26) * 256 * 256 + bWaveFileData(25) * 256 + bWaveFileData(24)
        If iSampleRate <> 11025 Then Return False

        ' Byte rate divided by sample rate and channel count. 8-bit mono at 11025 Hz gives 11025 /
        ' 11025 / 1 = 1, and 16-bit gives 2.
        iBytesPerSample = (bWaveFileData(31) * 256 * 256 * 256 + bWaveFileData(30) * 256 * 256 + bWaveFileData(29) * 256 + bWaveFileData(28)) / iSampleRate / iMonoOrStero

        Select Case lFmtChunkSize

            Case Is = 16
                'data
                If Chr(bWaveFileData(36)) <> "d" Or Chr(bWaveFileData(37)) <> "a" Or Chr(bWaveFileData(38)) <> "t" Or Chr(bWaveFileData(39)) <> "a" Then
                    Return False
                End If
                ' Data chunk size converted to a sample count. A data size of 22050 at one byte
                ' per sample gives 22050 samples, which is two seconds.
                iSizeOfVoice = (bWaveFileData(43) * 256 * 256 * 256 + bWaveFileData(42) * 256 * 256 + bWaveFileData(41) * 256 + bWaveFileData(40)) / iBytesPerSample / iMonoOrStero
                ReDim bSamplesData16(iSizeOfVoice)
                For lTmp = 0 To iSizeOfVoice - 1
                    bSamplesData16(lTmp) = bWaveFileData(44 + lTmp)
                Next

            Case Is = 18
                'data
                If Chr(bWaveFileData(50)) <> "d" Or Chr(bWaveFileData(51)) <> "a" Or Chr(bWaveFileData(52)) <> "t" Or Chr(bWaveFileData(53)) <> "a" Then
                    Return False
                End If
                iSizeOfVoice = (bWaveFileData(57) * 256 * 256 * 256 + bWaveFileData(56) * 256 * 256 + bWaveFileData(55) * 256 + bWaveFileData(54)) / iBytesPerSample / iMonoOrStero
                ReDim bSamplesData18(iSizeOfVoice)
                For lTmp = 0 To iSizeOfVoice - 1
                    bSamplesData18(lTmp) = bWaveFileData(58 + lTmp)
                Next

            Case Is = 40
                'data
                If Chr(bWaveFileData(72)) <> "d" Or Chr(bWaveFileData(73)) <> "a" Or Chr(bWaveFileData(74)) <> "t" Or Chr(bWaveFileData(75)) <> "a" Then
                    Return False
                End If

                iSizeOfVoice = (bWaveFileData(79) * 256 * 256 * 256 + bWaveFileData(78) * 256 * 256 + bWaveFileData(77) * 256 + bWaveFileData(76)) / iBytesPerSample / iMonoOrStero
                ReDim bSamplesData40(iSizeOfVoice)
                For lTmp = 0 To iSizeOfVoice - 1
                    bSamplesData40(lTmp) = bWaveFileData(80 + lTmp)
                Next

        End Select

    End Function

    ''' <summary>
    ''' Image files carry one sample in every second byte after the 20-byte header. lLength is
    ''' always even and is the highest index read. A 30-byte file gives lLength 28 and five samples,
    ''' read from bytes 20, 22, 24, 26 and 28. A 31-byte file gives lLength 30 and six samples.
    ''' </summary>
    Public Function GetSampledDataFromImageFileData(ByVal bImageFileData() As Byte) As Byte()
        Dim i As Long
        Dim lLength As Long
        Dim bSamplesData() As Byte
        If bImageFileData.Length Mod 2 <> 0 Then
            lLength = bImageFileData.Length - 1
        Else
            lLength = bImageFileData.Length - 2
        End If

        ReDim bSamplesData((lLength - 20) / 2)


        For i = 0 To bSamplesData.Length - 1
            bSamplesData(i) = bImageFileData(20 + i * 2)
        Next

        Return bSamplesData

    End Function

    ''' <summary>
    ''' Same header parsing as IsItAdmissibleWaveFile, but without the checks. ReDim to iSizeOfVoice
    ''' leaves one extra trailing element at 0, which ReplaceDataFromBin and AddMusicDataToEndOfBin
    ''' later set to &amp;H80. A fmt size other than 16, 18 or 40 returns Nothing.
    ''' </summary>
    Public Function GetSampledDataFromWaveFileData(ByVal bWaveFileData() As Byte) As Byte()
        Dim iMonoOrStero, iSampleRate, iSizeOfVoice, iBytesPerSample As Integer
        Dim lSizeOfWave, lFmtChunkSize, lTmp As Long
        Dim bSamplesData16() As Byte
        Dim bSamplesData18() As Byte
        Dim bSamplesData40() As Byte

        '$RIFF00000000WAVEfmt                 data00000000
        lSizeOfWave = bWaveFileData(7) * 256 * 256 * 256 + bWaveFileData(6) * 256 * 256 + bWaveFileData(5) * 256 + bWaveFileData(4)
        lFmtChunkSize = bWaveFileData(19) * 256 * 256 * 256 + bWaveFileData(18) * 256 * 256 + bWaveFileData(17) * 256 + bWaveFileData(16)

        iMonoOrStero = bWaveFileData(23) * 256 + bWaveFileData(22)

        iSampleRate = bWaveFileData(27) * 256 * 256 * 256 + bWaveFileData(26) * 256 * 256 + bWaveFileData(25) * 256 + bWaveFileData(24)


        iBytesPerSample = (bWaveFileData(31) * 256 * 256 * 256 + bWaveFileData(30) * 256 * 256 + bWaveFileData(29) * 256 + bWaveFileData(28)) / iSampleRate / iMonoOrStero

        Select Case lFmtChunkSize

            Case Is = 16
                iSizeOfVoice = (bWaveFileData(43) * 256 * 256 * 256 + bWaveFileData(42) * 256 * 256 + bWaveFileData(41) * 256 + bWaveFileData(40)) / iBytesPerSample / iMonoOrStero
                ReDim bSamplesData16(iSizeOfVoice)
                For lTmp = 0 To iSizeOfVoice - 1
                    bSamplesData16(lTmp) = bWaveFileData(44 + lTmp)
                Next

                Return bSamplesData16

            Case Is = 18
                iSizeOfVoice = (bWaveFileData(57) * 256 * 256 * 256 + bWaveFileData(56) * 256 * 256 + bWaveFileData(55) * 256 + bWaveFileData(54)) / iBytesPerSample / iMonoOrStero
                ReDim bSamplesData18(iSizeOfVoice)
                For lTmp = 0 To iSizeOfVoice - 1
                    bSamplesData18(lTmp) = bWaveFileData(58 + lTmp)
                Next

                Return bSamplesData18

            Case Is = 40
                iSizeOfVoice = (bWaveFileData(79) * 256 * 256 * 256 + bWaveFileData(78) * 256 * 256 + bWaveFileData(77) * 256 + bWaveFileData(76)) / iBytesPerSample / iMonoOrStero
                ReDim bSamplesData40(iSizeOfVoice)
                For lTmp = 0 To iSizeOfVoice - 1
                    bSamplesData40(lTmp) = bWaveFileData(80 + lTmp)
                Next

                Return bSamplesData40
        End Select

    End Function

    ''' <summary>
    ''' Cuts the clip in [lStartAddress, lEndAddress) and puts 551 bytes of &amp;H80 in its place.
    ''' &amp;H80 is the 8-bit unsigned PCM midpoint, so those bytes play as silence. With a length
    ''' of 10000, start 2000 and end 5000, iSize is 2450 and the result is 7551 bytes: 2000 + 551 +
    ''' 5000. The address table is not touched here.
    ''' </summary>
    Public Function DeleteVoiceFromBin(ByVal bytBinData() As Byte, ByVal lStartAddress As Long, ByVal lEndAddress As Long) As Byte()
        Dim iSize As Integer
        Dim lcnt As Long
        Dim lcnt1 As Long
        Dim lcnt2 As Long

        iSize = lEndAddress - lStartAddress - 550

        Dim bNewBinData(bytBinData.Length - iSize) As Byte

        For lcnt = 0 To lStartAddress - 1
            bNewBinData(lcnt) = bytBinData(lcnt)
        Next

        For lcnt1 = lStartAddress To lStartAddress + 550
            bNewBinData(lcnt1) = &H80
        Next

        For lcnt2 = lEndAddress To bytBinData.Length - 1
            bNewBinData(lStartAddress + 550 + lcnt2 - lEndAddress) = bytBinData(lcnt2)
        Next

        Return bNewBinData

    End Function
    ''' <summary>
    ''' Removes [lStartAddress, lEndAddress) entirely. The result is one byte longer than the bytes
    ''' it copies, so the last byte stays 0. For example, a length of 100 with start 10 and end 30
    ''' gives 81 bytes.
    ''' </summary>
    Public Function DeleteMusicDataFromBin(ByVal bytBinData() As Byte, ByVal lStartAddress As Long, ByVal lEndAddress As Long) As Byte()
        Dim iSize As Integer
        Dim lcnt As Long
        Dim lcnt1 As Long

        iSize = lEndAddress - lStartAddress

        Dim bNewBinData(bytBinData.Length - iSize) As Byte

        For lcnt = 0 To lStartAddress - 1
            bNewBinData(lcnt) = bytBinData(lcnt)
        Next

        For lcnt1 = lEndAddress To bytBinData.Length - 1
            bNewBinData(lStartAddress + (lcnt1 - lEndAddress)) = bytBinData(lcnt1)
        Next

        Return bNewBinData

    End Function
    ''' <summary>
    ''' Puts bytData in place of [lStartAddress, lEndAddress) and shifts the tail by the difference
    ''' in size. The result has one spare trailing byte left at 0.
    ''' </summary>
    Public Function ReplaceDataFromBin(ByVal bytMainBinData() As Byte, ByVal bytData() As Byte, ByVal lStartAddress As Long, ByVal lEndAddress As Long) As Byte()
        Dim iSize As Integer
        Dim lcnt As Long
        Dim icnt As Integer
        Dim lcnt1 As Long

        iSize = bytData.Length - (lEndAddress - lStartAddress)

        Dim bNewBinData(bytMainBinData.Length + iSize) As Byte

        For lcnt = 0 To lStartAddress - 1
            bNewBinData(lcnt) = bytMainBinData(lcnt)
        Next

        ' Arrays are passed as references, so this end marker also changes the caller's array.
        bytData(bytData.Length - 1) = &H80

        For icnt = 0 To bytData.Length - 1
            bNewBinData(lStartAddress + icnt) = bytData(icnt)
        Next

        For lcnt1 = lEndAddress To bytMainBinData.Length - 1
            bNewBinData(lStartAddress + bytData.Length + lcnt1 - lEndAddress) = bytMainBinData(lcnt1)
        Next

        Return bNewBinData

    End Function

    ''' <summary>
    ''' Writes entry iIndex, high byte first. Page 300 is stored as 1, 44. Values above 65535
    ''' overflow the conversion to Byte and throw.
    ''' </summary>
    Public Sub WriteAddressToBinData(ByVal bytBinData() As Byte, ByVal iIndex As Integer, ByVal iPageData As Integer, ByVal iByteData As Integer)
        bytBinData(149 + iIndex * 4) = (iPageData - (iPageData Mod 256)) / 256
        bytBinData(150 + iIndex * 4) = iPageData Mod 256
        bytBinData(151 + iIndex * 4) = (iByteData - (iByteData Mod 256)) / 256
        bytBinData(152 + iIndex * 4) = iByteData Mod 256
    End Sub

    ''' <summary>
    ''' Reverses WriteAddressToBinData. Page 300 with byte 44 gives 300 × 528 + 44 = 158444.
    ''' </summary>
    Public Function GetVoiceAddress(ByVal bytBinData() As Byte, ByVal iIndex As Integer) As Integer
        Dim Page As Integer = 0
        Dim Address As Integer = 0
        Page = bytBinData(149 + iIndex * 4) * 256 + bytBinData(150 + iIndex * 4)
        Address = bytBinData(151 + iIndex * 4) * 256 + bytBinData(152 + iIndex * 4)
        GetVoiceAddress = Page * 528 + Address

    End Function

    ''' <summary>
    ''' Reverses the page × 528 + byte mapping. 158444 gives page 300.
    ''' </summary>
    Public Function GetPageFromAddress(ByVal iAddress As Long) As Integer
        GetPageFromAddress = (iAddress - (iAddress Mod 528)) / 528
    End Function

    ''' <summary>
    ''' 158444 Mod 528 gives byte offset 44.
    ''' </summary>
    Public Function GetByteFromAddress(ByVal iAddress As Long) As Integer
        GetByteFromAddress = iAddress Mod 528
    End Function

    ''' <summary>
    ''' Builds one row per music entry from 43 up to iLastIndex - 1, and no rows when iLastIndex ≤
    ''' 43. Subitems 1 and 2 hold the number and label, 3–5 hold the page, byte and linear address,
    ''' and 6 is left empty for FillMusicsLength.
    ''' </summary>
    Public Sub FillMusicList()
        With frmMain
            Dim i As Integer
            Dim lvItem As ListViewItem
            Dim j As Integer
            .lstMusics.Items.Clear()

            For i = 0 To ((iLastIndex - iMusicIndexOffset) - 1)
                lvItem = .lstMusics.Items.Add("")
            Next
            For j = 0 To .lstMusics.Items.Count - 1
                .lstMusics.Items(j).SubItems.Add((j + 1))
                .lstMusics.Items(j).SubItems.Add("موزیک " & (j + 1))
            Next
            Dim ipage As Integer
            Dim ibyte As Integer
            Dim lcnt As Integer
            Dim lOffset As Integer
            ' Skips the 43 voice entries of four bytes each, so the music entries start at byte
            ' 149 + 172.
            lOffset = iMusicIndexOffset * 4
            For lcnt = 0 To .lstMusics.Items.Count - 1
                ipage = .bytCurrentBinData(149 + lOffset + lcnt * 4) * 256 + .bytCurrentBinData(150 + lOffset + lcnt * 4)
                ibyte = .bytCurrentBinData(151 + lOffset + lcnt * 4) * 256 + .bytCurrentBinData(152 + lOffset + lcnt * 4)
                .lstMusics.Items(lcnt).SubItems.Add(Format(ipage, "0000"))
                .lstMusics.Items(lcnt).SubItems.Add(Format(ibyte, "000"))
                .lstMusics.Items(lcnt).SubItems.Add(Format(ipage * 528 + ibyte, "00000000"))
                .lstMusics.Items(lcnt).SubItems.Add("")

                If ipage > iMaxPageAddress Then
                    iMaxPageAddress = ipage
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Keeps only the bytes of the main image before iLastAddress, then appends bytData. Bytes of
    ''' the main image past iLastAddress are dropped, and any remaining room in the new array, which
    ''' is one byte longer than both inputs together, stays 0.
    ''' </summary>
    Public Function AddMusicDataToEndOfBin(ByVal bytMainBinData() As Byte, ByVal iLastAddress As Long, ByVal bytData() As Byte) As Byte()
        Dim lcnt As Long
        Dim icnt As Integer

        Dim bNewBinData(bytMainBinData.Length + bytData.Length) As Byte

        For lcnt = 0 To iLastAddress - 1
            bNewBinData(lcnt) = bytMainBinData(lcnt)
        Next

        bytData(bytData.Length - 1) = &H80

        For icnt = 0 To bytData.Length - 1
            bNewBinData(iLastAddress + icnt) = bytData(icnt)
        Next

        Return bNewBinData

    End Function

    ''' <summary>
    ''' Duration of each voice is the distance to the next entry's address, divided by 11025 samples
    ''' per second. The last voice reads entry 43. A gap of 727650 gives 66 s, shown as "01:06".
    ''' Math.Round rounds halves to even, so 2.5 s shows as 2.
    ''' </summary>
    Public Sub FillSoundsLength()
        Dim i As Integer
        Dim Dif As Single
        Dim DifSeconds As Single
        For i = 0 To iMusicIndexOffset - 1
            Dif = (GetVoiceAddress(frmMain.bytCurrentBinData, i + 1) - GetVoiceAddress(frmMain.bytCurrentBinData, i)) / 11025
            DifSeconds = Math.Round(Dif, 0)
            frmMain.lstSounds.Items(i).SubItems(6).Text = Format((DifSeconds - (DifSeconds Mod 60)) / 60, "00") & ":" & Format(DifSeconds Mod 60, "00")
        Next

    End Sub


    ''' <summary>
    ''' Same calculation for music. It needs lstMusics rows for entries 43 to iLastIndex - 1, as
    ''' FillMusicList builds, and it needs entry iLastIndex.
    ''' </summary>
    Public Sub FillMusicsLength()
        Dim i As Integer
        Dim Dif As Single
        Dim DifSeconds As Single
        For i = iMusicIndexOffset To iLastIndex - 1
            Dif = (GetVoiceAddress(frmMain.bytCurrentBinData, i + 1) - GetVoiceAddress(frmMain.bytCurrentBinData, i)) / 11025
            DifSeconds = Math.Round(Dif, 0)
            frmMain.lstMusics.Items(i - iMusicIndexOffset).SubItems(6).Text = Format((DifSeconds - (DifSeconds Mod 60)) / 60, "00") & ":" & Format(DifSeconds Mod 60, "00")
        Next

    End Sub

    ''' <summary>
    ''' Accepts an image of at least 512 bytes whose first 10 bytes are all zero.
    ''' </summary>
    Public Function IsBinFileValid(ByVal binFile() As Byte) As Boolean
        Dim i As Integer
        If binFile.Length < 512 Then Return False

        For i = 0 To 9
            If binFile(i) <> 0 Then Return False
        Next


        Return True
    End Function

End Module
