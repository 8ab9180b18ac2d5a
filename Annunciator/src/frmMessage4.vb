''' <summary>
''' Informational dialog with one Close button. The main form is disabled while it is open and is
''' re-enabled on disposal, however it closes.
''' </summary>
Public Class frmMessage4

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmMessage4_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMain.Enabled = True
    End Sub

    Private Sub frmMessage4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.Enabled = False
    End Sub
End Class
