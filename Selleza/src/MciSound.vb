' Plays three MCI channels (background music, sound effects and voice), each under its own alias,
' with volumes taken from the user settings. Music and voice files are decrypted from the data
' folder, moved into per-channel temp folders, played from there and deleted again on stop. Sound
' effects play straight from the data folder. ErrFileName links every path: once a temp file
' survives deletion, its name is recorded. After that, later plays of that name use an underscored
' copy, and later stops leave .mp3 temp files in place so the next play can reuse them. A
' one-second timer polls the voice channel and runs the same cleanup when a voice ends on its own.
Partial Public Class MciSound

    Private WithEvents BGMLoopTimer As Timer = New Timer
    Private WithEvents VoicePlayCheckTimer As Timer = New Timer

    ''' <summary>
    ''' Name of the file the BGM alias is playing, which may be the underscored copy, or "Nothing"
    ''' when idle; BGM_Stop deletes by this name, so it must match the temp file.
    ''' </summary>
    Public BGMFileName As String = "Nothing"
    Public VoiceFileName As String = "Nothing"

    ''' <summary>
    ''' Name of the first temp file that could not be deleted, shared by music and voice; "Nothing"
    ''' means no failure. These methods never set it back, so once set, every later play and stop
    ''' takes the fallback branches.
    ''' </summary>
    Public ErrFileName As String = "Nothing"

    Public Sub New()

        ' Both check timers start off; each play enables its own only after MCI reports success.
        SEPlayCheckTimer.Enabled = False
        VoicePlayCheckTimer.Enabled = False

        ' Intervals are in milliseconds, so the voice check polls once a second.
        BGMLoopTimer.Interval = 1000
        VoicePlayCheckTimer.Interval = 1000

    End Sub

#Region "BGMに関する処理"

    ''' <summary>
    ''' Stopping first removes the previous temp file before a new one is prepared; passing
    ''' "Nothing" stops the music and plays nothing.
    ''' </summary>
    Public Sub BGM_Play(ByVal FileName As String, ByVal Looping As Boolean)
        BGM_Stop()
        If FileName = "Nothing" Then Exit Sub

        ' Before any failed delete, the file is decrypted afresh on every play and moved from the
        ' general temp folder into the BGM temp folder, overwriting any copy of that name.
        If ErrFileName = "Nothing" Then

            Decryption(MainForm.DataFolderPath & "\BGM", FileName, MainForm.CryptoKey)

            My.Computer.FileSystem.MoveFile(MainForm.TempFolderPath & "\" & FileName, MainForm.BGMTempFolderPath & "\" & FileName, True)
            'mp3のファイル名が「start」だとコマンドが失敗し再生できないため
            'ファイル名を起動不能な物にする
            'ダミーのファイル名を例えば「xxxx_.mp3」とすると起動不能になる
        ElseIf ErrFileName = FileName Then

            Dim pos As Integer
            Dim baseName As String
            Dim extension As String

            ' The name must contain a dot here. For "theme.mp3", baseName is "theme", extension
            ' is ".mp3", and the copy played is "theme_.mp3", which leaves the undeleted file
            ' alone.
            pos = FileName.LastIndexOf(".")
            baseName = FileName.Remove(pos)
            extension = FileName.Substring(pos)

            If My.Computer.FileSystem.FileExists( _
               MainForm.BGMTempFolderPath & "\" & baseName & "_" & _
               extension) = False Then

                Decryption(MainForm.DataFolderPath & "\BGM", FileName, MainForm.CryptoKey)

                My.Computer.FileSystem.MoveFile(MainForm.TempFolderPath & "\" & FileName, _
                MainForm.BGMTempFolderPath & "\" & baseName & "_" & extension, True)
            End If

            FileName = baseName & "_" & extension
        Else

            ' Once some other file has failed to delete, BGM_Stop leaves .mp3 copies behind, so an
            ' existing copy is reused and decryption runs only when it is missing.
            If My.Computer.FileSystem.FileExists( _
               MainForm.BGMTempFolderPath & "\" & FileName) = False Then

                Decryption(MainForm.DataFolderPath & "\BGM", FileName, MainForm.CryptoKey)

                My.Computer.FileSystem.MoveFile(MainForm.TempFolderPath & "\" & FileName, MainForm.BGMTempFolderPath & "\" & FileName, True)
            End If

        End If
        ' State and volume change only when MciPlay reports success; on failure the old music is
        ' already stopped and BGMPlaying stays False.
        If MciPlay("BGM", MainForm.BGMTempFolderPath & "\" & FileName, FileName, Looping) Then
            BGMPlaying = True
            BGMFileName = FileName
            BGM_SetVolume()
        End If

    End Sub

    ''' <summary>
    ''' The setaudio command needs the BGM alias opened by MciPlay, which is why BGM_Play calls this
    ''' only after success; no reply is read, hence the zero buffer length, and the return code is
    ''' ignored.
    ''' </summary>
    Public Sub BGM_SetVolume()
        Dim ret As Integer
        Dim command As String = "setaudio BGM volume to " & CStr(MainForm.us.BGMVolume)
        Dim returnstring As String = ""

        ' コマンド文字列を実行する
        ret = mciSendString(command, returnstring, 0, 0)

    End Sub

    ''' <summary>
    ''' Does nothing unless music is playing, so BGM_Play can call it unconditionally.
    ''' </summary>
    Public Sub BGM_Stop()

        If BGMPlaying Then
            Dim pos As Integer
            Dim ext As String

            MciStop("BGM")

            ' With no failure recorded, the temp file is deleted and checked again; if it still
            ' exists, its name becomes ErrFileName and switches both channels to the fallback
            ' paths.
            If ErrFileName = "Nothing" Then

                My.Computer.FileSystem.DeleteFile(MainForm.BGMTempFolderPath & "\" & _
                                                  BGMFileName)

                If My.Computer.FileSystem.FileExists( _
                      MainForm.BGMTempFolderPath & "\" & BGMFileName) Then

                    ErrFileName = BGMFileName
                End If
            Else
                ' After a failure, only non-.mp3 temp files are deleted: "Theme.MP3" lowercases to
                ' ".mp3" and is kept, "theme.wav" is deleted, and a name without a dot is kept.
                pos = BGMFileName.LastIndexOf(".")

                If pos > -1 Then
                    ext = BGMFileName.Substring(pos).ToLower

                    Select Case ext
                        Case ".mp3"
                        Case Else
                            My.Computer.FileSystem.DeleteFile(MainForm.BGMTempFolderPath & "\" & _
                                                              BGMFileName)
                    End Select
                End If

            End If

            ' Reset even when deletion failed, so a second stop does nothing until another play
            ' succeeds.
            BGMPlaying = False
            BGMFileName = "Nothing"
        End If
    End Sub

#End Region

#Region "SEに関する処理"

    ''' <summary>
    ''' Sound effects skip decryption and temp copies, so there is nothing to delete afterwards; the
    ''' check timer is enabled only once MciPlay succeeds.
    ''' </summary>
    Public Sub SE_Play(ByVal FileName As String)
        SE_Stop()
        If FileName = "Nothing" Then Exit Sub

        If MciPlay("SE", MainForm.DataFolderPath & "\SE\" & FileName, FileName, False) Then
            SEPlaying = True
            SE_SetVolume()

            SEPlayCheckTimer.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as BGM_SetVolume, using the SE alias and the SE volume setting.
    ''' </summary>
    Public Sub SE_SetVolume()
        Dim ret As Integer
        Dim command As String = "setaudio SE volume to " & CStr(MainForm.us.SEVolume)
        Dim returnstring As String = ""

        ' コマンド文字列を実行する
        ret = mciSendString(command, returnstring, 0, 0)

    End Sub

