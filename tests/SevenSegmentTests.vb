Imports System.Reflection
Imports SevenSegment2

Public Class SevenSegmentTests
    ''' <summary>
    ''' One host form serves all the controls, so each is shown and can take mouse events.
    ''' </summary>
    Private ReadOnly frmHost As New Form()

    Private Function NewSegment(Optional ByVal b7SegmentMode As Boolean = True) As SevenSegment
        Dim sgm As New SevenSegment()
        sgm.b7SegmentMode = b7SegmentMode
        frmHost.Controls.Add(sgm)
        frmHost.Show()
        Return sgm
    End Function

    ''' <summary>
    ''' A press of the left button on the control's picture, as a user's click raises it.
    ''' </summary>
    Private Sub ClickAt(ByVal sgm As SevenSegment, ByVal x As Integer, ByVal y As Integer)
        ' Calls the protected OnMouseDown of the control's first child, the picture, by
        ' reflection, as a real press would reach it.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sgm.Controls(0), {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    Private Function DrawnColor(ByVal sgm As SevenSegment, ByVal x As Integer, ByVal y As Integer) As Color
        ' Refreshes first so the background image holds the latest drawing before its pixel is
        ' read.
        sgm.Controls(0).Refresh()
        Return CType(sgm.Controls(0).BackgroundImage, Bitmap).GetPixel(x, y)
    End Function

    <Fact>
    Public Sub ShowSegmentSetsEverySegmentThatGetSegmentsByteReports()
        Dim sgm As SevenSegment = NewSegment()
        sgm.ShowSegment("127")
        ' Setting 91 after 127 has to clear the segments that 127 lit. A lit segment draws red and
        ' an unlit one grey.
        sgm.ShowSegment("91")
        Assert.Equal(91, sgm.GetSegmentsByte())
        Assert.Equal(Color.FromArgb(227, 30, 36).ToArgb(), DrawnColor(sgm, 40, 8).ToArgb())
        Assert.Equal(Color.FromArgb(137, 137, 137).ToArgb(), DrawnColor(sgm, 90, 110).ToArgb())
        ' Text that is not a number leaves every segment off.
        sgm.ShowSegment("text")
        Assert.Equal(0, sgm.GetSegmentsByte())
    End Sub

    <Fact>
    Public Sub AClickTogglesTheSegmentsWhoseBoxesHoldIt()
        Dim sgm As SevenSegment = NewSegment()
        ' The point (60, 8) lies in the A box only, and A is bit 1.
        ClickAt(sgm, 60, 8)
        Assert.Equal(1, sgm.GetSegmentsByte())
        ClickAt(sgm, 60, 8)
        Assert.Equal(0, sgm.GetSegmentsByte())
        ' Inside both the A and the F box.
        ClickAt(sgm, 35, 10)
        Assert.Equal(1 + 32, sgm.GetSegmentsByte())
        ' On the A box's edge: the boxes are strict.
        ClickAt(sgm, 60, 1)
        Assert.Equal(1 + 32, sgm.GetSegmentsByte())
    End Sub

    <Fact>
    Public Sub InPresetModeAClickStepsThroughMinusOneTwoAndBlank()
        ' Preset mode ignores which segment is under the click and steps through fixed codes.
        Dim sgm As SevenSegment = NewSegment(False)
        Dim iCodes As New List(Of Integer)
        For i As Integer = 1 To 4
            ClickAt(sgm, 60, 8)
            iCodes.Add(sgm.GetSegmentsByte())
        Next
        Assert.Equal(New Integer() {64, 6, 91, 0}, iCodes)
    End Sub

    <Fact>
    Public Sub InLFTModeAClickThatClearsDLeavesItDrawnLit()
        Dim sgm As SevenSegment = NewSegment()
        sgm.EnterLFTMode()
        ' Entering LFT mode reports no segments lit.
        Assert.Equal(0, sgm.GetSegmentsByte())
        ClickAt(sgm, 40, 142)
        ClickAt(sgm, 40, 142)
        Assert.Equal(0, sgm.GetSegmentsByte())
        ' After two clicks on D the reported byte is still 0, yet D is drawn red until LFT mode
        ' ends.
        Assert.Equal(Color.FromArgb(227, 30, 36).ToArgb(), DrawnColor(sgm, 40, 142).ToArgb())
        sgm.ExitLFTMode()
        Assert.Equal(Color.FromArgb(137, 137, 137).ToArgb(), DrawnColor(sgm, 40, 142).ToArgb())
    End Sub
End Class
