''' <summary>
''' Sends the binary in frmMain.bytCurrentBinData to the device over frmMain.Serial in 528-byte
''' pages. Load hides the main form, copies the data into a zero-padded buffer, sends one command
''' byte and starts tmrErase. tmrErase waits until the count of waiting serial bytes stops changing
''' between ticks, then starts a background thread that writes each page, using Invoke to run the
''' serial writes and UI updates on the UI thread. After the last page the thread sets bFinishFlag
''' and aborts itself. tmrCheckFinish polls that flag on the UI thread and calls ProgramFinish;
''' closing the form aborts the thread and restores the main form.
''' </summary>
Public Class frmWrtieToFlashMemory

    ''' <summary>
    ''' Tick count taken when the command byte is sent; every elapsed-time display measures from it.
    ''' </summary>
    Dim lTick As Double = 0.0
    Dim iElapsedSeconds As UInt16 = 0
    Dim iSecond As Integer = 0
    Dim bByte As Byte = 0
    Dim iPageIndex As Integer = 0
    Dim bCommand(1) As Byte
    Dim bWrite(1) As Byte

    Dim iPageCount As Integer = 0

    ''' <summary>
    ''' The starting value differs from the usual byte count, so the first tmrErase tick only
    ''' records a count and does not end the wait.
    ''' </summary>
    Dim iOldPageErase As Integer = 10000
    Dim iCurrentPageErase As Integer = 0

    Private trdSerialThread As System.Threading.Thread

    Dim bFinishFlag As Boolean = False

    ''' <summary>
    ''' The loop has no exit of its own; on the last page StopThread aborts this same thread, which
    ''' raises ThreadAbortException here, so the increment never runs past the final page.
    ''' </summary>
    Public Sub ThreadRotin()
        Do
            WriteFlashMemory(iPageIndex)
            UpdateProgressBar(iPageIndex)
            UpdateTime(True)
            Threading.Thread.Sleep(3)
            ' With 3 pages the indices are 0, 1 and 2, so the stop happens after index 2 is
            ' written.
            If iPageIndex = iPageCount - 1 Then
                bFinishFlag = True
                StopThread()
            End If
            iPageIndex += 1
        Loop
    End Sub

    Delegate Sub WritePageDelegate(ByVal iPageIndex As Integer)
    Private Sub WriteFlashMemory(ByVal iPageIndex As Integer)


        ' Invoke blocks the worker until the UI thread finishes the write, so pages go out
        ' strictly one after another.
        If (Me.InvokeRequired) Then
            Dim d As New WritePageDelegate(AddressOf WriteFlashMemory)
            Dim args() As Object = {iPageIndex}

            Me.Invoke(d, args)
        Else
            ' Page i covers bytes i*528 through i*528+527; page 2 starts at byte 1056.
            frmMain.Serial.Write(bWrite, iPageIndex * 528, 528)

        End If
    End Sub

    Delegate Sub UpdateProgressBarDelegate(ByVal iPageIndex As Integer)
    Private Sub UpdateProgressBar(ByVal iPageIndex As Integer)


        If (Me.InvokeRequired) Then
            Dim d As New UpdateProgressBarDelegate(AddressOf UpdateProgressBar)
            Dim args() As Object = {iPageIndex}

            Me.Invoke(d, args)
        Else

            prgFlashMemoryWrittingProgress.Value = iPageIndex

        End If
    End Sub

    Delegate Sub UpdateTimeDelegate(ByVal bBoolean As Boolean)
    Private Sub UpdateTime(ByVal bBoolean As Boolean)


        If (Me.InvokeRequired) Then
            Dim d As New UpdateTimeDelegate(AddressOf UpdateTime)
            Dim args() As Object = {bBoolean}

            Me.Invoke(d, args)
        Else
            ' Integer seconds since lTick; 125000 ms gives 125.
            iElapsedSeconds = (My.Computer.Clock.TickCount - lTick) / 1000
            iSecond = Math.Round(iElapsedSeconds, 1)
            ' For 125 seconds, minutes are (125 - 5) / 60 = 2 and seconds are 5, shown as "02:05".
            lblTime.Text = Format(((iSecond - iSecond Mod 60) / 60), "00") & ":" & Format((iSecond Mod 60), "00")
            lblTime.Refresh()
        End If

    End Sub

    Private Sub frmWrtieToFlash_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        StopThread()

        frmMain.Enabled = True
        frmMain.Visible = True

    End Sub
    Private Sub frmWrtieToFlash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrCheckFinish.Start()


        ' The +1 page makes room for data when Round rounds down. For 1000 bytes, 1000/528 ≈ 1.89
        ' rounds to 2, plus 1 gives 3 pages, or 1584. ReDim's upper bound makes the length 1585,
        ' and the unused tail stays zero.
        ReDim bWrite(((Math.Round(frmMain.bytCurrentBinData.Length / 528, 0) + 1) * 528))
        frmMain.Enabled = False
        frmMain.Visible = False
        ' 1585 / 528 ≈ 3.002 converts to 3 pages.
        iPageCount = (bWrite.Length / 528)
        prgFlashMemoryWrittingProgress.Maximum = iPageCount

        Me.Text = "در حال پاک کردن حافظه دستگاه ..."

        frmMain.Enabled = False
        Connect()

        If frmMain.Serial.IsOpen Then

            Try
                ' Clears stale input so BytesToRead afterwards counts only the device's replies to
                ' the command byte; on an exception loading stops before anything is sent.
                frmMain.Serial.ReadExisting()
            Catch ex As Exception
                frmMessage7.Show()
                Exit Sub
            End Try
            bCommand(0) = &HB

            frmMain.Serial.Write(bCommand, 0, 1)

            ' Only the data length is copied, so the padding pages keep their zero bytes.
            For i As Integer = 0 To frmMain.bytCurrentBinData.Length - 1
                bWrite(i) = frmMain.bytCurrentBinData(i)
            Next

            lTick = My.Computer.Clock.TickCount
            tmrErase.Start()
        Else
            frmMessage5.Show()
            Me.Close()
        End If

    End Sub
    Private Sub tmrErase_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErase.Tick
        RefreshTime()
        ' The wait is judged over when two consecutive ticks see the same number of waiting bytes.
        iCurrentPageErase = frmMain.Serial.BytesToRead

        If iOldPageErase <> iCurrentPageErase Then
            iOldPageErase = iCurrentPageErase
        Else
            tmrErase.Stop()
            Me.Text = "در حال پروگرم کردن حافظه دستگاه ..."

            StartThread()

        End If

    End Sub


    Public Sub RefreshTime()

        iElapsedSeconds = (My.Computer.Clock.TickCount - lTick) / 1000
        iSecond = Math.Round(iElapsedSeconds, 1)
        lblTime.Text = Format(((iSecond - iSecond Mod 60) / 60), "00") & ":" & Format((iSecond Mod 60), "00")
        lblTime.Refresh()

    End Sub

    Public Sub ProgramFinish()
        tmrCheckFinish.Stop()
        Me.Text = "اتمام پروگرم حافظه دستگاه"
        Me.Refresh()

        Me.Show()
        If chkPlaySound.Checked Then
            ' The sound plays only if the option is ticked and the file is present.
            If IO.File.Exists(strWaveNotifySoundPath) Then

                With WavePlayer
                    .SoundLocation = strWaveNotifySoundPath
                    .Load()
                    .Play()

                End With

            End If
        End If

    End Sub
    Public Sub StopThread()
        ' A second call, for example from FormClosing after the thread ended, returns here when
        ' the field is already Nothing.
        If trdSerialThread Is Nothing Then Exit Sub

        ' When the worker calls this on itself, Abort throws at once, so the next line is skipped
        ' and the field keeps its reference.
        trdSerialThread.Abort()
        trdSerialThread = Nothing
    End Sub
    Public Sub StartThread()
        trdSerialThread = New Threading.Thread(AddressOf ThreadRotin)
        trdSerialThread.Priority = Threading.ThreadPriority.Highest
        ' A background thread does not keep the process alive if the application exits while
        ' writing.
        trdSerialThread.IsBackground = True
        trdSerialThread.Start()
    End Sub

    ''' <summary>
    ''' The worker never touches this timer; the flag is the only signal passed from the worker to
    ''' the UI thread.
    ''' </summary>
    Private Sub tmrCheckFinish_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCheckFinish.Tick
        If bFinishFlag Then
            tmrCheckFinish.Stop()
            RefreshTime()
            ProgramFinish()

        End If

    End Sub

End Class
