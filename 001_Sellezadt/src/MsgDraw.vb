Public Class MsgDraw
End Class
