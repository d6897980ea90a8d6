Partial Public Class MainForm

    'スタッフロールタブ

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetStaffrollCtrl()
        ' A mode other than 0 or 1 leaves both buttons unchecked.
        StaffrollMode1.Checked = (ps.StaffrollMode = 0)
        StaffrollMode2.Checked = (ps.StaffrollMode = 1)
        ' The stored message keeps line breaks as "<br>" and is turned back into CrLf lines for
        ' editing.
        StaffrollEditTxt.Text = Replace(ps.StaffrollMsg, "<br>", ControlChars.CrLf)
        StaffrollBGMTxt.Text = ThumbnailSetForm.GetFileName(ps.StaffrollBGM, True)
        StaffrollPrevImgTxt.Text = ThumbnailSetForm.GetFileName(ps.StaffrollPrevImg, True)
    End Sub

    '0:セピア色にフェードアウト 1:ブラックアウト
    Private Sub StaffrollMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffrollMode1.CheckedChanged, StaffrollMode2.CheckedChanged
        If MeStartingFlag Then Exit Sub
        ' One switch fires CheckedChanged on both buttons, and each writes the same value.
        ps.StaffrollMode = If(StaffrollMode1.Checked, 0, 1)
    End Sub

    '改行はテキストエディタと同じく<br>にして1行で保持する（プレイヤーのstaffroll_msg行）
    Private Sub StaffrollEditTxt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffrollEditTxt.TextChanged
        If MeStartingFlag Then Exit Sub
        ps.StaffrollMsg = TextEditForm.ReplaceCrLf(StaffrollEditTxt.Text)
    End Sub

    '改ページ<p>をキャレット位置に挿入する
    Private Sub SR_FormFeedInsBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR_FormFeedInsBtn.Click
        ' Replaces any selected text. The resulting TextChanged stores the message.
        StaffrollEditTxt.SelectedText = "<p>"
    End Sub

    Private Sub StaffrollBGMSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffrollBGMSetBtn.Click
        ' Cancel keeps the old path and clearing gives "Nothing", so the field can be assigned
        ' directly.
        ps.StaffrollBGM = SoundSetDialog(ps.StaffrollBGM)
        StaffrollBGMTxt.Text = ThumbnailSetForm.GetFileName(ps.StaffrollBGM, True)
    End Sub

    Private Sub StaffrollPrevImgSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffrollPrevImgSetBtn.Click
        ps.StaffrollPrevImg = ImgSetDialog(0, ps.StaffrollPrevImg)
        StaffrollPrevImgTxt.Text = ThumbnailSetForm.GetFileName(ps.StaffrollPrevImg, True)
    End Sub

    Private Sub StaffrollPrevBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffrollPrevBtn.Click
        ' The preview form receives the current ps object itself.
        Dim spf As New StaffrollPrevForm(ps)
        spf.ShowDialog()
    End Sub

End Class
