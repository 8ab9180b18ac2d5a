''' <summary>
''' Displays one seven-segment digit by stamping per-segment bitmaps onto a single composite bitmap,
''' which the picture box shows as its background. Each segment has an on image, an off image, a
''' fixed top-left offset and a Boolean flag. The private On/Off methods copy pixels of one key
''' color into the composite and refresh the picture box, and its Paint handler rebinds the
''' composite. Callers set segments through ShowSegment with a bit-coded number and read them back
''' with GetSegmentsByte, while mouse clicks either toggle segments or cycle preset patterns
''' depending on b7SegmentMode.
''' </summary>
Public Class SevenSegment

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Fields"

    ''' <summary>
    ''' Composite image that every On/Off method draws into and Paint assigns as the background, so
    ''' segment changes persist between repaints; each segment image plus its offset must fit inside
    ''' it, or SetPixel throws ArgumentOutOfRangeException.
    ''' </summary>
    Dim bmpSegment As New Bitmap(My.Resources.n12)

    ''' <summary>
    ''' Source images for lit segments; only their pixels of exactly (227,30,36) are copied, so
    ''' every other pixel leaves the composite unchanged.
    ''' </summary>
    Dim bmpSegmentA1_ON As New Bitmap(My.Resources.A_ON)
    Dim bmpSegmentB1_ON As New Bitmap(My.Resources.B_ON)
    Dim bmpSegmentC1_ON As New Bitmap(My.Resources.C_ON)
    Dim bmpSegmentD1_ON As New Bitmap(My.Resources.D_ON)
    Dim bmpSegmentE1_ON As New Bitmap(My.Resources.E_ON)
    Dim bmpSegmentF1_ON As New Bitmap(My.Resources.F_ON)
    Dim bmpSegmentG1_ON As New Bitmap(My.Resources.G_ON)

    ''' <summary>
    ''' Source images for unlit segments; only pixels of exactly (137,137,137) are copied over the
    ''' composite.
    ''' </summary>
    Dim bmpSegmentA1_OFF As New Bitmap(My.Resources.A_OFF)
    Dim bmpSegmentB1_OFF As New Bitmap(My.Resources.B_OFF)
    Dim bmpSegmentC1_OFF As New Bitmap(My.Resources.C_OFF)
    Dim bmpSegmentD1_OFF As New Bitmap(My.Resources.D_OFF)
    Dim bmpSegmentE1_OFF As New Bitmap(My.Resources.E_OFF)
    Dim bmpSegmentF1_OFF As New Bitmap(My.Resources.F_OFF)
    Dim bmpSegmentG1_OFF As New Bitmap(My.Resources.G_OFF)

    'Segment A1 Postion
    Private A1_X As Integer = 30
    Private A1_Y As Integer = 1

    'Segment B1 Postion
    Private B1_X As Integer = 89
    Private B1_Y As Integer = 7

    'Segment C1 Postion
    Private C1_X As Integer = 78
    Private C1_Y As Integer = 76


    'Segment D1 Postion
    Private D1_X As Integer = 6
    Private D1_Y As Integer = 135

    'Segment E1 Postion
    Private E1_X As Integer = 1
    Private E1_Y As Integer = 76

    'Segment F1 Postion
    Private F1_X As Integer = 14
    Private F1_Y As Integer = 5

    'Segment G1 Postion
    Private G1_X As Integer = 21
    Private G1_Y As Integer = 68


    ''' <summary>
    ''' Logical on/off state of segments A to G, kept in step with the drawing by the click handler
    ''' and ShowSegment, and read by GetSegmentsByte as bits 0 to 6.
    ''' </summary>
    Private bSegment_A1 As Boolean = False
    Private bSegment_B1 As Boolean = False
    Private bSegment_C1 As Boolean = False
    Private bSegment_D1 As Boolean = False
    Private bSegment_E1 As Boolean = False
    Private bSegment_F1 As Boolean = False
    Private bSegment_G1 As Boolean = False

    Private bSegment_A2 As Boolean = False
    Private bSegment_B2 As Boolean = False
    Private bSegment_C2 As Boolean = False
    Private bSegment_D2 As Boolean = False
    Private bSegment_E2 As Boolean = False
    Private bSegment_F2 As Boolean = False
    Private bSegment_G2 As Boolean = False

    ''' <summary>
    ''' When b7SegmentMode is True, clicks toggle the segment under the pointer; when False, each
    ''' click advances iMode through 0 to 3 and shows a preset pattern instead.
    ''' </summary>
    Public b7SegmentMode As Boolean = True
    Public bLFTMode As Boolean = False
    Public iMode As Integer = 0

