''' <summary>
''' Shows an about dialog that disables the main form while it is open and enables it again on
''' closing, filling its two text boxes with a Persian feature list and rights notice when loaded.
''' </summary>
Public Class frmAboutSoftware

    Private Sub frmAboutSoftware_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs whether the dialog is closed by the button or by the window's own close box, so
        ' either way the main form becomes usable again.
        frmMain.Enabled = True
    End Sub

    Private Sub frmAboutSoftware_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.Enabled = False

        ' The first assignment replaces any existing text, and each later line appends a line
        ' break and an indent before one feature item.
        txtAboutSoftware.Text = "نرم افزار پروگرمر دستگاه گویای آسانسور :"
        txtAboutSoftware.Text = txtAboutSoftware.Text & vbCrLf & "       " & "-دارای قابلیت تغییر صدای طبقات"
        txtAboutSoftware.Text = txtAboutSoftware.Text & vbCrLf & "       " & "-دارای قابلیت تغییر شاخص طبقات"
        txtAboutSoftware.Text = txtAboutSoftware.Text & vbCrLf & "       " & "-دارای قابلیت تغییر موزیک ها"
        txtAboutSoftware.Text = txtAboutSoftware.Text & vbCrLf & "       " & "-و بسیاری قابلیت های دیگر."
        txtCopyRight.Text = "تمامی حقوق نرم افزار متعلق به شرکت نمونه پرداز می باشد." & vbCrLf & "نسخه 2.0.2"
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
