''' <summary>
''' Blocks frmMain while this message is up. Load disables it, and FormClosing re-enables it. The
''' button just calls Close, so that handler runs whichever way the form closes.
''' </summary>
Public Class frmMessage6

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmMessage6_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Annunciator.frmMain.Enabled = True
    End Sub

    Private Sub frmMessage6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.Enabled = False
    End Sub
End Class
