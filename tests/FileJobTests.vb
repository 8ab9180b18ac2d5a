Public Class FileJobTests
    <Fact>
    Public Sub NewLoadsTheEmptyImage()
        Dim f As frmMain = Global.Annunciator.My.MyProject.Forms.frmMain
        f.Show()
        f.OpenBinFile(strNewBinFile, True)
        Assert.Equal(43, f.lstSounds.Items.Count)
    End Sub
End Class
