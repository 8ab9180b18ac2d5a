''' <summary>
''' Hides and disables frmMain while reading the device's flash memory over frmMain.Serial, and
''' restores frmMain on close. Load connects, clears pending input, sends the byte &amp;H15 and
''' starts tmrReadStart. Each tick compares the buffered byte count with the previous tick's: while
''' it changes, the progress bar moves; once it stays the same, ProgramFinish stops the timer, calls
''' WriteToBuffer and may play a sound.
''' </summary>
Public Class frmReadFlashMemory
    Private Sub frmReadFlashMemory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmMain.Enabled = True
        frmMain.Visible = True


    End Sub

    Private Sub frmReadFlashMemory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.Visible = False
        frmMain.Enabled = False
        Connect()
        If frmMain.Serial.IsOpen Then
            ' Only the first of the two bytes is written.
            Dim temp(1) As Byte
            temp(0) = &H15
            Try
                frmMain.Serial.ReadExisting()
            Catch ex As Exception
                frmMessage7.Show()
                Exit Sub
            End Try

            frmMain.Serial.Write(temp, 0, 1)
            prgFlashMemoryReadingProgress.Value = 0

            ' RefreshTime subtracts this start tick to show elapsed time.
            lTick = My.Computer.Clock.TickCount
            tmrReadStart.Start()
        Else
            frmMessage5.Show()
            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' Starting at 10000 makes the first tick count as a change unless exactly 10000 bytes are
    ''' already buffered.
    ''' </summary>
    Dim iRecieveOldCoute As Integer = 10000
    Dim lTick As Double = 0
    Dim iElapsedSeconds As UInt16 = 0
    Dim iSecond As Integer = 0
    Private Sub tmrReadStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReadStart.Tick
        iRecieveCoute = frmMain.Serial.BytesToRead
        If iRecieveOldCoute <> iRecieveCoute Then
            iRecieveOldCoute = iRecieveCoute

            ' The bar shows buffered bytes divided by 528 and rounded, so 5280 bytes gives 10.
            prgFlashMemoryReadingProgress.Value = Math.Round(frmMain.Serial.BytesToRead / 528, 0)
        Else
            ProgramFinish()
        End If
        RefreshTime()
    End Sub
    Public Sub RefreshTime()
        iElapsedSeconds = (My.Computer.Clock.TickCount - lTick) / 1000
        iSecond = Math.Round(iElapsedSeconds, 1)
        ' For 125 seconds, (125 - 5) / 60 = 2 and 125 Mod 60 = 5, which shows "02:05".
        lblTime.Text = Format((iSecond - (iSecond Mod 60)) / 60, "00") & ":" & Format((iSecond Mod 60), "00")
        lblTime.Refresh()
    End Sub
    Public Sub ProgramFinish()
        tmrReadStart.Stop()
        WriteToBuffer()
        Me.Text = "اتمام خواندن حافظه دستگاه"
        If chkPlaySound.Checked Then
            If System.IO.File.Exists(strWaveNotifySoundPath) Then
                WavePlayer.SoundLocation = strWaveNotifySoundPath
                WavePlayer.Load()
                WavePlayer.Play()
            End If
        End If
    End Sub
    Dim trdSerialThread As Threading.Thread
    Dim bCommand(3) As Byte
    Dim iPageIndex As Long = 0
    Dim iRecieveCoute As Long = 0
End Class
