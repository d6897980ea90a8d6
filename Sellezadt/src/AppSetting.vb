''' <summary>
''' Plain container of public fields for application display settings, with no behavior or defaults.
''' </summary>
Public Class AppSetting
    'アプリケーションの表示に関する設定項目
    Public CurrentPrjFilePath As String
    Public CurrentRefFolderPath As String
    Public ImgFilterIndex As Short
    Public SoundFilterIndex As Short
    Public UserInfo As String
    Public BuildFolderPath As String
End Class
