Option Explicit On : Option Strict On
''' <summary>
''' XmlSerializer stores each public field under its name; renaming a field leaves values in older
''' files unread.
''' </summary>
Public Class UserSetting
    ''' <summary>
    ''' バージョン情報
    ''' </summary>
    Public VersionInfo As Integer
    ''' <summary>
    ''' BGMのボリューム
    ''' </summary>
    Public BGMVolume As Integer
    ''' <summary>
    ''' SEのボリューム
    ''' </summary>
    Public SEVolume As Integer
    ''' <summary>
    ''' Voiceのボリューム
    ''' </summary>
    Public VoiceVolume As Integer
    ''' <summary>
    ''' スクリーンモード
    ''' </summary>
    Public ScreenMode As Short
    ''' <summary>
    ''' 秒間スピード
    ''' </summary>
    Public MsgSpeed As Integer

End Class
