Imports System.IO

Partial Public Class MainForm

    'ビルド・デバッグ

    ''' <summary>
    ''' ビルド開始：ビルド先フォルダを選び、ゲームフォルダを作成する
    ''' </summary>
    Private Sub ビルド開始U_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ビルド開始UToolStripMenuItem.Click, ビルド開始UToolStripButton.Click
        ' The dialog opens at the last build folder only if that folder still exists; otherwise it
        ' opens at its default location.
        Dim fbd As New FolderBrowserDialog
        fbd.Description = "ゲームのビルド先フォルダを選択して下さい"
        If My.Computer.FileSystem.DirectoryExists(aps.BuildFolderPath) Then
            fbd.SelectedPath = aps.BuildFolderPath
        End If
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The chosen folder is saved before the build runs, so it is remembered even when
            ' BuildGame returns False.
            aps.BuildFolderPath = fbd.SelectedPath
            ' The success message appears only when BuildGame returns True; on failure, BuildGame
            ' has already shown its own error box.
            If BuildGame(fbd.SelectedPath) Then
                MessageBox.Show("ビルドが完了しました" & vbCrLf & "フォルダ：" & fbd.SelectedPath, "インフォメーション", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' デバッグ開始：一時フォルダにビルドし、プレイヤーを起動する
    ''' </summary>
    Private Sub デバッグ開始S_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles デバッグ開始SToolStripMenuItem.Click, デバッグ開始SToolStripButton.Click
        ' Debug builds always go to the same folder under the user's temp directory, so each debug
        ' run rebuilds that folder's Data from scratch.
        Dim DebugFolderPath As String = Path.Combine(Path.GetTempPath(), "Sellezadt_Debug")
        If BuildGame(DebugFolderPath) Then
            ' The player is started from the folder it was just copied into, and only when
            ' BuildGame reports no copy error.
            Process.Start(Path.Combine(DebugFolderPath, "Selleza.exe"))
        End If
    End Sub

    ''' <summary>
    ''' psからゲームフォルダ（プレイヤー本体とData）を作成する
    ''' </summary>
    ''' <returns>True - 完了  False - エラーにより未完了</returns>
    Public Function BuildGame(ByVal GameFolderPath As String) As Boolean
        ' Data sits inside the game folder, while WorkPath is a temp staging folder that holds the
        ' three plain setting files until they are encrypted into Data.
        Dim DataPath As String = Path.Combine(GameFolderPath, "Data")
        Dim WorkPath As String = Path.Combine(Path.GetTempPath(), "Sellezadt_Build")

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        StoreTrackBarValue()
        ' CopyErrorFlag is cleared here and set only by AddDataFile when a sound-effect copy
        ' fails; it decides the result at the end.
        CopyErrorFlag = False
        ' The whole Data folder is deleted first, so files from an earlier build that are no
        ' longer referenced do not remain.
        If Directory.Exists(DataPath) Then
            Directory.Delete(DataPath, True)
        End If
        Directory.CreateDirectory(DataPath)
        Directory.CreateDirectory(WorkPath)

        'プレイヤー本体（設定ファイル、DLL、サウンドの代替ライブラリ）
        For Each f As String In Directory.GetFiles(Application.StartupPath)
            Dim fn As String = Path.GetFileName(f)
            ' Files are picked from the editor's own startup folder: any name starting with
            ' "Selleza.exe" (the exe plus files whose names extend it), and every .dll and .so
            ' file; existing copies are overwritten.
            If fn.StartsWith("Selleza.exe") Or fn.EndsWith(".dll") Or fn.EndsWith(".so") Then
                File.Copy(f, Path.Combine(GameFolderPath, fn), True)
            End If
        Next

        'GameSetting.dat
        Dim sw As New StreamWriter(Path.Combine(WorkPath, "GameSetting.dat"), False, System.Text.Encoding.Default)
        ' Each entry is written as key;value inside section marker lines, and every file field is
        ' replaced by the name AddDataFile returns, which also puts the file into Data.
        sw.WriteLine("<tittle>")
        sw.WriteLine("version_info;" & ps.VersionInfo)
        sw.WriteLine("game_tittle;" & ps.GameTittle)
        sw.WriteLine("icon_img;" & AddDataFile(ps.IconImg, DataPath, "Img"))
        sw.WriteLine("resol_size;" & ps.Resol_Width & "," & ps.Resol_Height)
        sw.WriteLine("start_btn_point;" & ps.StartBtn_Point.X & "," & ps.StartBtn_Point.Y)
        sw.WriteLine("exit_btn_point;" & ps.ExitBtn_Point.X & "," & ps.ExitBtn_Point.Y)
        sw.WriteLine("extra_btn_point;" & ps.ExtraBtn_Point.X & "," & ps.ExtraBtn_Point.Y)
        sw.WriteLine("tittle_btn_size;" & ps.TittleBtn_Size.Width & "," & ps.TittleBtn_Size.Height)
        sw.WriteLine("extra_mode;" & ps.ExtraMode)
        sw.WriteLine("voice_opt;" & ps.VoiceOpt)
        sw.WriteLine("staffroll_mode;" & ps.StaffrollMode)
        sw.WriteLine("staffroll_msg;" & ps.StaffrollMsg)
        ' trial_mode is always written as True, whatever the other settings are.
        sw.WriteLine("trial_mode;True")
        sw.WriteLine("tittle_bgm;" & AddDataFile(ps.TittleBGM, DataPath, "BGM"))
        sw.WriteLine("tittle_se;" & AddDataFile(ps.TittleSE, DataPath, "SE"))
        sw.WriteLine("staffroll_bgm;" & AddDataFile(ps.StaffrollBGM, DataPath, "BGM"))
        sw.WriteLine("tittle_img;" & AddDataFile(ps.TittleImg, DataPath, "Img"))
        sw.WriteLine("pr_img;" & AddDataFile(ps.PRImg, DataPath, "Img"))
        sw.WriteLine("start_btn_img;" & AddDataFile(ps.StartBtnImg, DataPath, "Img"))
        sw.WriteLine("ro_start_btn_img;" & AddDataFile(ps.Ro_StartBtnImg, DataPath, "Img"))
        sw.WriteLine("exit_btn_img;" & AddDataFile(ps.ExitBtnImg, DataPath, "Img"))
        sw.WriteLine("ro_exit_btn_img;" & AddDataFile(ps.Ro_ExitBtnImg, DataPath, "Img"))
        sw.WriteLine("extra_btn_img;" & AddDataFile(ps.ExtraBtnImg, DataPath, "Img"))
        sw.WriteLine("ro_extra_btn_img;" & AddDataFile(ps.Ro_ExtraBtnImg, DataPath, "Img"))
        sw.WriteLine("</tittle>")
        sw.WriteLine("<common_setting>")
        ' The flag is inverted between editor and file: for example, FacePic_UnEnabled = False
        ' writes face_pic_enabled;True.
        sw.WriteLine("face_pic_enabled;" & (Not ps.FacePic_UnEnabled))
        With MW_BgColor()
            sw.WriteLine("msgwnd_bgcolor;" & ArgbStr(.A, .R, .G, .B))
        End With
        sw.WriteLine("msgwnd_fontcolor;" & ArgbStr(ps.MW_FontColor_A, ps.MW_FontColor_R, ps.MW_FontColor_G, ps.MW_FontColor_B))
        ' The font style enum is written as its integer value, not its name.
        sw.WriteLine("msgwnd_fontstyle;" & CInt(ps.MW_FontStyle))
        sw.WriteLine("msgwnd_shadow_opt;" & ps.MW_ShadowOpt)
        sw.WriteLine("msgwnd_shadow_color;" & ArgbStr(ps.MW_ShadowColor_A, ps.MW_ShadowColor_R, ps.MW_ShadowColor_G, ps.MW_ShadowColor_B))
        sw.WriteLine("msgwnd_rectcolor;" & ArgbStr(ps.MW_RectColor_A, ps.MW_RectColor_R, ps.MW_RectColor_G, ps.MW_RectColor_B))
        sw.WriteLine("stand_pic_size;" & ps.StandImg_Size.Width & "," & ps.StandImg_Size.Height)
        sw.WriteLine("click_se;" & AddDataFile(ps.ClickSE, DataPath, "SE"))
        sw.WriteLine("msgwnd_frame_img;" & AddDataFile(ps.MW_FrameImg, DataPath, "Img"))
        sw.WriteLine("</common_setting>")
        sw.WriteLine("<extra>")
        sw.WriteLine("thumbnail_mono_effect;" & ps.Thumbnail_MonoEffect)
        sw.WriteLine("extra_bgcolor;" & ArgbStr(ps.ExtraBgColor_A, ps.ExtraBgColor_R, ps.ExtraBgColor_G, ps.ExtraBgColor_B))
        sw.WriteLine("link_color;" & ArgbStr(ps.LinkColor_A, ps.LinkColor_R, ps.LinkColor_G, ps.LinkColor_B))
        sw.WriteLine("selectpage_color;" & ArgbStr(ps.SelectPageColor_A, ps.SelectPageColor_R, ps.SelectPageColor_G, ps.SelectPageColor_B))
        ' BuildThumbnailSetting copies each thumbnail image into Data\Img and returns an empty
        ' string when there are no items.
        sw.WriteLine("thumbnail_setting;" & BuildThumbnailSetting(DataPath))
        sw.WriteLine("extra_bgm;" & AddDataFile(ps.ExtraBGM, DataPath, "BGM"))
        sw.WriteLine("extra_se;" & AddDataFile(ps.ExtraSE, DataPath, "SE"))
        sw.WriteLine("extra_bg_img;" & AddDataFile(ps.ExtraBgImg, DataPath, "Img"))
        sw.WriteLine("blind_img;" & AddDataFile(ps.BlindImg, DataPath, "Img"))
        sw.WriteLine("</extra>")
        ' The writer must be closed before sw is reused and before the file is encrypted below.
        sw.Close()

        'EventScript.dat
        sw = New StreamWriter(Path.Combine(WorkPath, "EventScript.dat"), False, System.Text.Encoding.Default)
        sw.WriteLine("<event>")
        ' The script is one string whose lines are joined by "$$"; empty pieces are dropped, so
        ' "a$$$$b" yields only "a" and "b".
        For Each Line As String In ps.EventScript.Split(New String() {"$$"}, StringSplitOptions.RemoveEmptyEntries)
            Dim Conv As String = ConvScriptLine(Line, DataPath)
            ' ConvScriptLine returns "" for unknown commands and for voice lines without
            ' ActivationFlag, and those lines are skipped rather than written blank.
            If Conv <> "" Then
                sw.WriteLine(Conv)
            End If
        Next
        sw.WriteLine("</event>")
        sw.Close()

        'UserSetting.dat
        us.VersionInfo = 101
        us.BGMVolume = ps.BGMVolume
        us.SEVolume = ps.SEVolume
        us.VoiceVolume = ps.VoiceVolume
        us.MsgSpeed = ps.MsgSpeed
        us.ScreenMode = 0
        XmlSerialize.U_Serialize(Path.Combine(WorkPath, "UserSetting.dat"), us)

        For Each fn As String In New String() {"GameSetting.dat", "EventScript.dat", "UserSetting.dat"}
            ' Each staged file is encrypted into Data under the same file name, so this must run
            ' after all three files above are closed.
            Crypto.Encryption(Path.Combine(WorkPath, fn), DataPath, fn, CryptoKey, False)
        Next
        ' The staging folder is removed recursively once its contents are encrypted into Data.
        Directory.Delete(WorkPath, True)
        Windows.Forms.Cursor.Current = Cursors.Default

        ' A copy failure does not stop the build; every step still runs, and only the result and
        ' this message change.
        If CopyErrorFlag Then
            MessageBox.Show("ビルドは完了しませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' エディタのスクリプト行（【コマンド】//引数）をプレイヤーのコマンド行に変換する
    ''' </summary>
    Private Function ConvScriptLine(ByVal Line As String, ByVal DataPath As String) As String
        ' A label end line becomes two output lines, "exit;" followed by the label line itself, so
        ' the event stops at the end of each label.
        If Line.StartsWith("</label ") Then
            'ラベルの終端でイベントを終了する
            Return "exit;" & vbCrLf & Line
        End If
        ' The command and its argument are split at the first "//"; a line without "//" is passed
        ' through unchanged.
        Dim si As Integer = Line.IndexOf("//")
        If si = -1 Then
            Return Line
        End If
        Dim Arg As String = Line.Substring(si + 2)
        ' For example, "【BGM再生】//C:\m\a.mp3" matches on the bracketed name and returns "play_bgm;"
        ' plus the name AddDataFile gives the copied file.
        Select Case Line.Remove(si)
            Case "【グラフィック表示】"
                Return "set_img;" & AddDataFile(Arg, DataPath, "Img")
            Case "【フェイス表示】"
                Return "set_face_img;" & AddDataFile(Arg, DataPath, "Img")
            Case "【テキスト表示】"
                Return "set_txt;" & Arg
            Case "【BGM再生】"
                Return "play_bgm;" & AddDataFile(Arg, DataPath, "BGM")
            Case "【音声再生】"
                '認証されていない場合、音声再生は除外する
                If ActivationFlag Then
                    Return "play_voice;" & AddDataFile(Arg, DataPath, "Voice")
                End If
            Case "【クリック待ち】"
                Return "wait;"
            Case "【立ち絵表示】"
                ' The last comma separates the image path from the trailing parameters:
                ' "C:\i\a.png,1" gives the path "C:\i\a.png" and keeps ",1"; with no comma, the
                ' whole argument is the path.
                Dim ci As Integer = Arg.LastIndexOf(",")
                If ci = -1 Then ci = Arg.Length
                Return "set_stand_img;" & AddDataFile(Arg.Substring(0, ci), DataPath, "Img") & Arg.Substring(ci)
            Case "【立ち絵削除】"
                Return "del_stand_img;" & Arg
            Case "【選択肢表示】"
                Return "select;" & Arg
            Case "【処理停止 ※おまけ用】"
                Return "extra_exit;"
        End Select
        ' Any command name not listed above ends here, and BuildGame drops the empty result.
        Return ""
    End Function

    ''' <summary>
    ''' サムネイル設定（&lt;画像 :ラベル,行&gt;,...）の画像をデータに加え、ファイル名に置き換える
    ''' </summary>
    Private Function BuildThumbnailSetting(ByVal DataPath As String) As String
        Dim Items() As String = GetThumbnailItems(ps.ThumbnailSetting)
        If Items.Length = 0 Then
            Return ""
        End If
        For i As Integer = 0 To Items.Length - 1
            ' The last " :" separates the image path from the label and line part: "C:\p\t.png
            ' :L1,3" becomes the stored name followed by " :L1,3".
            Dim si As Integer = Items(i).LastIndexOf(" :")
            Items(i) = AddDataFile(Items(i).Remove(si), DataPath, "Img") & Items(i).Substring(si)
        Next
        ' Each item is wrapped in angle brackets, so two items give "<a :L,1>,<b :M,2>".
        Return "<" & String.Join(">,<", Items) & ">"
    End Function

    ''' <summary>
    ''' ファイルをData\SubFolderに加え（SE以外は暗号化）、設定に書くファイル名を返す
    ''' </summary>
    Private Function AddDataFile(ByVal FilePath As String, ByVal DataPath As String, ByVal SubFolder As String) As String
        ' Both an empty path and the literal "Nothing" mean no file, and "Nothing" is written to
        ' the setting line.
        If FilePath = "Nothing" Or FilePath = "" Then
            Return "Nothing"
        End If
        Dim OutPath As String = Path.Combine(DataPath, SubFolder)
        ' The file on disk is named by GetFileName(FilePath, True), while the name returned for
        ' the setting line comes from GetFileName(FilePath, False).
        Dim FileName As String = ThumbnailSetForm.GetFileName(FilePath, True)
        Directory.CreateDirectory(OutPath)
        ' SE files are copied as they are; any other subfolder goes through Crypto.Encryption. A
        ' failed SE copy shows a message and sets CopyErrorFlag without stopping the build.
        If SubFolder = "SE" Then
            Try
                File.Copy(FilePath, Path.Combine(OutPath, FileName), True)
            Catch ex As Exception
                MessageBox.Show("指定ファイルが存在しません" & vbCrLf & "ファイルパス：" & FilePath, "コピーエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                CopyErrorFlag = True
            End Try
        Else
            Crypto.Encryption(FilePath, OutPath, FileName, CryptoKey, False)
        End If
        ' This name is returned even when the SE copy above failed.
        Return ThumbnailSetForm.GetFileName(FilePath, False)
    End Function

    ''' <summary>
    ''' A,R,G,B形式の色文字列
    ''' </summary>
    Private Function ArgbStr(ByVal A As Byte, ByVal R As Byte, ByVal G As Byte, ByVal B As Byte) As String
        ' The bytes are written in decimal, in A,R,G,B order: for example, 255,0,128,64.
        Return A & "," & R & "," & G & "," & B
    End Function

End Class
