''' <summary>
''' A renamed field no longer matches saved XML and loads as zero.
''' </summary>
Public Class UserSetting

    Public VersionInfo As Integer '将来用 セーブデータのバージョンが違うと読み込んでもエラーにしたい時に使う
    Public BGMVolume As Integer 'BGMのボリューム
    Public SEVolume As Integer 'SEのボリューム
    Public VoiceVolume As Integer '声のボリューム
    Public ScreenMode As Short
    Public MsgSpeed As Integer 'メッセージ速度

End Class
