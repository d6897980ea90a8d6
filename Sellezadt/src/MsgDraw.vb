''' <summary>
''' メッセージウィンドウ描画（エディタのプレビュー用）
''' </summary>
Partial Public Class MsgDraw

    ''' <summary>
    ''' Margin and text style used when drawing the preview window.
    ''' </summary>
    Public MW_Margin As Integer
    Public fnt As Font
    Public FontColor As Color
    Public ShadowOpt As Boolean
    Public ShadowColor As Color

    ''' <summary>
    ''' エディタでは一時描画用のPictureBoxを持たず，MsgWndPicに直接描画する
    ''' </summary>
    Public Sub New(ByVal MsgWndPic_ As PictureBox, ByVal FramePic_ As PictureBox)
        MsgWndPic = MsgWndPic_
        ' Both names refer to the same box, so anything drawn to the temporary target lands
        ' directly on the visible preview.
        TempMsgWndPic = MsgWndPic_
        FramePic = FramePic_
    End Sub

    ''' <summary>
    ''' 文字表示の速度（ミリ秒）：エディタではプロジェクト設定
    ''' </summary>
    Private Function MsgSpeed() As Integer
        ' The speed is read from MainForm's project on every call, so edits take effect without
        ' rebuilding this object.
        Return MainForm.ps.MsgSpeed
    End Function

End Class
