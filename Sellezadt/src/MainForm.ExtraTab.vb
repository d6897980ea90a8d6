Partial Public Class MainForm

    'おまけ（アルバム）画面タブ

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetExtraCtrl()
        ' ThumbnailPic is the nine-frame page that DrawExtraPrev fills, so it must be assigned
        ' before the first draw.
        ThumbnailPic = New PictureBox() {ThumbnailPic1, ThumbnailPic2, ThumbnailPic3, ThumbnailPic4, ThumbnailPic5, ThumbnailPic6, ThumbnailPic7, ThumbnailPic8, ThumbnailPic9}
        'サムネイルとラベルを背景の上に置く
        ExtraBgPic.Controls.AddRange(ThumbnailPic)
        ' The page labels also become children of the background picture, so they appear on top of
        ' it.
        ExtraBgPic.Controls.AddRange(New Control() {SelectPageLabel, PrevPageLinkLabel, NextPageLinkLabel})

        ' These assignments run while MeStartingFlag is set, so the CheckedChanged handler does
        ' not store or redraw.
        Thumbnail_MonoEffectCheck.Checked = ps.Thumbnail_MonoEffect
        ExtraBGMTxt.Text = ThumbnailSetForm.GetFileName(ps.ExtraBGM, True)
        ExtraSETxt.Text = ThumbnailSetForm.GetFileName(ps.ExtraSE, True)

        'サムネイル設定（<イメージ :ラベル名,行番号>,<…>）を一覧に戻す
        ThumbnailList.Rows.Clear()
        For Each Item As String In GetThumbnailItems(ps.ThumbnailSetting)
            ' si finds the last " :" and li the last comma. For "bg\a.png :main,3", si = 8 and li
            ' = 14, which gives the path "bg\a.png", the label "main" and the line number 3.
            Dim si As Integer = Item.LastIndexOf(" :"), li As Integer = Item.LastIndexOf(",")
            ' Columns: 0 is the stored path, 1 the displayed name, 2 the label and 3 the line
            ' number.
            ThumbnailList.Rows.Add(Item.Remove(si), ThumbnailSetForm.GetFileName(Item.Remove(si), True), Item.Substring(si + 2, li - si - 2), CInt(Item.Substring(li + 1)))
        Next

        DrawExtraPrev()
    End Sub

    ''' <summary>
    ''' サムネイル設定（ps.ThumbnailSetting）の各項目（"イメージ :ラベル名,行番号"）を返す
    ''' </summary>
    Friend Shared Function GetThumbnailItems(ByVal ThumbnailSetting As String) As String()
        ' An empty setting yields no items, so Substring is not called on "".
        If ThumbnailSetting = "" Then Return New String() {}
        ' The outer "<" and ">" are removed, then the rest is split on ">,<". So "<a :x,1>,<b
        ' :y,2>" yields "a :x,1" and "b :y,2".
        Return ThumbnailSetting.Substring(1, ThumbnailSetting.Length - 2).Split(New String() {">,<"}, StringSplitOptions.None)
    End Function

    ''' <summary>
    ''' ThumbnailListの行をps.ThumbnailSettingに書き込み、プレビューを描き直す
    ''' </summary>
    Private Sub StoreThumbnailSetting()
        Dim Items As New List(Of String)
        For Each r As DataGridViewRow In ThumbnailList.Rows
            ' Column 1 is only for display and is not stored. Row order becomes item order.
            Items.Add(r.Cells(0).Value & " :" & r.Cells(2).Value & "," & r.Cells(3).Value)
        Next
        ' With no rows the setting becomes "", which GetThumbnailItems reads back as no items.
        If Items.Count = 0 Then
            ps.ThumbnailSetting = ""
        Else
            ps.ThumbnailSetting = "<" & String.Join(">,<", Items) & ">"
        End If
        DrawExtraPrev()
    End Sub

    ''' <summary>
    ''' おまけ画面の1ページ目を描く（最初のサムネイルが選択状態、サムネイルの無い枠は目隠しイメージ）
    ''' </summary>
    Private Sub DrawExtraPrev()
        ExtraBgImgTxt.Text = ThumbnailSetForm.GetFileName(ps.ExtraBgImg, True)
        BlindImgTxt.Text = ThumbnailSetForm.GetFileName(ps.BlindImg, True)
        ExtraBgColorLabel.BackColor = Color.FromArgb(ps.ExtraBgColor_A, ps.ExtraBgColor_R, ps.ExtraBgColor_G, ps.ExtraBgColor_B)
        LinkColorLabel.BackColor = Color.FromArgb(ps.LinkColor_A, ps.LinkColor_R, ps.LinkColor_G, ps.LinkColor_B)
        SelectPageColorLabel.BackColor = Color.FromArgb(ps.SelectPageColor_A, ps.SelectPageColor_R, ps.SelectPageColor_G, ps.SelectPageColor_B)
        ' The swatch colours are copied onto the preview controls, so both always show the same ps
        ' values.
        ExtraBgPic.BackColor = ExtraBgColorLabel.BackColor
        PrevPageLinkLabel.ForeColor = LinkColorLabel.BackColor
        NextPageLinkLabel.ForeColor = LinkColorLabel.BackColor
        SelectPageLabel.ForeColor = SelectPageColorLabel.BackColor
        '1ページ9枚
        SelectPageLabel.Text = "1 / " & CStr(Math.Max(1, (ThumbnailList.Rows.Count + 8) \ 9))

        PictureDraw.PrevLoadPicture(ExtraBgPic, ps.ExtraBgImg)
        ' BlindPic is given the thumbnail size before its image is loaded.
        BlindPic.Size = ThumbnailPic1.Size
        PictureDraw.PrevLoadPicture(BlindPic, ps.BlindImg)
        ' One monotone blind image is made per redraw and shared by all empty frames.
        MonoBlindPic.Image = PictureDraw.MonotoneEffect(BlindPic.Image, 0)
        ' Only the first page is drawn. Frames past the last row get the blind image.
        For i As Integer = 0 To ThumbnailPic.Length - 1
            If i < ThumbnailList.Rows.Count Then
                PictureDraw.PrevLoadPicture(ThumbnailPic(i), ThumbnailList.Rows(i).Cells(0).Value)
                ' Frame 0 stays in colour as the selected one. The other frames become monotone
                ' only when the option is on.
                If ps.Thumbnail_MonoEffect And i > 0 Then
                    ThumbnailPic(i).Image = PictureDraw.MonotoneEffect(ThumbnailPic(i).Image, 0)
                End If
            ElseIf ps.Thumbnail_MonoEffect And i > 0 Then
                ThumbnailPic(i).Image = MonoBlindPic.Image
            Else
                ThumbnailPic(i).Image = BlindPic.Image
            End If
        Next
    End Sub

    Private Sub Thumbnail_MonoEffectCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Thumbnail_MonoEffectCheck.CheckedChanged
        ' This skips the change SetExtraCtrl makes while loading.
        If MeStartingFlag Then Exit Sub
        ps.Thumbnail_MonoEffect = Thumbnail_MonoEffectCheck.Checked
        DrawExtraPrev()
    End Sub

    Private Sub ExtraBgImgSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraBgImgSetBtn.Click
        ps.ExtraBgImg = ImgSetDialog(0, ps.ExtraBgImg)
        DrawExtraPrev()
    End Sub

    Private Sub ExtraBgColorSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraBgColorSetBtn.Click
        ' The colour dialog opens on the current swatch colour. StoreColor receives the four ps
        ' channel fields to update.
        StoreColor(ColorSetDialog(ExtraBgColorLabel.BackColor), ps.ExtraBgColor_A, ps.ExtraBgColor_R, ps.ExtraBgColor_G, ps.ExtraBgColor_B)
        DrawExtraPrev()
    End Sub

    Private Sub ExtraBgColorTransparentSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraBgColorTransparentSetBtn.Click
        ' Only alpha is set to 0, so R, G and B keep their earlier values.
        ps.ExtraBgColor_A = 0
        DrawExtraPrev()
    End Sub

    Private Sub BlindImgSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlindImgSetBtn.Click
        ps.BlindImg = ImgSetDialog(0, ps.BlindImg)
        DrawExtraPrev()
    End Sub

    Private Sub LinkColorSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkColorSetBtn.Click
        StoreColor(ColorSetDialog(LinkColorLabel.BackColor), ps.LinkColor_A, ps.LinkColor_R, ps.LinkColor_G, ps.LinkColor_B)
        DrawExtraPrev()
    End Sub

    Private Sub SelectPageColorSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectPageColorSetBtn.Click
        StoreColor(ColorSetDialog(SelectPageColorLabel.BackColor), ps.SelectPageColor_A, ps.SelectPageColor_R, ps.SelectPageColor_G, ps.SelectPageColor_B)
        DrawExtraPrev()
    End Sub

    Private Sub ExtraBGMSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraBGMSetBtn.Click
        ps.ExtraBGM = SoundSetDialog(ps.ExtraBGM)
        ExtraBGMTxt.Text = ThumbnailSetForm.GetFileName(ps.ExtraBGM, True)
    End Sub

    Private Sub ExtraSESetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraSESetBtn.Click
        ps.ExtraSE = SoundSetDialog(ps.ExtraSE)
        ExtraSETxt.Text = ThumbnailSetForm.GetFileName(ps.ExtraSE, True)
    End Sub

    ''' <summary>
    ''' ThumbnailSetFormでサムネイルを設定し、OKならRowIndexの行（-1なら末尾に追加した行）に書き込む
    ''' </summary>
    Private Sub ThumbnailSet(ByVal RowIndex As Integer, ByVal Img As String, ByVal LabelName As String, ByVal LineNo As Integer)
        Dim tsf As New ThumbnailSetForm(ps)
        tsf.Thumbnail_Img = Img
        tsf.Thumbnail_LabelName = LabelName
        tsf.Thumbnail_LineNo = LineNo
        tsf.ShowDialog()
        If tsf.OkBtnClickFlag Then
            ' -1 means add. Rows.Add() returns the index of the new empty row, which is then
            ' filled.
            If RowIndex < 0 Then RowIndex = ThumbnailList.Rows.Add()
            ThumbnailList.Rows(RowIndex).SetValues(tsf.Thumbnail_Img, ThumbnailSetForm.GetFileName(tsf.Thumbnail_Img, True), tsf.Thumbnail_LabelName, tsf.Thumbnail_LineNo)
            ' The written row becomes current, so the edit, delete and move buttons act on it.
            ThumbnailList.CurrentCell = ThumbnailList.Rows(RowIndex).Cells(1)
            StoreThumbnailSetting()
        End If
        ' The form is disposed only after its values have been read.
        tsf.Dispose()
    End Sub

    Private Sub ThumbnailAddBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThumbnailAddBtn.Click
        ThumbnailSet(-1, "Nothing", "", 1)
    End Sub

    Private Sub ThumbnailEditBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThumbnailEditBtn.Click, ThumbnailList.CellDoubleClick
        ' CurrentRow is Nothing when the grid is empty.
        If ThumbnailList.CurrentRow Is Nothing Then Exit Sub
        With ThumbnailList.CurrentRow
            ThumbnailSet(.Index, .Cells(0).Value, .Cells(2).Value, .Cells(3).Value)
        End With
    End Sub

    Private Sub ThumbnailDelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThumbnailDelBtn.Click
        If ThumbnailList.CurrentRow Is Nothing Then Exit Sub
        ThumbnailList.Rows.Remove(ThumbnailList.CurrentRow)
        StoreThumbnailSetting()
    End Sub

    Private Sub ThumbnailUpDownBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThumbnailUpBtn.Click, ThumbnailDownBtn.Click
        If ThumbnailList.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataGridViewRow = ThumbnailList.CurrentRow
        ' i is the target index, one above or one below the current row.
        Dim i As Integer = r.Index + If(sender Is ThumbnailUpBtn, -1, 1)
        If i < 0 Or i >= ThumbnailList.Rows.Count Then Exit Sub
        ThumbnailList.Rows.Remove(r)
        ' The same row object is removed and inserted at i, which moves it. Making it current
        ' again lets repeated clicks keep moving it.
        ThumbnailList.Rows.Insert(i, r)
        ThumbnailList.CurrentCell = r.Cells(1)
        StoreThumbnailSetting()
    End Sub

    Private Sub ExtraPrevBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraPrevBtn.Click
        ' ScreenScale and ps are handed to the preview form.
        Dim epf As New ExtraPrevForm(ScreenScale, ps)
        epf.ShowDialog()
        epf.Dispose()
    End Sub

End Class
