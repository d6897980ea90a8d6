Partial Public Class MainForm

    'ゲーム画面タブ・共通設定

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetGameCtrl()
        ' This runs while MeStartingFlag is True, so the change handlers below exit instead of
        ' writing back or redrawing twice.
        MW_FrameImgTxt.Text = ThumbnailSetForm.GetFileName(ps.MW_FrameImg, True)
        MW_BgColorOptCheck.Checked = ps.MW_BgColorOpt
        ' The combo's index is the stored style value: 0 for regular and 1 for bold.
        MW_FontStyleCmb.SelectedIndex = ps.MW_FontStyle
        MW_ShadowOptCheck.Checked = ps.MW_ShadowOpt
        FacePic_UnEnabledCheck.Checked = ps.FacePic_UnEnabled
        StandImgWidthTxt.Value = ps.StandImg_Size.Width
        StandImgHeightTxt.Value = ps.StandImg_Size.Height
        ClickSETxt.Text = ThumbnailSetForm.GetFileName(ps.ClickSE, True)
        ' The frame picture is loaded first because DrawMsgWndPrev builds MsgDraw on MW_FramePic.
        PictureDraw.PrevLoadPicture(MW_FramePic, ps.MW_FrameImg)
        DrawMsgWndPrev()
    End Sub

    ''' <summary>
    ''' MsgDrawにpsの余白・フォント・文字色・影文字を設定する（解像度でフォントの大きさを決める）
    ''' </summary>
    Friend Shared Sub SetMsgDrawStyle(ByVal md As MsgDraw, ByVal ps As ProjectSetting)
        ' Font size and margin depend on the resolution height. 480 gives 10 and 12, 600 gives 13
        ' and 15, and any other height gives 16 and 19. The method is Shared and takes its own ps,
        ' so it needs no MainForm instance.
        Dim MsgWndFontSize As Integer

        'ステージサイズ（解像度）でフォントの大きさを決める
        If ps.Resol_Height = 480 Then
            MsgWndFontSize = 10
            md.MW_Margin = 12
        ElseIf ps.Resol_Height = 600 Then
            MsgWndFontSize = 13
            md.MW_Margin = 15
        Else
            MsgWndFontSize = 16
            md.MW_Margin = 19
        End If

        'フォント・色関係の設定
        md.fnt = New Font("MS UI Gothic", MsgWndFontSize, ps.MW_FontStyle)
        ' The font created above receives ps.MW_FontStyle directly as its FontStyle.
        md.FontColor = Color.FromArgb(ps.MW_FontColor_A, ps.MW_FontColor_R, ps.MW_FontColor_G, ps.MW_FontColor_B)
        md.ShadowOpt = ps.MW_ShadowOpt
        md.ShadowColor = Color.FromArgb(ps.MW_ShadowColor_A, ps.MW_ShadowColor_R, ps.MW_ShadowColor_G, ps.MW_ShadowColor_B)
    End Sub

    ''' <summary>
    ''' メッセージウィンドウの背景色（半透明で表示する時はアルファ値を半分にする）：プレビューとビルドで共用
    ''' </summary>
    Friend Function MW_BgColor() As Color
        ' With the half-transparent option on, alpha is halved by integer division, so 255 becomes
        ' 127. Otherwise the stored alpha is used.
        Return Color.FromArgb(If(ps.MW_BgColorOpt, ps.MW_BgColor_A \ 2, ps.MW_BgColor_A), ps.MW_BgColor_R, ps.MW_BgColor_G, ps.MW_BgColor_B)
    End Function

    ''' <summary>
    ''' 色ラベルとメッセージウィンドウのプレビューをpsの設定で描き直す
    ''' </summary>
    Private Sub DrawMsgWndPrev()
        ' The swatches show the stored colours unchanged. Only MsgWndPic below uses the halved
        ' alpha from MW_BgColor.
        MW_BgColorLabel.BackColor = Color.FromArgb(ps.MW_BgColor_A, ps.MW_BgColor_R, ps.MW_BgColor_G, ps.MW_BgColor_B)
        MW_FontColorLabel.BackColor = Color.FromArgb(ps.MW_FontColor_A, ps.MW_FontColor_R, ps.MW_FontColor_G, ps.MW_FontColor_B)
        MW_ShadowColorLabel.BackColor = Color.FromArgb(ps.MW_ShadowColor_A, ps.MW_ShadowColor_R, ps.MW_ShadowColor_G, ps.MW_ShadowColor_B)
        MW_RectColorLabel.BackColor = Color.FromArgb(ps.MW_RectColor_A, ps.MW_RectColor_R, ps.MW_RectColor_G, ps.MW_RectColor_B)
        ' The shadow colour controls are enabled only when shadow text is on.
        MW_ShadowColorField.Enabled = ps.MW_ShadowOpt
        FacePic.Visible = Not ps.FacePic_UnEnabled

        MsgWndPic.BackColor = MW_BgColor()
        ' The MsgDraw is created once and reused. Later redraws only restyle it and draw the
        ' sample again.
        If md_MsgWnd Is Nothing Then
            md_MsgWnd = New MsgDraw(MsgWndPic, MW_FramePic)
        End If
        SetMsgDrawStyle(md_MsgWnd, ps)
        md_MsgWnd.DrawMsgStr("メッセージウィンドウのサンプルです。")
    End Sub

    ''' <summary>
    ''' 色をpsの色（A,R,G,B）に格納してプレビューを描き直す
    ''' </summary>
    Private Sub MW_ColorSet(ByVal c As Color, ByRef A As Byte, ByRef R As Byte, ByRef G As Byte, ByRef B As Byte)
        ' The ByRef channels are passed on to StoreColor, and then the preview is redrawn.
        StoreColor(c, A, R, G, B)
        DrawMsgWndPrev()
    End Sub

    Private Sub MW_FrameImgSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MW_FrameImgSetBtn.Click
        ps.MW_FrameImg = ImgSetDialog(0, ps.MW_FrameImg)
        MW_FrameImgTxt.Text = ThumbnailSetForm.GetFileName(ps.MW_FrameImg, True)
        PictureDraw.PrevLoadPicture(MW_FramePic, ps.MW_FrameImg)
        DrawMsgWndPrev()
    End Sub

    Private Sub MW_BgColorSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MW_BgColorSetBtn.Click
        MW_ColorSet(ColorSetDialog(MW_BgColorLabel.BackColor), ps.MW_BgColor_A, ps.MW_BgColor_R, ps.MW_BgColor_G, ps.MW_BgColor_B)
    End Sub

    '透過色（アルファ値0）
    Private Sub MW_BgColorTransparentSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MW_BgColorTransparentSetBtn.Click
        ' Color.Transparent is ARGB 0,255,255,255, so R, G and B are overwritten as well. The
        ' extra tab's transparent button only sets alpha to 0.
        MW_ColorSet(Color.Transparent, ps.MW_BgColor_A, ps.MW_BgColor_R, ps.MW_BgColor_G, ps.MW_BgColor_B)
    End Sub

    '半透明・文字スタイル（0:標準 = FontStyle.Regular, 1:太字 = FontStyle.Bold）・影文字・フェイス画像非表示
    Private Sub MW_Option_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MW_BgColorOptCheck.CheckedChanged, MW_FontStyleCmb.SelectedIndexChanged, MW_ShadowOptCheck.CheckedChanged, FacePic_UnEnabledCheck.CheckedChanged
        ' One handler serves four controls and reads all four back on each change.
        If MeStartingFlag Then Exit Sub
        ps.MW_BgColorOpt = MW_BgColorOptCheck.Checked
        ps.MW_FontStyle = MW_FontStyleCmb.SelectedIndex
        ps.MW_ShadowOpt = MW_ShadowOptCheck.Checked
        ps.FacePic_UnEnabled = FacePic_UnEnabledCheck.Checked
        DrawMsgWndPrev()
    End Sub

    Private Sub MW_FontColorSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MW_FontColorSetBtn.Click
        MW_ColorSet(ColorSetDialog(MW_FontColorLabel.BackColor), ps.MW_FontColor_A, ps.MW_FontColor_R, ps.MW_FontColor_G, ps.MW_FontColor_B)
    End Sub

    Private Sub MW_ShadowColorSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MW_ShadowColorSetBtn.Click
        MW_ColorSet(ColorSetDialog(MW_ShadowColorLabel.BackColor), ps.MW_ShadowColor_A, ps.MW_ShadowColor_R, ps.MW_ShadowColor_G, ps.MW_ShadowColor_B)
    End Sub

    Private Sub MW_RectColorSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MW_RectColorSetBtn.Click
        MW_ColorSet(ColorSetDialog(MW_RectColorLabel.BackColor), ps.MW_RectColor_A, ps.MW_RectColor_R, ps.MW_RectColor_G, ps.MW_RectColor_B)
    End Sub

    Private Sub StandImgSizeTxt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandImgWidthTxt.ValueChanged, StandImgHeightTxt.ValueChanged
        If MeStartingFlag Then Exit Sub
        ' A new Size is built from both boxes whenever either one changes.
        ps.StandImg_Size = New Size(StandImgWidthTxt.Value, StandImgHeightTxt.Value)
    End Sub

    Private Sub ClickSESetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClickSESetBtn.Click
        ' The dialog's result replaces the stored path, and the text box shows its file name.
        ps.ClickSE = SoundSetDialog(ps.ClickSE)
        ClickSETxt.Text = ThumbnailSetForm.GetFileName(ps.ClickSE, True)
    End Sub

End Class
