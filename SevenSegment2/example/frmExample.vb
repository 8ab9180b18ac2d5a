''' <summary>
''' Example of the SevenSegment control: the first display toggles the segment under a click, the
''' second steps through its presets, the check box switches the first into LFT mode, and the
''' title shows the first display's GetSegmentsByte after each click on it.
''' </summary>
Public Class frmExample
    Inherits Form

    Friend WithEvents sgmSegments As New SevenSegment2.SevenSegment()
    Friend WithEvents sgmPresets As New SevenSegment2.SevenSegment()
    Friend WithEvents chkLFTMode As New CheckBox()

    <STAThread()> _
    Shared Sub Main()
        Application.Run(New frmExample())
    End Sub

    Public Sub New()
        sgmPresets.b7SegmentMode = False
        sgmSegments.Location = New Point(12, 12)
        sgmPresets.Location = New Point(138, 12)
        chkLFTMode.Location = New Point(12, 172)
        chkLFTMode.Text = "LFT"
        ClientSize = New Size(264, 200)
        Controls.AddRange(New Control() {sgmSegments, sgmPresets, chkLFTMode})
        AddHandler sgmSegments.Controls(0).MouseUp, AddressOf sgmSegments_MouseUp
        Text = "0"
    End Sub

    Private Sub sgmSegments_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Text = sgmSegments.GetSegmentsByte().ToString()
    End Sub

    Private Sub chkLFTMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLFTMode.CheckedChanged
        If chkLFTMode.Checked Then sgmSegments.EnterLFTMode() Else sgmSegments.ExitLFTMode()
    End Sub
End Class
