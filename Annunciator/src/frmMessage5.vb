''' <summary>
''' On load, closes frmMain.Serial if it is open, then disables and hides frmMain. The button only
''' calls Close, so FormClosing runs on every close path and re-enables and shows frmMain, but the
''' port stays closed.
''' </summary>
Public Class frmMessage5

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmMessage5_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Annunciator.frmMain.Enabled = True
        Annunciator.frmMain.Visible = True
    End Sub

    Private Sub frmMessage5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If frmMain.Serial.IsOpen = True Then
            frmMain.Serial.Close()
        End If
        frmMain.Enabled = False
        frmMain.Visible = False
    End Sub
End Class
