''' <summary>
''' Load disables frmMain and FormClosing turns it back on, so frmMain is unusable only while this
''' form exists. btnClose's Close call goes through that same closing handler.
''' </summary>
Public Class frmMessage9

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmMessage9_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Annunciator.frmMain.Enabled = True
    End Sub

    Private Sub frmMessage9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.Enabled = False
    End Sub
End Class
