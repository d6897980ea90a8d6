''' <summary>
''' メッセージウィンドウ描画（エディタのプレビュー用）
''' </summary>
Public Class MsgDraw

    Public MW_Margin As Integer
    Public fnt As Font
    Public FontColor As Color
    Public ShadowOpt As Boolean
    Public ShadowColor As Color
    Public MW_Drawing As Boolean
    Public MW_Cancel As Boolean
    Public WithEvents DrawMsgTimer As New Timer

    'TODO(issue 5): 未実装
    Public Sub New(ByVal MsgWndPic As PictureBox, ByVal FramePic As PictureBox)
    End Sub

    'TODO(issue 5): 未実装
    Public Sub DrawMsgChar(ByVal s As String)
    End Sub

    'TODO(issue 5): 未実装
    Public Sub DrawMsgStr(ByVal s As String)
    End Sub

End Class
