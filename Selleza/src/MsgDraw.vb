' Holds the picture boxes, margin, font, colour and shadow settings used for drawing message text,
' and reads the text speed from the user settings.
Partial Public Class MsgDraw

    Private fnt As Font
    Private FontColor As Color
    Private ShadowOpt As Boolean
    Private ShadowColor As Color

    Private MW_Margin As Integer

    Public Sub New(ByVal MsgWndPic_ As PictureBox, ByVal TempMsgWndPic_ As PictureBox, ByVal FramePic_ As PictureBox, ByVal MW_Margin_ As Integer, ByVal fnt_ As Font, ByVal FontColor_ As Color, ByVal ShadowOpt_ As Boolean, ByVal ShadowColor_ As Color)

        DrawMsgTimer.Enabled = False

        MsgWndPic = MsgWndPic_
        TempMsgWndPic = TempMsgWndPic_
        FramePic = FramePic_
        MW_Margin = MW_Margin_
        fnt = fnt_
        FontColor = FontColor_
        ShadowOpt = ShadowOpt_
        ShadowColor = ShadowColor_

    End Sub

    ''' <summary>
    ''' 文字表示の速度（ミリ秒）：プレイヤーではユーザー設定
    ''' </summary>
    Private Function MsgSpeed() As Integer
        ' Read on each call rather than stored, so a changed speed setting applies at once.
        Return MainForm.us.MsgSpeed
    End Function

End Class
