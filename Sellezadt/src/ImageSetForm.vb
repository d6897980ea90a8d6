''' <summary>
''' A dialog for choosing an image or icon file, previewing it, and returning the choice as one
''' comma-joined string through FilePath. The caller sets FilePath before showing the form. Load
''' splits off an optional trailing position digit and a ",true" transparency marker, putting the
''' bare path into TempFilePath and the matching control states. The browse, delete and checkbox
''' handlers change TempFilePath and redraw the preview, and OkBtn_Click joins the parts back into
''' _FilePath. The literal text "Nothing" marks that no file is set, and both preview helpers return
''' True on failure.
''' </summary>
Public Class ImageSetForm

    '内部変数
    Private TempFilePath As String
    Private CurrentFolderPath As String
    ''' <summary>
    ''' Only the value 1 is tested, in FormClosing, where it stops the form closing after OK when no
    ''' file is chosen.
    ''' </summary>
    Private ShowMode As Short            '0:一般  1:タイトル画面専用
    ''' <summary>
    ''' When True, FilePath carries a trailing ",N" position and the position radio group is shown.
    ''' </summary>
    Private StandFlag As Boolean
    Private DialogFilter As String
    ''' <summary>
    ''' 0 is centre, 1 is left and 2 is right, kept in step by the three radio handlers and appended
    ''' on OK.
    ''' </summary>
    Private StandPos As Short

    'OK Button がクリックされたことを示すフラグ
    'False:クリックされていない   True:クリックされた
    Private _OkBtnClickFlag As Boolean
    ''' <summary>
    ''' True only after OK passes validation, so the caller can read it after the form closes to
    ''' tell OK apart from Cancel or the window's close box.
    ''' </summary>
    Public ReadOnly Property OkBtnClickFlag() As Boolean
        Get
            Return _OkBtnClickFlag
        End Get
    End Property

    Private _FilePath As String
    ''' <summary>
    ''' Must hold a string before the form loads, because Load calls LastIndexOf on it. After OK it
    ''' holds the encoded result, for example "C:\a.png,true,2".
    ''' </summary>
    Public Property FilePath() As String
        Get
            Return _FilePath
        End Get
        Set(ByVal value As String)
            _FilePath = value
        End Set
    End Property

    '初期化処理
    Public Sub New(ByVal sMode As Short, ByVal stFlag As Boolean, _
                   Optional ByVal dFilter As String = _
                   "JPEG(*.jpg;*.jpeg)|*.jpg;*.jpeg|GIF(*.gif)|*.gif|PNG(*.png)|*.png|ﾋﾞｯﾄﾏｯﾌﾟ(*.bmp)|*.bmp|すべてのファイル|*.jpg;*.jpeg;*.gif;*.png;*.bmp")

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ShowMode = sMode
        StandFlag = stFlag
        ' An exact match against the icon filter text is what switches every later step into icon
        ' mode.
        DialogFilter = dFilter

    End Sub

    Private Sub ImageSetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pathEndIndex As Integer
        Dim standInfo As String
        Dim retFlag As Boolean

        ' The filter is applied here rather than in the constructor, which only stores it.
        OpenFileDialog.Filter = DialogFilter

        _OkBtnClickFlag = False

        '立ち画像設定の確認処理(立ち画像設定あり)
        If StandFlag Then
            ' Example: "C:\img\a.png,true,2" has its last comma before "2", so RightPos is checked
            ' and TempFilePath becomes "C:\img\a.png,true". Any suffix other than 0, 1 or 2 is
            ' still stripped, but no radio button is checked.
            pathEndIndex = _FilePath.LastIndexOf(",")
            If pathEndIndex > -1 Then '立ち位置設定あり
                standInfo = _FilePath.Substring(pathEndIndex + 1)
                If standInfo = "0" Then
                    CenterPos.Checked = True
                ElseIf standInfo = "1" Then
                    LeftPos.Checked = True
                ElseIf standInfo = "2" Then
                    RightPos.Checked = True
                End If
                TempFilePath = _FilePath.Remove(pathEndIndex)
            Else '立ち位置設定なし
                ' With no comma, the centre position is the default.
                CenterPos.Checked = True
                TempFilePath = _FilePath
            End If
            StandPosField.Visible = True
        Else '立ち画像設定なし
            TempFilePath = _FilePath
            StandPosField.Visible = False
        End If

        '透過色設定の確認処理
        pathEndIndex = TempFilePath.LastIndexOf(",true")
        If pathEndIndex > -1 Then
            TempFilePath = TempFilePath.Remove(pathEndIndex)
            ' Setting Checked raises CheckedChanged, which already draws a preview before the one
            ' further down.
            TransparentOptCheck.Checked = True
        Else
            TransparentOptCheck.Checked = False
        End If
        ' This runs after the stored flag is applied, so a JPEG or icon path clears a saved
        ' ",true".
        SetTransparentOpt()

        '参照ファイルの前回処理ディレクトリpathの確保
        If MainForm.aps.CurrentRefFolderPath <> "" Then
            CurrentFolderPath = MainForm.aps.CurrentRefFolderPath
        Else
            CurrentFolderPath = My.Application.Info.DirectoryPath
        End If

        'プレビュー処理
        If TempFilePath <> "Nothing" Then '有効なpathが設定されていた場合、ロード時にプレビュー
            If DialogFilter <> "ｱｲｺﾝ(*.ico)|*.ico" Then
                retFlag = PrevImgDrawing(TempFilePath)
            Else
                retFlag = PrevIconDrawing(TempFilePath)
            End If
            ' A failed preview leaves the transparency option disabled and cleared.
            If retFlag Then 'プレビュー失敗
                MessageBox.Show("指定ファイルをプレビューできません" & vbCrLf & _
                                "ファイルが存在しないか、または破損している可能性があります" & vbCrLf & vbCrLf & _
                                "ファイルパス：" & TempFilePath, _
                                "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TransparentOptCheck.Enabled = False
                TransparentOptCheck.Checked = False
            End If
        Else 'pathが設定されていない場合
            ' There is nothing to remove yet.
            ImgDelBtn.Enabled = False
        End If

    End Sub

    'Description:透過設定オプションの状態を設定する
    'Argument:なし
    'Return value:なし
    Private Sub SetTransparentOpt()
        Dim pointIndex As Integer
        Dim extensionStr As String

        ' The extension is taken from the last dot and lower-cased, so "a.PNG" enables the option,
        ' while "a.jpg" or a path with no dot disables and clears it.
        pointIndex = TempFilePath.LastIndexOf(".")
        If pointIndex > -1 Then
            extensionStr = TempFilePath.Substring(pointIndex).ToLower
            If extensionStr = ".jpg" Or extensionStr = ".jpeg" Or extensionStr = ".ico" Then
                TransparentOptCheck.Enabled = False
                TransparentOptCheck.Checked = False
            Else
                TransparentOptCheck.Enabled = True
            End If
        Else
            TransparentOptCheck.Enabled = False
            TransparentOptCheck.Checked = False
        End If
    End Sub

    Private Sub ImageSetForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles MyBase.FormClosing
        'フォーム終了時にpathが選択されていなければ警告メッセージ
        If ShowMode = 1 And _OkBtnClickFlag And _FilePath = "Nothing" Then 'タイトル画面処理
            MessageBox.Show("ファイルを指定して下さい", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            _OkBtnClickFlag = False
            e.Cancel = True
        End If
    End Sub

    'Description:参照処理
    'Argument:なし
    'Return value:なし
    Private Sub ImgRefBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgRefBtn.Click
        Dim tempStr As String
        Dim tempBln As Boolean
        Dim retFlag As Boolean

        '参照ダイアログ表示処理
        If My.Computer.FileSystem.DirectoryExists(CurrentFolderPath) Then
            OpenFileDialog.InitialDirectory = CurrentFolderPath
        Else
            OpenFileDialog.InitialDirectory = My.Application.Info.DirectoryPath
        End If
        If DialogFilter = "ｱｲｺﾝ(*.ico)|*.ico" Then
            ' The icon filter has a single entry, while image mode restores the filter index saved
            ' by the last successful browse.
            OpenFileDialog.FilterIndex = 1
        Else
            OpenFileDialog.FilterIndex = MainForm.aps.ImgFilterIndex
        End If
        OpenFileDialog.FileName = ""
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            '古い設定を退避
            tempStr = TempFilePath
            tempBln = TransparentOptCheck.Checked

            '新しい設定でプレビュー
            TempFilePath = OpenFileDialog.FileName
            ' The checkbox is updated before drawing, so a JPEG is never previewed with
            ' transparency.
            SetTransparentOpt()
            If DialogFilter <> "ｱｲｺﾝ(*.ico)|*.ico" Then
                retFlag = PrevImgDrawing(TempFilePath)
                MainForm.aps.ImgFilterIndex = OpenFileDialog.FilterIndex
            Else
                retFlag = PrevIconDrawing(TempFilePath)
            End If
            ' The folder is the part before the last slash or backslash, and it is remembered even
            ' if the preview below fails.
            CurrentFolderPath = TempFilePath.Remove(TempFilePath.LastIndexOfAny("\/".ToCharArray()))
            MainForm.aps.CurrentRefFolderPath = CurrentFolderPath

            'プレビュー成否判定
            If retFlag Then 'プレビュー失敗
                If DialogFilter <> "ｱｲｺﾝ(*.ico)|*.ico" Then
                    MessageBox.Show("このファイル形式はサポートされていません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("このファイルはアイコンとして使用できるピクチャではありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                '退避しておいた設定を戻す(なのでpreviewは正しい状態のまま)
                TempFilePath = tempStr
                TransparentOptCheck.Checked = tempBln
                SetTransparentOpt()
                ' After rolling back, the old file is drawn again. If that also fails,
                ' transparency is disabled as it is in Load.
                If TempFilePath <> "Nothing" Then 'settingは戻ったので前処理でpreview失敗していた場合の判定と処理
                    If DialogFilter <> "ｱｲｺﾝ(*.ico)|*.ico" Then
                        retFlag = PrevImgDrawing(TempFilePath)
                    Else
                        retFlag = PrevIconDrawing(TempFilePath)
                    End If
                    If retFlag Then
                        TransparentOptCheck.Enabled = False
                        TransparentOptCheck.Checked = False
                    End If
                End If
            Else 'プレビュー成功
                ' A successful preview means there is now an image that can be removed.
                ImgDelBtn.Enabled = True
            End If

        End If
    End Sub

    'Description:イメージのプレビューを行う
    'Argument:FilePath - 表示するイメージのファイルpath
    'Return value:True - 表示できない  False - 表示できた
    Private Function PrevImgDrawing(ByVal FilePath As String) As Boolean

        Dim srcImg As Bitmap
        Dim g As Graphics

        ' TempPrevPic is sized to the image (or to PrevPic if the file cannot be read), the image
        ' is drawn onto a new bitmap of that size, and that bitmap becomes PrevPic's image. If
        ' loading throws, PrevPic keeps the blank bitmap made just before, so a failure shows an
        ' empty preview.
        Try
            'イメージのサイズをTempPrevPicに反映
            SetPictureBoxSize(TempPrevPic, PrevPic, FilePath)
            '既存イメージを破棄
            PrevPic.Refresh()
            'PrevPicにbmp生成
            PrevPic.Image = New Bitmap(PrevPic.Width, PrevPic.Height)
            '既存イメージを破棄
            TempPrevPic.Refresh()
            'TempPrevPicに新しくbmp生成
            TempPrevPic.Image = New Bitmap(TempPrevPic.Width, TempPrevPic.Height)
            'TempPrevPicにロードしたイメージを貼り付け
            'その際ロードしたイメージをサイズを合わせて縮小して貼り付ける
            g = Graphics.FromImage(TempPrevPic.Image)
            'イメージのロード
            srcImg = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(FilePath)))
            '透過色を設定
            If TransparentOptCheck.Checked Then srcImg.MakeTransparent(srcImg.GetPixel(0, 0))
            '縮小して貼り付け
            g.DrawImage(srcImg, 0, 0, TempPrevPic.Width, TempPrevPic.Height)
            ' Reading the bytes into a MemoryStream means the file is only open for the read.
            srcImg.Dispose()
            g.Dispose()

            'プレビューの反映
            PrevPic.Image = TempPrevPic.Image

            '成功
            PrevImgDrawing = False

        Catch ex As Exception

            'プレビュー失敗
            PrevImgDrawing = True

        End Try

    End Function

    'Description:PictureBoxサイズの設定をイメージファイルにあわせて行う
    'Argument:p1 - 変更を加えるオブジェクト  p2 - サイズ参照オブジェクト  FilePath - 参照するイメージのファイルpath
    'Return value:なし
    Private Sub SetPictureBoxSize(ByVal p1 As PictureBox, ByVal p2 As PictureBox, ByVal FilePath As String)

        ' This loads the image once only to learn its size, so each image preview reads the file
        ' twice.
        Dim img As Image

        Try

            'イメージのロード
            img = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(FilePath)))

            'サイズを設定
            p1.Width = img.Width
            p1.Height = img.Height

            '解放処理
            img.Dispose()

        Catch ex As Exception

            'サイズを固定
            p1.Width = p2.Width
            ' If the file cannot be decoded, p1 takes p2's size, and the caller's later load then
            ' fails and is reported.
            p1.Height = p2.Height

        End Try

    End Sub

    'Description:アイコンプレビューを行う
    'Argument:FilePath - 表示するイメージのファイルpath
    'Return value:True - アイコンに変換できない  False - アイコンに変換できた
    Private Function PrevIconDrawing(ByVal FilePath As String) As Boolean

        ' Asking for an icon at PrevPic's size throws for a file that is not an icon, which
        ' returns True.
        Dim tempIcon As Icon

        Try
            '既存イメージを破棄
            PrevPic.Refresh()
            'ロード
            tempIcon = New Icon(FilePath, PrevPic.Width, PrevPic.Height)
            'PrevPicにbmp生成
            PrevPic.Image = tempIcon.ToBitmap
            tempIcon.Dispose()

            '成功
            PrevIconDrawing = False

        Catch ex As Exception

            '失敗
            PrevIconDrawing = True

        End Try

    End Function

    Private Sub ImgDelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgDelBtn.Click
        ' The sentinel makes OK store "Nothing" and stops the checkbox handler from drawing.
        TempFilePath = "Nothing"
        PrevImgDelete()
        TransparentOptCheck.Enabled = False
        TransparentOptCheck.Checked = False
    End Sub

    'Description:プレビュー画面の消去を行う
    'Argument:なし
    'Return value:なし
    Private Sub PrevImgDelete()

        '既存イメージを破棄
        PrevPic.Refresh()
        'PrevPicをbmp生成
        PrevPic.Image = New Bitmap(PrevPic.Width, PrevPic.Height)

        '既存イメージを破棄
        TempPrevPic.Refresh()
        'TempPrevPicのサイズをPrevPicにあわせる
        TempPrevPic.Size = New Size(PrevPic.Width, PrevPic.Height)
        'TempPrevPicをbmp生成
        TempPrevPic.Image = New Bitmap(TempPrevPic.Width, TempPrevPic.Height)

        'ボタン機能設定
        ImgDelBtn.Enabled = False

    End Sub

    'Description:透過オプション設定時の処理を行う
    'Argument:なし
    'Return value:なし
    Private Sub TransparentOptCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransparentOptCheck.CheckedChanged
        ' Redraws with the new checkbox state and ignores the result. This also runs when Load or
        ' a rollback sets Checked.
        If TempFilePath <> "Nothing" Then
            PrevImgDrawing(TempFilePath)
        End If
    End Sub

    Private Sub CenterPos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterPos.CheckedChanged
        If CenterPos.Checked Then StandPos = 0
    End Sub

    Private Sub LeftPos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftPos.CheckedChanged
        If LeftPos.Checked Then StandPos = 1
    End Sub

    Private Sub RightPos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightPos.CheckedChanged
        If RightPos.Checked Then StandPos = 2
    End Sub

    'Description:チェック処理を行った後、_FilePathを設定する
    'Argument:なし
    'Return value:なし
    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click

        Dim warningMessage As String

        'path入力チェック
        warningMessage = ""
        ' Each rejected sequence found is added to the message, and the form stays open until the
        ' path is changed.
        If TempFilePath.IndexOf("$$") > -1 Then warningMessage = warningMessage & "【$$】"
        If TempFilePath.IndexOf(">,<") > -1 Then warningMessage = warningMessage & "【>,<】"
        If warningMessage <> "" Then
            MessageBox.Show("ファイルパスに使用不可の並び文字" & warningMessage & "が含まれています", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            '_FilePathの設定
            If TempFilePath <> "Nothing" Then
                If TransparentOptCheck.Checked Then
                    ' ToString.ToLower gives "true", which is exactly the ",true" marker that Load
                    ' looks for.
                    _FilePath = TempFilePath & "," & TransparentOptCheck.Checked.ToString.ToLower
                Else
                    _FilePath = TempFilePath
                End If
                ' Example: "C:\a.png" with transparency and RightPos gives "C:\a.png,true,2",
                ' which Load splits again in reverse order.
                If StandFlag Then _FilePath = _FilePath & "," & StandPos
            Else '設定なし
                ' An empty choice is stored as the bare sentinel, with no transparency or position
                ' suffix.
                _FilePath = TempFilePath
            End If
            'OKボタンクリックを示すフラグをTrue
            _OkBtnClickFlag = True
            Close()
        End If

    End Sub

    'Description:フォームを閉じる
    'Argument:なし
    'Return value:なし
    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        ' _FilePath keeps the value it had at load, and OkBtnClickFlag stays False.
        Close()
    End Sub

End Class
