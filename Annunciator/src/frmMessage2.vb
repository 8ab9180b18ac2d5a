''' <summary>
''' Confirmation dialog that deletes the selected voice or music entry from the main form's binary
''' image. The main form is locked while it is open. Yes stops playback and reads the last table
''' index from byte 500. It then branches on the active tab. For voices, it cuts the bytes first,
''' then pulls later table addresses back and refreshes their list columns. For music, it lowers the
''' stored count and slides later table entries down one slot before cutting the bytes. Both paths
''' end by refreshing the settings and length displays.
''' </summary>
Public Class frmMessage2
    Private Sub frmMessage2_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMain.Enabled = True
    End Sub

    Private Sub frmMessage2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.Enabled = False
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.Close()
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        With frmMain
            Dim i As Integer
            Dim LeftAddress As Long
            Dim RightAddress As Long

            ' Playback is stopped before the buffer it may be reading from is replaced.
            WavePlayer.Stop()

            'آخرین ایندکس را بدست می آوریم
            iLastIndex = .bytCurrentBinData(500)
            Dim endaddress As Long
            Dim startaddress As Long
            Dim siphonlength As Integer
            ' The branch is picked by tab page name. If neither tab matches, nothing is deleted,
            ' but the refreshes below still run and the dialog closes.
            If .tabMain.TabPages(.tabMain.SelectedIndex).Name = "tabVoice" Then
                'ایندکس شروع صدای مورد نظر را پیدا میکنیم
                startaddress = GetVoiceAddress(.bytCurrentBinData, .lstSounds.SelectedItems(0).Index)
                'ایندکس پایان صدای مورد نظر را پیدا میکنیم
                endaddress = GetVoiceAddress(.bytCurrentBinData, .lstSounds.SelectedItems(0).Index + 1)
                'فایل مورد نظر را از بای داده سیف حذف میکنیم
                .bytCurrentBinData = DeleteVoiceFromBin(.bytCurrentBinData, startaddress, endaddress)
                ' Later addresses shift back by the cut span less 550. For example, start 1000 and
                ' end 5000 give 3450.
                siphonlength = endaddress - startaddress - 550
                'ادرسهای شروع تمام فایلهای بعدی را بروزرسانی میکنیم
                For i = .lstSounds.SelectedItems(0).Index + 1 To iLastIndex
                    ' Each slot after the deleted one keeps its index and is rewritten as its
                    ' current address minus the shift, split into page and byte parts.
                    WriteAddressToBinData(.bytCurrentBinData, i, GetPageFromAddress(GetVoiceAddress(.bytCurrentBinData, i) - siphonlength), GetByteFromAddress(GetVoiceAddress(.bytCurrentBinData, i) - siphonlength))
                Next i
                For i = .lstSounds.SelectedItems(0).Index + 1 To .lstSounds.Items.Count - 1
                    ' Columns 3 to 5 show page (four digits), byte (three digits) and full address
                    ' (eight digits), all read back from the updated table.
                    .lstSounds.Items(i).SubItems(3).Text = Format(mdlWaveFunction.GetPageFromAddress(GetVoiceAddress(.bytCurrentBinData, i)), "0000")
                    .lstSounds.Items(i).SubItems(4).Text = Format(mdlWaveFunction.GetByteFromAddress(GetVoiceAddress(.bytCurrentBinData, i)), "000")
                    .lstSounds.Items(i).SubItems(5).Text = Format(mdlWaveFunction.GetVoiceAddress(.bytCurrentBinData, i), "00000000")
                Next i
                FillMusicList()
            ElseIf .tabMain.TabPages(.tabMain.SelectedIndex).Name = "tabMusic" Then
                ' The decremented count is stored in four header bytes: 10, 11, 499 and 500.
                iLastIndex = iLastIndex - 1
                .bytCurrentBinData(10) = iLastIndex
                .bytCurrentBinData(11) = iLastIndex
                .bytCurrentBinData(499) = iLastIndex
                .bytCurrentBinData(500) = iLastIndex

                Dim selectindex As Integer = .lstMusics.SelectedItems(0).Index
                ' Music entry n lies between table slots iMusicIndexOffset+n and the next slot.
                ' For example, Right 2000 and Left 2600 give a shift of 600.
                RightAddress = GetVoiceAddress(.bytCurrentBinData, iMusicIndexOffset + selectindex)
                LeftAddress = GetVoiceAddress(.bytCurrentBinData, iMusicIndexOffset + selectindex + 1)
                siphonlength = LeftAddress - RightAddress
                'سایفون لنگروها را نسبت به فایل انتخاب شده حساب کنیم
                For i = iMusicIndexOffset + selectindex + 1 To iMusicIndexOffset + .lstMusics.Items.Count
                    ' Each later address, minus the shift, moves into the previous slot, closing
                    ' the gap. The loop reaches the slot just past the last listed music.
                    WriteAddressToBinData(.bytCurrentBinData, i - 1, GetPageFromAddress(GetVoiceAddress(.bytCurrentBinData, i) - siphonlength), GetByteFromAddress(GetVoiceAddress(.bytCurrentBinData, i) - siphonlength))
                Next

                ' The table is rewritten before the bytes are removed. RightAddress and
                ' LeftAddress were captured earlier, so the rewrite does not change the range that
                ' is cut.
                .bytCurrentBinData = DeleteMusicDataFromBin(.bytCurrentBinData, RightAddress, LeftAddress)

                FillMusicList()
            End If
            'لیست ورودیها را پر کن
            .FillSetting()
            'طول فضای اشغالی متجر را نشان بده
            FillSoundsLength()
            FillMusicsLength()
            Me.Close()
        End With
        Me.Close()
    End Sub
End Class