#End Region

#Region "Voiceに関する処理"

    ''' <summary>
    ''' The voice option is checked before Voice_Stop, so with voices turned off a voice already
    ''' playing keeps running. File preparation mirrors BGM_Play with the voice folders, and voices
    ''' never loop.
    ''' </summary>
    Public Sub Voice_Play(ByVal FileName As String)

        If GameSetting.VoiceOpt = False Then Exit Sub

        Voice_Stop()
        If FileName = "Nothing" Then Exit Sub

        If ErrFileName = "Nothing" Then

            Decryption(MainForm.DataFolderPath & "\Voice", FileName, MainForm.CryptoKey)

            My.Computer.FileSystem.MoveFile(MainForm.TempFolderPath & "\" & FileName, MainForm.VoiceTempFolderPath & "\" & FileName, True)
        ElseIf ErrFileName = FileName Then

            Dim pos As Integer
            Dim baseName As String
            Dim extension As String

            pos = FileName.LastIndexOf(".")
            baseName = FileName.Remove(pos)
            extension = FileName.Substring(pos)

            If My.Computer.FileSystem.FileExists( _
               MainForm.VoiceTempFolderPath & "\" & baseName & "_" & _
               extension) = False Then

                Decryption(MainForm.DataFolderPath & "\Voice", FileName, MainForm.CryptoKey)

                My.Computer.FileSystem.MoveFile(MainForm.TempFolderPath & "\" & FileName, _
                MainForm.VoiceTempFolderPath & "\" & baseName & "_" & extension, True)
            End If

            FileName = baseName & "_" & extension
        Else
            If My.Computer.FileSystem.FileExists( _
                  MainForm.VoiceTempFolderPath & "\" & FileName) = False Then

                Decryption(MainForm.DataFolderPath & "\Voice", FileName, MainForm.CryptoKey)

                My.Computer.FileSystem.MoveFile(MainForm.TempFolderPath & "\" & FileName, _
                MainForm.VoiceTempFolderPath & "\" & FileName, True)
            End If
        End If

        ' On success the check timer starts polling, so the temp file is removed even when the
        ' voice finishes by itself.
        If MciPlay("Voice", MainForm.VoiceTempFolderPath & "\" & FileName, FileName, False) Then
            VoicePlaying = True
            VoiceFileName = FileName
            Voice_SetVolume()

            VoicePlayCheckTimer.Enabled = True
        End If

    End Sub

    Public Sub Voice_SetVolume()
        Dim ret As Integer
        Dim command As String = "setaudio Voice volume to " & CStr(MainForm.us.VoiceVolume)
        Dim returnstring As String = ""

        ' コマンド文字列を実行する
        ret = mciSendString(command, returnstring, 0, 0)

    End Sub

    Public Sub Voice_Stop()

        If VoicePlaying Then
            ' Disabled first so a later tick does not run the same cleanup on this file.
            VoicePlayCheckTimer.Enabled = False
            Dim pos As Integer
            Dim ext As String

            MciStop("Voice")

            ' Same deletion rules as BGM_Stop, applied to the voice temp folder.
            If ErrFileName = "Nothing" Then

                My.Computer.FileSystem.DeleteFile(MainForm.VoiceTempFolderPath & "\" & _
                                                  VoiceFileName)

                If My.Computer.FileSystem.FileExists(MainForm.VoiceTempFolderPath & "\" & _
                                                     VoiceFileName) Then

                    ErrFileName = VoiceFileName
                End If
            Else
                pos = VoiceFileName.LastIndexOf(".")

                If pos > -1 Then
                    ext = VoiceFileName.Substring(pos).ToLower

                    Select Case ext
                        Case ".mp3"
                        Case Else
                            My.Computer.FileSystem.DeleteFile(MainForm.VoiceTempFolderPath & "\" & _
                                                              VoiceFileName)
                    End Select
                End If

            End If

            VoicePlaying = False
            VoiceFileName = "Nothing"
        End If
    End Sub

    ''' <summary>
    ''' The reply buffer is pre-filled with 255 null characters and the nulls are stripped
    ''' afterwards, so a reply of "stopped" compares equal; any other mode, such as "playing",
    ''' leaves everything untouched until the next tick.
    ''' </summary>
    Private Sub VoicePlayCheckTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles VoicePlayCheckTimer.Tick
        Dim ret As Integer
        Dim buf As String = New String(Chr(0), 255)
        Dim r As String
        Dim command As String

        command = "status Voice mode"
        ret = mciSendString(command, buf, Len(buf), 0)
        r = Replace(buf, Chr(0), "")

        If r = "stopped" Then
            VoicePlayCheckTimer.Enabled = False
            ' The alias is closed here directly rather than through MciStop, then the temp file is
            ' cleaned up with the same rules as Voice_Stop.
            command = "close Voice"
            ret = mciSendString(command, "", 0, 0)

            If ErrFileName = "Nothing" Then

                My.Computer.FileSystem.DeleteFile(MainForm.VoiceTempFolderPath & "\" & _
                                                  VoiceFileName)

                If My.Computer.FileSystem.FileExists(MainForm.VoiceTempFolderPath & "\" & _
                                                     VoiceFileName) Then

                    ErrFileName = VoiceFileName
                End If
            Else
                Dim pos As Integer
                Dim ext As String

                pos = VoiceFileName.LastIndexOf(".")

                If pos > -1 Then
                    ext = VoiceFileName.Substring(pos).ToLower

                    Select Case ext
                        Case ".mp3"
                        Case Else
                            My.Computer.FileSystem.DeleteFile(MainForm.VoiceTempFolderPath & "\" & _
                                                              VoiceFileName)
                    End Select
                End If

            End If

            VoicePlaying = False
            VoiceFileName = "Nothing"
        End If
    End Sub

#End Region

End Class
