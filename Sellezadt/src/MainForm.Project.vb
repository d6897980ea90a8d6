Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

    ''' <summary>
    ''' ImageSetFormでイメージを選択する（キャンセル時は元のパスを返す）
    ''' </summary>
    Public Function ImgSetDialog(ByVal ShowMode As Short, ByVal FilePath As String, Optional ByVal StandFlag As Boolean = False, Optional ByVal IconFlag As Boolean = False) As String
        Dim isf As ImageSetForm
        If IconFlag Then
            isf = New ImageSetForm(ShowMode, StandFlag, "ｱｲｺﾝ(*.ico)|*.ico")
        Else
            isf = New ImageSetForm(ShowMode, StandFlag)
        End If
        isf.FilePath = FilePath
        isf.ShowDialog()
        ' Only the form's OkBtnClickFlag decides whether the choice is accepted. The ShowDialog
        ' result is ignored.
        If isf.OkBtnClickFlag Then
            Return isf.FilePath
        End If
        Return FilePath
    End Function

    ''' <summary>
    ''' サウンドファイルを選択する（キャンセル時は元のパス、設定解除時は"Nothing"を返す）
    ''' </summary>
    Public Function SoundSetDialog(ByVal FilePath As String) As String
        If FilePath <> "Nothing" Then
            Select Case MessageBox.Show("現在の設定を解除しますか？", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    Return "Nothing"
                Case Windows.Forms.DialogResult.Cancel
                    Return FilePath
            End Select
        End If
        Dim ofd As New OpenFileDialog
        ofd.Filter = "MP3(*.mp3)|*.mp3|WAVE(*.wav)|*.wav|MIDI(*.mid)|*.mid|すべてのファイル|*.mp3;*.wav;*.mid"
        ' aps holds the filter index and folder between calls, and AppSetting.xml holds them
        ' between sessions. The next dialog therefore reopens on the last file type and folder
        ' used.
        ofd.FilterIndex = aps.SoundFilterIndex
        ' A stored folder may no longer exist, so it is checked first. Otherwise the dialog keeps
        ' its own starting folder.
        If My.Computer.FileSystem.DirectoryExists(aps.CurrentRefFolderPath) Then
            ofd.InitialDirectory = aps.CurrentRefFolderPath
        End If
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' aps is updated only when a file was actually chosen.
            aps.SoundFilterIndex = ofd.FilterIndex
            aps.CurrentRefFolderPath = System.IO.Path.GetDirectoryName(ofd.FileName)
            Return ofd.FileName
        End If
        Return FilePath
    End Function

    ''' <summary>
    ''' ColorDialogで色を選択する（キャンセル時は元の色を返す）
    ''' </summary>
    Public Function ColorSetDialog(ByVal c As Color) As Color
        Dim cd As New ColorDialog
        ' Seeding cd.Color preselects the current colour in the dialog. Cancel returns c
        ' unchanged.
        cd.Color = c
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return cd.Color
        End If
        Return c
    End Function

    ''' <summary>
    ''' 色をpsの色（A,R,G,B）に格納する
    ''' </summary>
    Private Shared Sub StoreColor(ByVal c As Color, ByRef A As Byte, ByRef R As Byte, ByRef G As Byte, ByRef B As Byte)
        ' Splits one Color into four ByRef Byte fields, so a caller can fill a project colour
        ' group such as LinkColor_A to LinkColor_B in one call.
        A = c.A : R = c.R : G = c.G : B = c.B
    End Sub

    '------------------------------------------------------------------------------
    '関数名：MainForm_Load
    '概要  ：起動時の初期化（暗号化キー、アプリケーション設定、新規プロジェクト）
    '------------------------------------------------------------------------------
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '暗号化キーの生成
        CryptoKey = HexBinConvert.HexToString(PrimaryCode + SecondaryCode)

        'アプリケーション設定の読み込み（初回起動時はファイルが存在しない）
        If My.Computer.FileSystem.FileExists(AppSettingFilePath()) Then
            ' On first start the file is absent, so aps keeps its initial field values.
            XmlSerialize.A_DeSerialize(AppSettingFilePath(), aps)
        End If

        ' Runs last so the tabs show a fresh project and DefaultData holds its baseline.
        NewProject()
    End Sub

    '------------------------------------------------------------------------------
    '関数名：MainForm_FormClosing
    '概要  ：変更があれば保存を確認し、アプリケーション設定を保存する
    '------------------------------------------------------------------------------
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' SaveConfirm is False when the user cancels or saving fails. Setting e.Cancel then keeps
        ' the form open and skips writing the settings.
        If Not SaveConfirm() Then
            e.Cancel = True
            Exit Sub
        End If
        XmlSerialize.A_Serialize(AppSettingFilePath(), aps)
    End Sub

    ''' <summary>
    ''' アプリケーション設定ファイルのパス（ユーザーのアプリケーションデータフォルダ）
    ''' </summary>
    Private Function AppSettingFilePath() As String
        ' The folder under the roaming application data folder is created on every call. Both the
        ' load at startup and the save at closing therefore find a folder to use.
        Dim FolderPath As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Sellezadt")
        My.Computer.FileSystem.CreateDirectory(FolderPath)
        Return System.IO.Path.Combine(FolderPath, "AppSetting.xml")
    End Function

    ''' <summary>
    ''' 現在のプロジェクトをシリアル化した文字列（DefaultDataとの比較で変更を判定する）
    ''' </summary>
    Private Function GetProjectData() As String
        ' The volume and speed trackbars do not write into ps while they move. Without this step,
        ' moving a slider would neither count as a change nor be saved.
        StoreTrackBarValue()
        Dim sw As New System.IO.StringWriter
        ' Serializing all of ps to an XML string gives a snapshot. An equal string means nothing
        ' has changed since the last new, open or save.
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(ProjectSetting))
        serializer.Serialize(sw, ps)
        Return sw.ToString()
    End Function

    ''' <summary>
    ''' プロジェクトが変更されていれば保存するか確認する（続行してよい場合True、キャンセル・保存失敗時はFalse）
    ''' </summary>
    Private Function SaveConfirm() As Boolean
        If GetProjectData() = DefaultData Then Return True
        Select Case MessageBox.Show("プロジェクトが変更されています。保存しますか？", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Yes
                Return SaveProject()
            Case Windows.Forms.DialogResult.No
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' psの設定を全タブのコントロールとプレビューに反映する
    ''' </summary>
    Friend Sub SetAllCtrl()
        ' While the flag is True, the change handlers fired by filling the controls exit early.
        ' They cannot write half-loaded values back into ps.
        MeStartingFlag = True
        SetTittleCtrl()
        SetGameCtrl()
        SetEventCtrl()
        SetExtraCtrl()
        SetStaffrollCtrl()
        ' Cleared so that edits made by the user are stored in ps again.
        MeStartingFlag = False
    End Sub

    '------------------------------------------------------------------------------
    '関数名：NewProject
    '概要  ：既定値の新しいプロジェクトを作成し、コントロールに反映する
    '------------------------------------------------------------------------------
    Friend Sub NewProject()
        ' A new ProjectSetting replaces ps entirely. Fields not assigned below keep whatever the
        ' new object holds.
        ps = New ProjectSetting
        With ps
            .VersionInfo = 101
            .GameTittle = ""
            '未設定のファイル
            .IconImg = "Nothing" : .TittleImg = "Nothing" : .PRImg = "Nothing"
            .TittleBGM = "Nothing" : .TittleSE = "Nothing" : .ClickSE = "Nothing"
            .StartBtnImg = "Nothing" : .Ro_StartBtnImg = "Nothing"
            .ExitBtnImg = "Nothing" : .Ro_ExitBtnImg = "Nothing"
            .ExtraBtnImg = "Nothing" : .Ro_ExtraBtnImg = "Nothing"
            .MW_FrameImg = "Nothing" : .ExtraBgImg = "Nothing" : .BlindImg = "Nothing"
            .ExtraBGM = "Nothing" : .ExtraSE = "Nothing"
            .StaffrollBGM = "Nothing" : .StaffrollPrevImg = "Nothing"
            '画面（縦横比 4：3、480 → 640×480）とタイトル画面のボタン
            .ScreenRatio = 1
            .ScreenSize = 0
            .Resol_Width = 640
            .Resol_Height = 480
            ' A width of 160 at X 240 centres each button: 240 + 80 = 320, half of 640. The lowest
            ' button ends at 400 + 40 = 440, inside 480.
            .TittleBtn_Size = New Size(160, 40)
            .StartBtn_Point = New Point(240, 300)
            .ExtraBtn_Point = New Point(240, 350)
            .ExitBtn_Point = New Point(240, 400)
            .StandImg_Size = New Size(240, 480)
            'ボリューム（0～1000）とメッセージ表示速度（0～100）
            .BGMVolume = 1000 : .SEVolume = 1000 : .VoiceVolume = 1000
            .MsgSpeed = 50
            '色（ARGB）
            .MW_BgColor_A = 255 : .MW_BgColorOpt = True
            .MW_FontColor_A = 255 : .MW_FontColor_R = 255 : .MW_FontColor_G = 255 : .MW_FontColor_B = 255
            .MW_ShadowColor_A = 255 : .MW_ShadowOpt = True
            .MW_RectColor_A = 255 : .MW_RectColor_B = 160
            .ExtraBgColor_A = 255
            .LinkColor_A = 255 : .LinkColor_R = 255 : .LinkColor_G = 255 : .LinkColor_B = 255
            .SelectPageColor_A = 255 : .SelectPageColor_R = 255 : .SelectPageColor_G = 255
            .ThumbnailSetting = ""
            .StaffrollMsg = ""
            'メインラベル
            .EventScript = "<label メイン>$$</label メイン>$$"
        End With
        ' An empty path makes SaveProject go through SaveProjectAs.
        ProjectFilePath = ""
        SetAllCtrl()
        ' The snapshot is taken after SetAllCtrl because GetProjectData reads the trackbars back
        ' into ps. A loaded volume of 1050 shows as 10 and is stored as 1000, so the baseline
        ' already holds the rounded value and no false change prompt appears.
        DefaultData = GetProjectData()
    End Sub

    '------------------------------------------------------------------------------
    '関数名：OpenProject
    '概要  ：プロジェクトファイルを開く（プロジェクトでなければエラーを表示し、現在のプロジェクトを残す）
    '------------------------------------------------------------------------------
    Friend Sub OpenProject(ByVal FilePath As String)
        Try
            XmlSerialize.P_DeSerialize(FilePath, ps)
            IOExceptionFlag = False
        Catch ex As Exception
            ' Any exception, not only I/O, reports the failure and leaves ProjectFilePath, aps and
            ' DefaultData untouched.
            IOExceptionFlag = True
            MessageBox.Show(ex.Message & vbCrLf & "プロジェクトファイルを開けませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ProjectFilePath = FilePath
        aps.CurrentPrjFilePath = FilePath
        SetAllCtrl()
        DefaultData = GetProjectData()
    End Sub

    ''' <summary>
    ''' 上書き保存（保存先が未定の場合は名前を付けて保存）。保存できた場合True
    ''' </summary>
    Friend Function SaveProject() As Boolean
        ' With no known file the user is asked for one. Otherwise the project is written over its
        ' current file.
        If ProjectFilePath = "" Then Return SaveProjectAs()
        Return SaveProject(ProjectFilePath)
    End Function

    ''' <summary>
    ''' 名前を付けて保存。保存できた場合True
    ''' </summary>
    Private Function SaveProjectAs() As Boolean
        ' Cancelling returns False, so SaveConfirm also returns False and the new, open or close
        ' is stopped.
        If SaveProjectFileDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return False
        Return SaveProject(SaveProjectFileDialog.FileName)
    End Function

    ''' <summary>
    ''' 指定のファイルにプロジェクトを保存する（アクセス拒否はP_Serialize2が表示する）。保存できた場合True
    ''' </summary>
    Friend Function SaveProject(ByVal FilePath As String) As Boolean
        StoreTrackBarValue()
        ' P_Serialize2's result is True on failure. On failure the path and baseline stay as they
        ' were, so the project still counts as modified.
        IOExceptionFlag = XmlSerialize.P_Serialize2(FilePath, ps)
        If IOExceptionFlag Then Return False
        ProjectFilePath = FilePath
        aps.CurrentPrjFilePath = FilePath
        ' The baseline is refreshed so the saved state no longer prompts.
        DefaultData = GetProjectData()
        Return True
    End Function

    Private Sub 新規作成N_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規作成NToolStripMenuItem.Click, 新規作成NToolStripButton.Click
        ' The menu item and the toolbar button share this handler. The current project is replaced
        ' only when it was saved or the change was discarded.
        If SaveConfirm() Then NewProject()
    End Sub

    Private Sub 開くO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くOToolStripMenuItem.Click, 開くOToolStripButton.Click
        If Not SaveConfirm() Then Exit Sub
        ' Preselects the last opened or saved project file.
        OpenProjectFileDialog.FileName = aps.CurrentPrjFilePath
        If OpenProjectFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            OpenProject(OpenProjectFileDialog.FileName)
        End If
    End Sub

    Private Sub 上書き保存S_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上書き保存SToolStripMenuItem.Click, 上書き保存SToolStripButton.Click
        ' The result is not needed here. A failed save leaves the project marked as modified.
        SaveProject()
    End Sub

    Private Sub 名前を付けて保存A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けて保存AToolStripMenuItem.Click
        SaveProjectAs()
    End Sub

    Private Sub 終了X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了XToolStripMenuItem.Click
        ' Close raises FormClosing, so the save prompt and settings save still run.
        Me.Close()
    End Sub

    Private Sub バージョン情報A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報AToolStripMenuItem.Click
        VerInfoForm.ShowDialog()
    End Sub

    Private Sub オンラインヘルプH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles オンラインヘルプHToolStripMenuItem.Click, オンラインヘルプHToolStripButton.Click
        ' Starting a web address this way opens it in the default browser.
        System.Diagnostics.Process.Start("http://tsukutte.example/help/")
    End Sub

    Private Sub WebページへW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebページへWToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://tsukutte.example/")
    End Sub

    ''' <summary>
    ''' タイトルに空きメモリを表示する（プレビューフォームと同じ）
    ''' </summary>
    Private Sub ResourceCheckTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResourceCheckTimer.Tick
        ' Each tick overwrites the whole window title with the available physical and virtual
        ' memory in bytes. Any other title set on the form is replaced.
        Me.Text = "物理メモリ：" & My.Computer.Info.AvailablePhysicalMemory & ", " &
                "仮想メモリ：" & My.Computer.Info.AvailableVirtualMemory
    End Sub

End Class
