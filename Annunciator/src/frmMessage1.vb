''' <summary>
''' Confirmation dialog for writing the selected floor's two-digit display into the main form's data
''' buffer. Loading it disables the main form, and disposal re-enables it. Yes writes the two bytes
''' and closes; No only closes.
''' </summary>
Public Class frmMessage1
    Private Sub frmMessage1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' This runs on disposal, so the main form is re-enabled whether the dialog closes by Yes,
        ' by No or by the window frame.
        frmMain.Enabled = True
    End Sub

    Private Sub frmMessage1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.Enabled = False
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each floor has two bytes at 12 + GetFloorInput(index) * 2. For example, floor input 3 gives
    ''' bytes 18 and 19.
    ''' </summary>
    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        With frmMain
            ' When the tens value is 64, the odd byte gets the units value plus 128. Otherwise it
            ' gets the units value unchanged. In both cases the even byte starts at 0.
            If .sgmFloor10.GetSegmentsByte = 64 Then
                .bytCurrentBinData(13 + (.GetFloorInput(.lstShakhes.SelectedIndex) * 2)) = .sgmFloor1.GetSegmentsByte + 128
                .bytCurrentBinData(12 + (.GetFloorInput(.lstShakhes.SelectedIndex) * 2)) = 0
            Else
                .bytCurrentBinData(13 + (.GetFloorInput(.lstShakhes.SelectedIndex) * 2)) = .sgmFloor1.GetSegmentsByte
                .bytCurrentBinData(12 + (.GetFloorInput(.lstShakhes.SelectedIndex) * 2)) = 0
            End If
            ' These checks come after the even byte is zeroed, so they override it. A tens value
            ' of 6 gives 1, 91 gives 2, and any other value leaves 0.
            If .sgmFloor10.GetSegmentsByte = 6 Then
                .bytCurrentBinData(12 + (.GetFloorInput(.lstShakhes.SelectedIndex) * 2)) = 1
            End If
            If .sgmFloor10.GetSegmentsByte = 91 Then
                .bytCurrentBinData(12 + (.GetFloorInput(.lstShakhes.SelectedIndex) * 2)) = 2
            End If
        End With
        Me.Close()
    End Sub
End Class
