''' <summary>
''' Holds frmMain disabled from load until FormClosing re-enables it. btnClose merely calls Close,
''' so the re-enable step runs whichever way the user dismisses the form.
''' </summary>
Public Class frmMessage8

    Private Sub frmMessage8_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Annunciator.frmMain.Enabled = True
    End Sub

    Private Sub frmMessage8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.Enabled = False
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