#End Region

    ''' <summary>
    ''' Sets the flag and draws D lit without touching bSegment_D1, so GetSegmentsByte still reports
    ''' D from its flag alone.
    ''' </summary>
    Public Sub EnterLFTMode()
        bLFTMode = True
        SegmentD1_On()
    End Sub
    ''' <summary>
    ''' Clears the flag and draws D unlit; the Load handler calls this, so D always starts drawn
    ''' off.
    ''' </summary>
    Public Sub ExitLFTMode()
        bLFTMode = False
        SegmentD1_Off()
    End Sub

#Region "Turn Segments ON or OFF"

    ''' <summary>
    ''' Scans the segment's image column by column and writes each key-colored pixel at the same
    ''' spot shifted by the segment's offset; for A a pixel at (5,2) lands at (35,3) in the
    ''' composite. The other On methods differ only in image and offset.
    ''' </summary>
    Private Sub SegmentA1_On()
        For x As Integer = 0 To bmpSegmentA1_ON.Width - 1
            For y As Integer = 0 To bmpSegmentA1_ON.Height - 1
                Dim c As Color = bmpSegmentA1_ON.GetPixel(x, y)
                If ((c.R = 227) And (c.G = 30) And (c.B = 36)) Then
                    bmpSegment.SetPixel(A1_X + x, A1_Y + y, c)
                End If
            Next
        Next
        ' SetPixel changes only the bitmap in memory; Refresh forces the repaint that makes the
        ' change visible.
        pic7Segment.Refresh()
    End Sub
    ''' <summary>
    ''' Overwrites only the pixels that are gray in the off image, so a segment fully disappears
    ''' only if those gray pixels cover every pixel the on image wrote; any lit pixel left outside
    ''' them stays on screen.
    ''' </summary>
    Private Sub SegmentA1_Off()
        For x As Integer = 0 To bmpSegmentA1_OFF.Width - 1
            For y As Integer = 0 To bmpSegmentA1_OFF.Height - 1
                Dim c As Color = bmpSegmentA1_OFF.GetPixel(x, y)
                If ((c.R = 137) And (c.G = 137) And (c.B = 137)) Then
                    bmpSegment.SetPixel(A1_X + x, A1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentB1_On()
        For x As Integer = 0 To bmpSegmentB1_ON.Width - 1
            For y As Integer = 0 To bmpSegmentB1_ON.Height - 1
                Dim c As Color = bmpSegmentB1_ON.GetPixel(x, y)
                If ((c.R = 227) And (c.G = 30) And (c.B = 36)) Then
                    bmpSegment.SetPixel(B1_X + x, B1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentB1_Off()
        For x As Integer = 0 To bmpSegmentB1_OFF.Width - 1
            For y As Integer = 0 To bmpSegmentB1_OFF.Height - 1
                Dim c As Color = bmpSegmentB1_OFF.GetPixel(x, y)
                If ((c.R = 137) And (c.G = 137) And (c.B = 137)) Then
                    bmpSegment.SetPixel(B1_X + x, B1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentC1_On()
        For x As Integer = 0 To bmpSegmentC1_ON.Width - 1
            For y As Integer = 0 To bmpSegmentC1_ON.Height - 1
                Dim c As Color = bmpSegmentC1_ON.GetPixel(x, y)
                If ((c.R = 227) And (c.G = 30) And (c.B = 36)) Then
                    bmpSegment.SetPixel(C1_X + x, C1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentC1_Off()
        For x As Integer = 0 To bmpSegmentC1_OFF.Width - 1
            For y As Integer = 0 To bmpSegmentC1_ON.Height - 1
                Dim c As Color = bmpSegmentC1_OFF.GetPixel(x, y)
                If ((c.R = 137) And (c.G = 137) And (c.B = 137)) Then
                    bmpSegment.SetPixel(C1_X + x, C1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentD1_On()
        For x As Integer = 0 To bmpSegmentD1_ON.Width - 1
            For y As Integer = 0 To bmpSegmentD1_ON.Height - 1
                Dim c As Color = bmpSegmentD1_ON.GetPixel(x, y)
                If ((c.R = 227) And (c.G = 30) And (c.B = 36)) Then
                    bmpSegment.SetPixel(D1_X + x, D1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentD1_Off()
        For x As Integer = 0 To bmpSegmentD1_OFF.Width - 1
            For y As Integer = 0 To bmpSegmentD1_ON.Height - 1
                Dim c As Color = bmpSegmentD1_OFF.GetPixel(x, y)
                If ((c.R = 137) And (c.G = 137) And (c.B = 137)) Then
                    bmpSegment.SetPixel(D1_X + x, D1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentE1_On()
        For x As Integer = 0 To bmpSegmentE1_ON.Width - 1
            For y As Integer = 0 To bmpSegmentE1_ON.Height - 1
                Dim c As Color = bmpSegmentE1_ON.GetPixel(x, y)
                If ((c.R = 227) And (c.G = 30) And (c.B = 36)) Then
                    bmpSegment.SetPixel(E1_X + x, E1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentE1_Off()
        For x As Integer = 0 To bmpSegmentE1_OFF.Width - 1
            For y As Integer = 0 To bmpSegmentE1_ON.Height - 1
                Dim c As Color = bmpSegmentE1_OFF.GetPixel(x, y)
                If ((c.R = 137) And (c.G = 137) And (c.B = 137)) Then
                    bmpSegment.SetPixel(E1_X + x, E1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentF1_On()
        For x As Integer = 0 To bmpSegmentF1_ON.Width - 1
            For y As Integer = 0 To bmpSegmentF1_ON.Height - 1
                Dim c As Color = bmpSegmentF1_ON.GetPixel(x, y)
                If ((c.R = 227) And (c.G = 30) And (c.B = 36)) Then
                    bmpSegment.SetPixel(F1_X + x, F1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentF1_Off()
        For x As Integer = 0 To bmpSegmentF1_OFF.Width - 1
            For y As Integer = 0 To bmpSegmentF1_OFF.Height - 1
                Dim c As Color = bmpSegmentF1_OFF.GetPixel(x, y)
                If ((c.R = 137) And (c.G = 137) And (c.B = 137)) Then
                    bmpSegment.SetPixel(F1_X + x, F1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentG1_On()
        For x As Integer = 0 To bmpSegmentG1_ON.Width - 1
            For y As Integer = 0 To bmpSegmentG1_ON.Height - 1
                Dim c As Color = bmpSegmentG1_ON.GetPixel(x, y)
                If ((c.R = 227) And (c.G = 30) And (c.B = 36)) Then
                    bmpSegment.SetPixel(G1_X + x, G1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
    Private Sub SegmentG1_Off()
        For x As Integer = 0 To bmpSegmentG1_OFF.Width - 1
            For y As Integer = 0 To bmpSegmentG1_ON.Height - 1
                Dim c As Color = bmpSegmentG1_OFF.GetPixel(x, y)
                If ((c.R = 137) And (c.G = 137) And (c.B = 137)) Then
                    bmpSegment.SetPixel(G1_X + x, G1_Y + y, c)
                End If
            Next
        Next
        pic7Segment.Refresh()
    End Sub
#End Region

    ''' <summary>
    ''' Each segment has its own hit box and the tests are separate Ifs, not ElseIf, so a click
    ''' inside overlapping boxes toggles every segment it hits.
    ''' </summary>
    Private Sub pic7Segment_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic7Segment.MouseDown
        If (b7SegmentMode) Then

            ' Horizontal segments A, G and D span from their own X to B1_X (89) and 16 pixels
            ' down; for A that is x 31 to 88 and y 2 to 16, with both bounds exclusive.
            If (((e.X > A1_X) And (e.X < B1_X)) And ((e.Y > A1_Y) And (e.Y < (A1_Y + 16)))) Then
                If (bSegment_A1 = True) Then
                    bSegment_A1 = False
                    SegmentA1_Off()
                Else
                    bSegment_A1 = True
                    SegmentA1_On()
                End If
            End If

            If (((e.X > G1_X) And (e.X < B1_X)) And ((e.Y > G1_Y) And (e.Y < (G1_Y + 16)))) Then
                If (bSegment_G1 = True) Then
                    bSegment_G1 = False
                    SegmentG1_Off()
                Else
                    bSegment_G1 = True
                    SegmentG1_On()
                End If
            End If

            ' Clicking D while its flag is set clears the flag, but in LFT mode it redraws the lit
            ' image, so D stays visible while GetSegmentsByte omits its bit 8.
            If (((e.X > D1_X) And (e.X < B1_X)) And ((e.Y > D1_Y) And (e.Y < (D1_Y + 16)))) Then
                If (bSegment_D1 = True) Then
                    bSegment_D1 = False
                    If Not bLFTMode Then SegmentD1_Off() Else SegmentD1_On()
                Else
                    bSegment_D1 = True
                    SegmentD1_On()
                End If
            End If


            ' Vertical segments B, C, E and F use a 25 by 68 box from their offset; F covers x 15
            ' to 38 and y 6 to 72, so a click at (35,10) lies in both A and F and toggles both.
            If (((e.X > B1_X) And (e.X < (B1_X + 25))) And ((e.Y > B1_Y) And (e.Y < (B1_Y + 68)))) Then
                If (bSegment_B1 = True) Then
                    bSegment_B1 = False
                    SegmentB1_Off()
                Else
                    bSegment_B1 = True
                    SegmentB1_On()
                End If
            End If

            If (((e.X > C1_X) And (e.X < (C1_X + 25))) And ((e.Y > C1_Y) And (e.Y < (C1_Y + 68)))) Then
                If (bSegment_C1 = True) Then
                    bSegment_C1 = False
                    SegmentC1_Off()
                Else
                    bSegment_C1 = True
                    SegmentC1_On()
                End If
            End If

            If (((e.X > E1_X) And (e.X < (E1_X + 25))) And ((e.Y > E1_Y) And (e.Y < (E1_Y + 68)))) Then
                If (bSegment_E1 = True) Then
                    bSegment_E1 = False
                    SegmentE1_Off()
                Else
                    bSegment_E1 = True
                    SegmentE1_On()
                End If
            End If

            If (((e.X > F1_X) And (e.X < (F1_X + 25))) And ((e.Y > F1_Y) And (e.Y < (F1_Y + 68)))) Then
                If (bSegment_F1 = True) Then
                    bSegment_F1 = False
                    SegmentF1_Off()
                Else
                    bSegment_F1 = True
                    SegmentF1_On()
                End If
            End If
        Else
            ' iMode wraps 3 to 0 and is incremented before the Select, so the first click from 0
            ' shows 64 (G only), then 6 (B and C), then 91, then 0 (all off).
            iMode = iMode + 1
            If iMode = 4 Then iMode = 0
            Select Case iMode
                Case 0
                    ShowSegment("0")
                Case 1
                    ShowSegment("64")
                Case 2
                    ShowSegment("6")
                Case 3
                    ShowSegment("91")
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Adds each set flag's weight, A=1 up to G=64, the same bit layout ShowSegment reads, so the
    ''' result is 0 to 127; A and G set gives 65.
    ''' </summary>
    Public Function GetSegmentsByte() As Integer
        Dim b As Byte = &H0
        If bSegment_A1 Then b += 1
        If bSegment_B1 Then b += 2
        If bSegment_C1 Then b += 4
        If bSegment_D1 Then b += 8
        If bSegment_E1 Then b += 16
        If bSegment_F1 Then b += 32
        If bSegment_G1 Then b += 64

        Return b
    End Function


    ''' <summary>
    ''' Reassigns the composite on every paint so the picture box always shows the bitmap the On/Off
    ''' methods last changed.
    ''' </summary>
    Private Sub pic7Segment_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic7Segment.Paint
        pic7Segment.BackgroundImage = bmpSegment
    End Sub

    ''' <summary>
    ''' Treats the number as a bit mask over segments A (bit 0) to G (bit 6) and sets the flag and
    ''' drawing of all seven, so segments not in the mask are turned off. D is drawn off whenever
    ''' bit 3 is clear, even in LFT mode.
    ''' </summary>
    Public Sub ShowSegment(ByVal strCode As String)
        ' Val parses the leading numeric text and gives 0 for text that does not start with a
        ' number, which turns every segment off.
        Dim iSegments As Byte = Val(strCode)
        ' Walks from the highest bit down, subtracting each power of two that fits; for 91: 64
        ' fits (G on, 27 left), 32 does not (F off), 16 fits (E on, 11), 8 fits (D on, 3), 4 does
        ' not (C off), 2 fits (B on, 1), 1 fits (A on).
        For X1 As Integer = 6 To 0 Step -1
            If iSegments >= 2 ^ X1 Then
                ' Bit 7 is never subtracted, so a value of 128 or more stays at least as large as
                ' every remaining power and lights all seven segments.
                If Not iSegments = 0 Then iSegments = iSegments - 2 ^ X1
                Select Case X1
                    Case 6
                        bSegment_G1 = True
                        SegmentG1_On()
                    Case 5
                        bSegment_F1 = True
                        SegmentF1_On()
                    Case 4
                        bSegment_E1 = True
                        SegmentE1_On()
                    Case 3
                        bSegment_D1 = True
                        SegmentD1_On()
                    Case 2
                        bSegment_C1 = True
                        SegmentC1_On()
                    Case 1
                        bSegment_B1 = True
                        SegmentB1_On()
                    Case 0
                        bSegment_A1 = True
                        SegmentA1_On()
                End Select
            Else
                ' The bit is clear, so the matching segment's flag is cleared and its off image
                ' drawn.
                Select Case X1
                    Case 6
                        bSegment_G1 = False
                        SegmentG1_Off()
                    Case 5
                        bSegment_F1 = False
                        SegmentF1_Off()
                    Case 4
                        bSegment_E1 = False
                        SegmentE1_Off()
                    Case 3
                        bSegment_D1 = False
                        SegmentD1_Off()
                    Case 2
                        bSegment_C1 = False
                        SegmentC1_Off()
                    Case 1
                        bSegment_B1 = False
                        SegmentB1_Off()
                    Case 0
                        bSegment_A1 = False
                        SegmentA1_Off()
                End Select
            End If
        Next X1
        ' Each On/Off call already refreshed; this last Refresh repaints once more after all seven
        ' segments are set.
        pic7Segment.Refresh()
    End Sub

    ''' <summary>
    ''' Starts with LFT mode off, which also draws D unlit over whatever the base image holds there.
    ''' </summary>
    Private Sub SevenSegment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ExitLFTMode()
    End Sub

    Private Sub pic7Segment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic7Segment.Click

    End Sub
End Class
