''' <summary>
''' Serial helpers for the device. They reset it into flash programming mode, name the flash chip
''' from one response byte, load raw bytes read from the port into the main form, and report failed
''' connections.
''' </summary>
Module mdlProgrammer
    Public Sub ReadyToTransmitData()
        With frmMain.Serial
            .RtsEnable = False
            Threading.Thread.Sleep(200)
            .RtsEnable = True 'Reset Flash Memory Mode
            Threading.Thread.Sleep(30)
            .ReadExisting()
            .Write("74Q")  'Go to Flash Programming Mode
            Threading.Thread.Sleep(300)
            .ReadExisting()
        End With
    End Sub

    Public Function GetFlashType(ByVal bRes As Byte) As String
        ' Masks are tested in order and the first match wins. &H3C matches &H34 and gives
        ' AT45DB321D; &H2C fails &H34 and gives AT45DB161D.
        If bRes = &HFF Or bRes = 0 Then
            Return "Unkown (" & bRes & ")"
        End If
        If (bRes And &H34) = &H34 Then Return "AT45DB321D"
        If (bRes And &H2C) = &H2C Then Return "AT45DB161D"
        If (bRes And &H1C) = &H1C Then Return "AT45DB041D"
        Return "Unkown (" & bRes & ")"
    End Function

    Sub WriteToBuffer()
        ' The array is sized to exactly the bytes waiting; with none waiting, ReDim to -1 gives an
        ' empty array.
        ReDim frmMain.bytBinFileData(frmMain.Serial.BytesToRead - 1)

        frmMain.Serial.Read(frmMain.bytBinFileData, 0, frmMain.bytBinFileData.Length)

        frmMain.bChange = False
        WavePlayer.Stop()
        iMaxPageAddress = 0

        ' An invalid buffer disables both flash-writing menu items, so stale data cannot be sent.
        If IsBinFileValid(frmMain.bytBinFileData) Then
            frmMain.strCurrentFilePath = ""

            OpenAndFillAll()

        Else
            frmMain.mnuWriteToMemory.Enabled = False
            frmMain.mnuWriteSettingToFlash.Enabled = False
            frmMessage6.Show()

        End If
    End Sub
    Public Sub Connect()


        If Not frmMain.ConectToDevice Then
            frmMessage5.Show()
        End If
    End Sub
End Module
