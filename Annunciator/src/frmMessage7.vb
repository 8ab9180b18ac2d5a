''' <summary>
''' Disables frmMain on load and enables it again in FormClosing. Because btnClose only calls Close,
''' closing from the button or the title bar restores frmMain the same way.
''' </summary>
Public Class frmMessage7

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmMessage7_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Annunciator.frmMain.Enabled = True
    End Sub

    Private Sub frmMessage7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.Enabled = False
    End Sub
End Class
