''' <summary>
''' Holds game save state as public fields: a version number, a title, label name and flag arrays, a
''' clear flag, and SavePoint_ arrays of time, label, line, script, music and image names, with
''' jagged arrays for stand images and their z-order.
''' </summary>
Public Class SaveData
    Public VersionInfo As Integer
    Public GameTittle As String

    '改変者用ラベル
    Public SaveLabelName As String()
    Public SaveLabelFlag As Boolean()

    '作者用大域変数
    Public GameClearFlag As Boolean
    Public SavePoint_DateTime As String()
    Public SavePoint_ExeLabelName As String()
    Public SavePoint_LineNo As Integer()
    Public SavePoint_Script As String()
    Public SavePoint_EventBGM As String()

    Public SavePoint_MainImg As String()
    Public SavePoint_FaceImg As String()
    Public SavePoint_StandImg As String()()
    Public SavePoint_StandPic_ZOrder As Integer()()

    '改変者用大域変数
    Public SavePoint_AdminLabelName As String()()
    Public SavePoint_AdminLabelFlag As Boolean()()

End Class
