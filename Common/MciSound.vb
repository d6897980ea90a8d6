''' <summary>
''' MciSoundの共用部分（プレイヤーとエディタの両方でコンパイルされる）：mciSendStringによる再生・停止とSEの後始末
''' </summary>
Partial Public Class MciSound

    ''' <summary>
    ''' Each command is a plain MCI string; 0 means success and any other return is an MCI error
    ''' code.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" ( _
        ByVal lpstrCommand As String, _
        ByVal lpstrReturnString As String, _
        ByVal uReturnLength As Integer, _
        ByVal hwndCallback As Integer) As Integer

    ''' <summary>
    ''' Polls the SE alias while a sound effect plays, so the device is closed and SEPlaying cleared
    ''' once playback ends by itself.
    ''' </summary>
    Private WithEvents SEPlayCheckTimer As Timer = New Timer

    Public BGMPlaying As Boolean = False
    Public SEPlaying As Boolean = False
    Public VoicePlaying As Boolean = False

    ''' <summary>
    ''' FilePathを別名AliasNameで開いて再生する．開けなければFileNameを挙げてエラーを表示し，Falseを返す
    ''' </summary>
    Private Function MciPlay(ByVal AliasName As String, ByVal FilePath As String, ByVal FileName As String, ByVal Looping As Boolean) As Boolean
        Dim ret As Integer
        Dim command As String
        Dim returnstring As String

        ' MCI refuses to open a second device under an alias already open, so the earlier sound on
        ' this alias must be closed before playing another.
        command = String.Format("open ""{0}"" type mpegvideo alias {1}", FilePath, AliasName)
        returnstring = ""

        ' コマンド文字列を実行する
        ret = mciSendString(command, returnstring, 0, 0)
        If ret = 0 Then
            If Looping = True Then
                command = "play " & AliasName & " repeat"
            Else
                command = "play " & AliasName
            End If
            returnstring = ""
            ret = mciSendString(command, returnstring, 0, 0)
            ' True only reports that the open succeeded; the play command's return code does not
            ' affect it.
            Return True
        Else
            MessageBox.Show("指定ファイル（" & FileName & "）を再生できません" & vbCrLf _
                            & "ファイルは有効なサウンドファイルではありません", _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

    End Function

    ''' <summary>
    ''' 別名AliasNameの再生を止めて閉じる
    ''' </summary>
    Private Sub MciStop(ByVal AliasName As String)
        Dim ret As Integer
        ' Stop alone leaves the device open under its alias, which would make the next open with
        ' that alias fail.
        Dim command As String = "stop " & AliasName
        Dim returnstring As String = ""

        ' コマンド文字列を実行する
        ret = mciSendString(command, returnstring, 0, 0)

        ' MCI keeps the file open until close, so close must come before any delete of the file.
        command = "close " & AliasName
        returnstring = ""

        ' コマンド文字列を実行する
        ret = mciSendString(command, returnstring, 0, 0)

    End Sub

    Public Sub SE_Stop()

        If SEPlaying Then
            ' The poll is disabled first so no tick queries the alias after it is closed.
            SEPlayCheckTimer.Enabled = False
            MciStop("SE")
            SEPlaying = False
        End If

    End Sub

    Private Sub SEPlayCheckTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SEPlayCheckTimer.Tick
        Dim ret As Integer
        ' MCI fills this preallocated buffer with the mode text; the trailing nulls are stripped
        ' so the comparison with "stopped" can match.
        Dim buf As String = New String(Chr(0), 255)
        Dim r As String
        Dim command As String

        command = "status SE mode"
        ret = mciSendString(command, buf, Len(buf), 0)
        r = Replace(buf, Chr(0), "")

        If r = "stopped" Then
            SEPlayCheckTimer.Enabled = False
            command = "close SE"
            ret = mciSendString(command, "", 0, 0)
            SEPlaying = False
        End If
    End Sub

End Class
