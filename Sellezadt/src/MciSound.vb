''' <summary>
''' サウンド再生（エディタのプレビュー用）：プロジェクトに設定されたファイルを復号化せずにそのまま再生する
''' </summary>
Partial Public Class MciSound

    ''' <summary>
    ''' Project settings supply the volume for each play, and they are read at play time, so a
    ''' volume change applies from the next play on.
    ''' </summary>
    Private ps As ProjectSetting

    Public Sub New(ByVal _ps As ProjectSetting)
        ps = _ps
    End Sub

    ''' <summary>
    ''' FileNameのパスを再生し，プロジェクトの音量にする．"Nothing"や開けないファイルはFalse
    ''' </summary>
    Private Function PrevPlay(ByVal AliasName As String, ByVal FileName As String, ByVal Looping As Boolean, ByVal Volume As Integer) As Boolean
        ' "Nothing" is the project's value for no file: returning False leaves the caller's
        ' playing flag cleared.
        If FileName = "Nothing" Then Return False
        If Not MciPlay(AliasName, FileName, ThumbnailSetForm.GetFileName(FileName), Looping) Then Return False
        ' The volume is set only after the file has been opened under AliasName, because the
        ' setaudio command addresses that alias.
        mciSendString("setaudio " & AliasName & " volume to " & CStr(Volume), "", 0, 0)
        Return True
    End Function

    Public Sub BGM_Play(ByVal FileName As String, ByVal Looping As Boolean)
        ' Stopping first means a new track never starts while the previous one under the same
        ' alias is still open.
        BGM_Stop()
        BGMPlaying = PrevPlay("BGM", FileName, Looping, ps.BGMVolume)
    End Sub

    Public Sub BGM_Stop()
        ' Only a channel marked as playing is sent a stop, but the flag is cleared either way.
        If BGMPlaying Then MciStop("BGM")
        BGMPlaying = False
    End Sub

    Public Sub SE_Play(ByVal FileName As String)
        SE_Stop()
        ' The SE channel never loops, so the check timer runs only while a sound actually started.
        SEPlaying = PrevPlay("SE", FileName, False, ps.SEVolume)
        ' 再生が終われば閉じる（共用部分のSEPlayCheckTimer_Tick）
        SEPlayCheckTimer.Enabled = SEPlaying
    End Sub

    Public Sub Voice_Play(ByVal FileName As String)
        Voice_Stop()
        ' Voice is played once, with no loop, at the project's voice volume.
        VoicePlaying = PrevPlay("Voice", FileName, False, ps.VoiceVolume)
    End Sub

    Public Sub Voice_Stop()
        If VoicePlaying Then MciStop("Voice")
        VoicePlaying = False
    End Sub

End Class
