''' <summary>
''' Informational dialog with one Close button. The main form stays disabled while it is open and is
''' re-enabled on disposal, however it closes.
''' </summary>
Public Class frmMessage3

    Private Sub frmMessage3_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMain.Enabled = True
    End Sub

    Private Sub frmMessage3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.Enabled = False
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
