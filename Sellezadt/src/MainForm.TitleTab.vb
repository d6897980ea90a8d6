Partial Public Class MainForm

    'タイトル画面タブ

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetTittleCtrl()
        GameTittleTxt.Text = ps.GameTittle
        SetTittleFileCtrl()
        ScreenRatio1.Checked = (ps.ScreenRatio = 0)
        ScreenRatio2.Checked = (ps.ScreenRatio = 1)
        ScreenSize1.Checked = (ps.ScreenSize = 0)
        ScreenSize2.Checked = (ps.ScreenSize = 1)
        ScreenSize3.Checked = (ps.ScreenSize = 2)
        SetScreenSize()
        T_BtnWidthTxt.Value = ps.TittleBtn_Size.Width
        T_BtnHeightTxt.Value = ps.TittleBtn_Size.Height
        StartBtnLeftTxt.Value = ps.StartBtn_Point.X
        StartBtnTopTxt.Value = ps.StartBtn_Point.Y
        ExitBtnLeftTxt.Value = ps.ExitBtn_Point.X
        ExitBtnTopTxt.Value = ps.ExitBtn_Point.Y
        ExtraBtnLeftTxt.Value = ps.ExtraBtn_Point.X
        ExtraBtnTopTxt.Value = ps.ExtraBtn_Point.Y
        VoiceOptCheck.Checked = ps.VoiceOpt
        ExtraMode1.Checked = (ps.ExtraMode = 0)
        ExtraMode2.Checked = (ps.ExtraMode = 1)
        ExtraMode3.Checked = (ps.ExtraMode = 2)
        'ボリューム（0～1000）・メッセージ速度（0～100）はプレイヤーのOptionFormと同じ単位
        BGM_VolControl.Value = CInt(ps.BGMVolume / 100)
        SE_VolControl.Value = CInt(ps.SEVolume / 100)
        Voice_VolControl.Value = CInt(ps.VoiceVolume / 100)
        MsgSpeedControl.Value = CInt(ps.MsgSpeed / 10)
        ' Drawn last, after ScreenScale and all values are in place.
        DrawTittlePrev()
    End Sub

    ''' <summary>
    ''' 音量・メッセージ速度のトラックバーの値をpsに格納する（保存・ビルド前に呼ぶ）
    ''' </summary>
    Private Sub StoreTrackBarValue()
        ps.BGMVolume = BGM_VolControl.Value * 100
        ps.SEVolume = SE_VolControl.Value * 100
        ps.VoiceVolume = Voice_VolControl.Value * 100
        ps.MsgSpeed = MsgSpeedControl.Value * 10
    End Sub

    ''' <summary>
    ''' ファイル名のテキストボックスとアイコンをpsから設定する
    ''' </summary>
    Private Sub SetTittleFileCtrl()
        TittleImgTxt.Text = ThumbnailSetForm.GetFileName(ps.TittleImg, True)
        PRImgTxt.Text = ThumbnailSetForm.GetFileName(ps.PRImg, True)
        TittleBGMTxt.Text = ThumbnailSetForm.GetFileName(ps.TittleBGM, True)
        TittleSETxt.Text = ThumbnailSetForm.GetFileName(ps.TittleSE, True)
        StartBtnImgTxt.Text = ThumbnailSetForm.GetFileName(ps.StartBtnImg, True)
        Ro_StartBtnImgTxt.Text = ThumbnailSetForm.GetFileName(ps.Ro_StartBtnImg, True)
        ExitBtnImgTxt.Text = ThumbnailSetForm.GetFileName(ps.ExitBtnImg, True)
        Ro_ExitBtnImgTxt.Text = ThumbnailSetForm.GetFileName(ps.Ro_ExitBtnImg, True)
        ExtraBtnImgTxt.Text = ThumbnailSetForm.GetFileName(ps.ExtraBtnImg, True)
        Ro_ExtraBtnImgTxt.Text = ThumbnailSetForm.GetFileName(ps.Ro_ExtraBtnImg, True)
        ' Cleared first so an unset or missing icon file leaves the picture blank.
        IconPic.Image = Nothing
        If ps.IconImg <> "Nothing" And My.Computer.FileSystem.FileExists(ps.IconImg) Then
            ' The icon is loaded at the picture box size and converted to a bitmap for display.
            IconPic.Image = New Icon(ps.IconImg, IconPic.Width, IconPic.Height).ToBitmap
        End If
    End Sub

    ''' <summary>
    ''' 縦横比・画面サイズから解像度、サイズ選択の表示、プレビューの倍率（高さ480を1とする）、入力欄の上限を設定する
    ''' </summary>
    Private Sub SetScreenSize()
        ' Ratio 1 is used for any ScreenRatio other than 1, which makes the width equal to the
        ' height.
        Dim Ratio As Double = If(ps.ScreenRatio = 1, 4 / 3, 1)
        Dim SizeBtn() As RadioButton = {ScreenSize1, ScreenSize2, ScreenSize3}
        Dim ScrHeight() As Integer = {480, 600, 768}
        For i As Integer = 0 To 2
            ' With 4:3 the labels read 640×480, 800×600 and 1024×768; with ratio 1 they read
            ' 480×480 and so on.
            SizeBtn(i).Text = CInt(ScrHeight(i) * Ratio) & "×" & ScrHeight(i)
        Next
        ' ScreenSize indexes the table directly, so only 0 to 2 are valid.
        ps.Resol_Height = ScrHeight(ps.ScreenSize)
        ps.Resol_Width = CInt(ps.Resol_Height * Ratio)
        ' The preview is always 480 high, so game pixels are divided by this scale. At 768 high
        ' the scale is 1.6 and the panel is 1024 / 1.6 = 640 wide.
        ScreenScale = ps.Resol_Height / 480
        ' Once set, the size and position handlers stop ignoring changes.
        ScrSizeSettingFlag = True
        T_ImagePanel.Size = New Size(CInt(ps.Resol_Width / ScreenScale), 480)
        T_BtnWidthTxt.Maximum = ps.Resol_Width
        T_BtnHeightTxt.Maximum = ps.Resol_Height
        SetBtnPosMaximum()
    End Sub

    ''' <summary>
    ''' ボタン座標の上限（ボタンがタイトル画像の内に収まる位置）を設定する
    ''' </summary>
    Private Sub SetBtnPosMaximum()
        For Each n As NumericUpDown In {StartBtnLeftTxt, ExitBtnLeftTxt, ExtraBtnLeftTxt}
            ' With 640×480 and 160×40 buttons the limits are X 480 and Y 440, which keeps each
            ' button inside the screen.
            n.Maximum = ps.Resol_Width - ps.TittleBtn_Size.Width
        Next
        For Each n As NumericUpDown In {StartBtnTopTxt, ExitBtnTopTxt, ExtraBtnTopTxt}
            n.Maximum = ps.Resol_Height - ps.TittleBtn_Size.Height
        Next
    End Sub

    ''' <summary>
    ''' タイトル画像・ボタン画像を読み込み、プレビューを描画する
    ''' </summary>
    Private Sub DrawTittlePrev()
        ' The title image is loaded at preview size into a separate box. That box stays the
        ' background used when composing buttons.
        TempTittlePic.Size = T_ImagePanel.Size
        PictureDraw.PrevLoadPicture(TempTittlePic, ps.TittleImg)
        TittlePic.Image = TempTittlePic.Image
        ' Bounds are set before the button images load, so each box already has its preview size.
        SetBtnPicBounds()
        PictureDraw.PrevLoadPicture(StartPic, ps.StartBtnImg)
        PictureDraw.PrevLoadPicture(ExitPic, ps.ExitBtnImg)
        PictureDraw.PrevLoadPicture(ExtraPic, ps.ExtraBtnImg)
        DrawTittleBtnPic()
    End Sub

    ''' <summary>
    ''' ボタンの表示位置・サイズをpsからプレビューの倍率で設定する
    ''' </summary>
    Private Sub SetBtnPicBounds()
        ' Game coordinates are divided by the scale. At 1.6 a 160×40 button becomes 100×25, and
        ' point (240, 300) becomes (150, 188) because CInt(187.5) rounds to even.
        Dim BtnSize As New Size(CInt(ps.TittleBtn_Size.Width / ScreenScale), CInt(ps.TittleBtn_Size.Height / ScreenScale))
        StartPic.Bounds = New Rectangle(New Point(CInt(ps.StartBtn_Point.X / ScreenScale), CInt(ps.StartBtn_Point.Y / ScreenScale)), BtnSize)
        ExitPic.Bounds = New Rectangle(New Point(CInt(ps.ExitBtn_Point.X / ScreenScale), CInt(ps.ExitBtn_Point.Y / ScreenScale)), BtnSize)
        ExtraPic.Bounds = New Rectangle(New Point(CInt(ps.ExtraBtn_Point.X / ScreenScale), CInt(ps.ExtraBtn_Point.Y / ScreenScale)), BtnSize)
        ' The boxes the user sees and drags share the bounds of the boxes that hold the raw button
        ' images.
        StartBtnPic.Bounds = StartPic.Bounds
        ExitBtnPic.Bounds = ExitPic.Bounds
        ExtraBtnPic.Bounds = ExtraPic.Bounds
    End Sub

    ''' <summary>
    ''' 各ボタンをタイトル画像と他のボタンの上に合成する（ゲームのタイトル画面と同じ見た目）
    ''' </summary>
    Private Sub DrawTittleBtnPic()
        ' Bounds are recomputed because positions or size may have changed since the last draw.
        SetBtnPicBounds()
        Dim BtnPic() As PictureBox = {StartBtnPic, ExitBtnPic, ExtraBtnPic}
        Dim Pic() As PictureBox = {StartPic, ExitPic, ExtraPic}
        For i As Integer = 0 To 2
            ' For each button i, a fresh panel-sized bitmap is built from the title image plus
            ' every other button. That background is then composed with button i's own image, so
            ' its box shows what lies behind it.
            TempTittleBtnPic.Image = New Bitmap(T_ImagePanel.Width, T_ImagePanel.Height)
            Dim g As Graphics = Graphics.FromImage(TempTittleBtnPic.Image)
            g.DrawImage(TempTittlePic.Image, 0, 0)
            For j As Integer = 0 To 2
                ' The Extra button (j = 2) is drawn only when ExtraMode is above 0. For example,
                ' for i = 0 with ExtraMode 0, only the Exit button is drawn.
                If j <> i And (j < 2 Or ps.ExtraMode > 0) Then g.DrawImage(Pic(j).Image, BtnPic(j).Bounds)
            Next
            g.Dispose()
            PictureDraw.CompoundPic(BtnPic(i), Pic(i).Image, TempTittleBtnPic.Image)
        Next
    End Sub

    Private Sub GameTittleTxt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GameTittleTxt.TextChanged
        If MeStartingFlag Then Exit Sub
        ps.GameTittle = GameTittleTxt.Text
    End Sub

    ''' <summary>
    ''' 画像の設定（タイトル画面に必須の画像はShowMode 1）
    ''' </summary>
    Private Sub TittleImgSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconSetBtn.Click, TittleImgSetBtn.Click, PRImgSetBtn.Click, _
        StartBtnImgSetBtn.Click, Ro_StartBtnImgSetBtn.Click, ExitBtnImgSetBtn.Click, Ro_ExitBtnImgSetBtn.Click, ExtraBtnImgSetBtn.Click, Ro_ExtraBtnImgSetBtn.Click
        ' Select Case True picks the branch whose button raised the event. The icon passes
        ' IconFlag for the .ico filter, and title-screen images use ShowMode 1.
        Select Case True
            Case sender Is IconSetBtn : ps.IconImg = ImgSetDialog(0, ps.IconImg, False, True)
            Case sender Is TittleImgSetBtn : ps.TittleImg = ImgSetDialog(1, ps.TittleImg)
            Case sender Is PRImgSetBtn : ps.PRImg = ImgSetDialog(0, ps.PRImg)
            Case sender Is StartBtnImgSetBtn : ps.StartBtnImg = ImgSetDialog(1, ps.StartBtnImg)
            Case sender Is Ro_StartBtnImgSetBtn : ps.Ro_StartBtnImg = ImgSetDialog(1, ps.Ro_StartBtnImg)
            Case sender Is ExitBtnImgSetBtn : ps.ExitBtnImg = ImgSetDialog(1, ps.ExitBtnImg)
            Case sender Is Ro_ExitBtnImgSetBtn : ps.Ro_ExitBtnImg = ImgSetDialog(1, ps.Ro_ExitBtnImg)
            Case sender Is ExtraBtnImgSetBtn : ps.ExtraBtnImg = ImgSetDialog(1, ps.ExtraBtnImg)
            Case sender Is Ro_ExtraBtnImgSetBtn : ps.Ro_ExtraBtnImg = ImgSetDialog(1, ps.Ro_ExtraBtnImg)
        End Select
        ' Names and preview are refreshed even after a cancel, which leaves the values unchanged.
        SetTittleFileCtrl()
        DrawTittlePrev()
    End Sub

    Private Sub TittleSoundSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TittleBGMSetBtn.Click, TittleSESetBtn.Click
        If sender Is TittleBGMSetBtn Then
            ps.TittleBGM = SoundSetDialog(ps.TittleBGM)
        Else
            ps.TittleSE = SoundSetDialog(ps.TittleSE)
        End If
        ' Sounds have no preview, so only the name boxes are refreshed.
        SetTittleFileCtrl()
    End Sub

    Private Sub BtnPosTxt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBtnLeftTxt.ValueChanged, StartBtnTopTxt.ValueChanged, _
        ExitBtnLeftTxt.ValueChanged, ExitBtnTopTxt.ValueChanged, ExtraBtnLeftTxt.ValueChanged, ExtraBtnTopTxt.ValueChanged
        'デザイナの初期化中（画面サイズの読み込み前）とロード中は処理しない
        If MeStartingFlag Or Not ScrSizeSettingFlag Then Exit Sub
        ' All three points are rebuilt from the six boxes, whichever box fired.
        ps.StartBtn_Point = New Point(StartBtnLeftTxt.Value, StartBtnTopTxt.Value)
        ps.ExitBtn_Point = New Point(ExitBtnLeftTxt.Value, ExitBtnTopTxt.Value)
        ps.ExtraBtn_Point = New Point(ExtraBtnLeftTxt.Value, ExtraBtnTopTxt.Value)
        DrawTittleBtnPic()
    End Sub

    ''' <summary>
    ''' 左ボタンを押したままの移動でボタンをドラッグする（タイトル画像の内に収める）
    ''' </summary>
    Private Sub BtnPic_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StartBtnPic.MouseMove, ExitBtnPic.MouseMove, ExtraBtnPic.MouseMove
        ' Only left-button moves drag. On the first move, DiffPoint records where inside the box
        ' it was grabbed.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim p As PictureBox = sender
        If Not IsDragging Then
            IsDragging = True
            DiffPoint = e.Location
        End If
        ' The box moves by the mouse offset from the grab point, clamped to the panel. For
        ' example, with a 640 panel and a 100 box, Left 530 moved +30 stops at 540.
        p.Left = Math.Max(0, Math.Min(T_ImagePanel.Width - p.Width, p.Left + e.X - DiffPoint.X))
        p.Top = Math.Max(0, Math.Min(T_ImagePanel.Height - p.Height, p.Top + e.Y - DiffPoint.Y))
    End Sub

    ''' <summary>
    ''' ドラッグ終了：位置を座標の入力欄に書き込む（ゲーム画面の座標に戻す）
    ''' </summary>
    Private Sub BtnPic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StartBtnPic.MouseUp, ExitBtnPic.MouseUp, ExtraBtnPic.MouseUp
        ' A click without movement ends here and changes nothing.
        If Not IsDragging Then Exit Sub
        IsDragging = False
        Dim p As PictureBox = sender
        ' Defaults to the Start boxes; the next two lines switch to Exit or Extra.
        Dim LeftTxt As NumericUpDown = StartBtnLeftTxt, TopTxt As NumericUpDown = StartBtnTopTxt
        If p Is ExitBtnPic Then LeftTxt = ExitBtnLeftTxt : TopTxt = ExitBtnTopTxt
        If p Is ExtraBtnPic Then LeftTxt = ExtraBtnLeftTxt : TopTxt = ExtraBtnTopTxt
        Dim pt As Point = p.Location 'Xの書き込みで再描画されるため先に取る
        ' Scaling back can exceed the limit after rounding, so it is capped. Preview X 540 × 1.6 =
        ' 864 equals the 1024 − 160 maximum. Each assignment fires BtnPosTxt_ValueChanged, which
        ' stores the points.
        LeftTxt.Value = Math.Min(LeftTxt.Maximum, CInt(pt.X * ScreenScale))
        TopTxt.Value = Math.Min(TopTxt.Maximum, CInt(pt.Y * ScreenScale))
        DrawTittleBtnPic()
    End Sub

    Private Sub T_BtnSizeTxt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_BtnWidthTxt.ValueChanged, T_BtnHeightTxt.ValueChanged
        ' Like the position handler, this waits until a screen size has been set and loading is
        ' over.
        If MeStartingFlag Or Not ScrSizeSettingFlag Then Exit Sub
        ps.TittleBtn_Size = New Size(T_BtnWidthTxt.Value, T_BtnHeightTxt.Value)
        ' Lowering a Maximum below a box's Value makes NumericUpDown set the Value to the new
        ' Maximum. That fires BtnPosTxt_ValueChanged, which moves the button back inside the
        ' screen.
        SetBtnPosMaximum()
        DrawTittlePrev()
    End Sub

    Private Sub ScreenSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScreenRatio1.CheckedChanged, ScreenRatio2.CheckedChanged, _
        ScreenSize1.CheckedChanged, ScreenSize2.CheckedChanged, ScreenSize3.CheckedChanged
        ' Unchecking a radio button also fires CheckedChanged. Only the newly checked one
        ' continues, so the work runs once per switch.
        If MeStartingFlag Or Not sender.Checked Then Exit Sub
        ' Both groups are read in full, whichever button fired.
        ps.ScreenRatio = If(ScreenRatio2.Checked, 1, 0)
        ps.ScreenSize = If(ScreenSize3.Checked, 2, If(ScreenSize2.Checked, 1, 0))
        SetScreenSize()
        DrawTittlePrev()
        ' The message window preview is redrawn as well after a size change.
        DrawMsgWndPrev()
    End Sub

    Private Sub VoiceOptCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoiceOptCheck.CheckedChanged
        ' Set before the loading guard, so the field's state also follows a loaded project.
        Voice_VolControlField.Enabled = VoiceOptCheck.Checked
        If MeStartingFlag Then Exit Sub
        ps.VoiceOpt = VoiceOptCheck.Checked
    End Sub

    ''' <summary>
    ''' おまけ（アルバム）設定：未設定(0)、クリア後(1)、常時(2)。設定時のみボタンの設定とプレビューのボタンを有効にする
    ''' </summary>
    Private Sub ExtraMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraMode1.CheckedChanged, ExtraMode2.CheckedChanged, ExtraMode3.CheckedChanged
        ' As with the voice field, this runs before the guard. Mode 0 disables the Extra settings
        ' and hides its preview button.
        ExtraBtnField.Enabled = Not ExtraMode1.Checked
        ExtraBtnPic.Visible = Not ExtraMode1.Checked
        If MeStartingFlag Then Exit Sub
        ps.ExtraMode = If(ExtraMode3.Checked, 2, If(ExtraMode2.Checked, 1, 0))
        ' The other buttons' backgrounds include the Extra button only when it is shown, so all
        ' buttons are composed again.
        DrawTittleBtnPic()
    End Sub

End Class
