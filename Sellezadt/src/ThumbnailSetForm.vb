''' <summary>
''' Lets the user pick a thumbnail image plus a label and a line within that label of the project's
''' event script, and hands the choice back through properties. The caller sets the three Thumbnail_
''' properties before showing the form, then after it closes reads OkBtnClickFlag and, if True, the
''' updated values. The event script is one string of entries, each ending in "$$". Load collects
''' the label names; selecting a label makes LoadScriptLine fill Thumbnail_ScriptList with one
''' display row per line, while GetLabeLineCount gives the matching count for the line-number box.
''' The handlers trigger one another, so ShownFormFlag and ValueChangedFlag decide which of them
''' react to changes made by code.
''' </summary>
Public Class ThumbnailSetForm

    'データアクセス用変数
    Private _Thumbnail_Img As String
    Private _Thumbnail_LabelName As String
    Private _Thumbnail_LineNo As Integer
    ''' <summary>
    ''' Reset to False on every Load, so it is True only when OK closed this particular showing of
    ''' the form.
    ''' </summary>
    Private _OkBtnClickFlag As Boolean  'OKボタンクリック有無

    'プロジェクト設定
    Private ps As ProjectSetting

    'その他
    Private SelectedLabelIndex As Integer = -1  'LabelList上で現在選択されているアイテムを特定するための変数
    ''' <summary>
    ''' Stays False for the whole Load handler, so the TextChanged and ValueChanged handlers ignore
    ''' the control updates Load itself makes.
    ''' </summary>
    Private ShownFormFlag As Boolean = False    'フォームが正常にロードされているか否か
    ''' <summary>
    ''' TextChanged and the script-list double-click set it False while they write
    ''' Thumbnail_LineNoTxt.Value themselves, so ValueChanged does not reselect the script row
    ''' halfway through their work.
    ''' </summary>
    Private ValueChangedFlag As Boolean = True  'フォームロード時にコントロールのイベントを発生させないためのフラグ

#Region "プロパティ"
    ''' <summary>
    ''' Must be set before the form loads, since Load shows its file name; the image button
    ''' overwrites it as soon as a dialog is accepted, not only on OK.
    ''' </summary>
    Public Property Thumbnail_Img As String
        Get
            Return _Thumbnail_Img
        End Get
        Set(ByVal Value As String)
            _Thumbnail_Img = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by Load to preselect a label, and written back only by OkBtn_Click.
    ''' </summary>
    Public Property Thumbnail_LabelName As String
        Get
            Return _Thumbnail_LabelName
        End Get
        Set(ByVal Value As String)
            _Thumbnail_LabelName = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by Load as the initial line (1-based), and written back only by OkBtn_Click.
    ''' </summary>
    Public Property Thumbnail_LineNo As Integer
        Get
            Return _Thumbnail_LineNo
        End Get
        Set(ByVal value As Integer)
            _Thumbnail_LineNo = value
        End Set
    End Property

    Public ReadOnly Property OkBtnClickFlag As Boolean
        Get
            Return _OkBtnClickFlag
        End Get
    End Property
#End Region

#Region "フォームロード"
    ''' <summary>
    ''' The ProjectSetting supplies EventScript, which Load, GetLabeLineCount and LoadScriptLine all
    ''' parse, so it must be present before the form is shown.
    ''' </summary>
    Public Sub New(ByVal _ps As ProjectSetting)
        InitializeComponent()   'デザイナによる初期化処理

        'ProjectSettingの設定
        ps = _ps
    End Sub

    Private Sub ThumbnailSetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LabelName As String
        Dim ScriptStartIndex As Integer

        _OkBtnClickFlag = False

        Thumbnail_ImgTxt.Text = GetFileName(_Thumbnail_Img, True)

        Thumbnail_LabelNameTxt.Text = _Thumbnail_LabelName

        ' Maximum is raised first because a NumericUpDown rejects a Value above its Maximum.
        Thumbnail_LineNoTxt.Maximum = _Thumbnail_LineNo
        Thumbnail_LineNoTxt.Value = _Thumbnail_LineNo

        'Thumbnail_LabelListの設定
        Dim ES As String = ps.EventScript
        ' Splits the script on "$$" and keeps entries starting with "<label ", minus those 7
        ' characters and the final ">". For "<label A>$$x//y$$</label A>$$" only "A" is added;
        ' closing tags start with "</" and are skipped, and text after the last "$$" is ignored.
        Dim SetFlag As Boolean = False
        Thumbnail_LabelList.Items.Clear()
        While Not SetFlag
            ScriptStartIndex = ES.IndexOf("$$")
            If ScriptStartIndex > -1 Then
                LabelName = ES.Remove(ScriptStartIndex)
                ES = ES.Substring(ScriptStartIndex + 2)
                If LabelName.IndexOf("<label ") = 0 Then
                    LabelName = LabelName.Substring(7)
                    LabelName = LabelName.Remove(LabelName.Length - 1)
                    Thumbnail_LabelList.Items.Add(LabelName)
                End If
            Else
                SetFlag = True
            End If
        End While

        'Thumbmnailの内容に合わせて Thumbnail_LabelList、Thumbnail_LineNoTxt、Thumbnail_ScriptListを初期化
        If Not Thumbnail_LabelNameTxt.Text = "" Then
            'ラベル名の指定がある場合
            Dim ThumbnailLabelIndex As Integer = -1
            For I As Integer = 0 To Thumbnail_LabelList.Items.Count - 1
                If Thumbnail_LabelNameTxt.Text = CStr(Thumbnail_LabelList.Items(I)) Then
                    ThumbnailLabelIndex = I
                    Exit For
                End If
            Next
            ' Order matters here. Maximum is lowered to the label's line count before the label is
            ' selected, which pulls a too-large line number down (5 with a 3-line label becomes
            ' 3). Selecting the label then fires SelectedIndexChanged, which fills the script list
            ' and selects row Value-1, so the script text can be read straight after.
            If ThumbnailLabelIndex > -1 Then
                'Thumbnail_LabelNameTxt.Text内容がThumbnail_LabelListに含まれる場合

                'Thumbnail_LineNoTxtの初期化
                Thumbnail_LineNoTxt.Maximum = GetLabeLineCount(Thumbnail_LabelNameTxt.Text)

                'Thumbnail_LabelListの初期化
                Thumbnail_LabelList.SelectedIndex = ThumbnailLabelIndex

                'Thumbnail_ScriptTxtの初期化
                If Thumbnail_ScriptList.SelectedIndex > -1 Then
                    Thumbnail_ScriptTxt.Text = Thumbnail_ScriptList.Items(Thumbnail_ScriptList.SelectedIndex)
                End If

                ' Only a label found in the list enables editing and OK here; the other branch
                ' leaves both controls as they are.
                Thumbnail_ScriptEditField.Enabled = True
                OkBtn.Enabled = True
            Else
                'Thumbnail_LabelNameTxt.Text内容がThumbnail_LabelListに含まれない場合

                'Thumbnail_LineNoTxtの初期化
                Thumbnail_LineNoTxt.Maximum = 1

                'Thumbnail_LabelListの初期化
                If Thumbnail_LabelList.Items.Count > 0 Then Thumbnail_LabelList.SelectedIndex = 0

                'メッセージを表示
                MessageBox.Show("指定されたラベルはリストに登録されていません", "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '実態はSelectedLabelIndexの値変更、事実上の初期化
            'Thumbnail_LabelList.SelectedIndexChangedで初期化処理が行なわれる。
        Else
            'ラベル名の指定が無い場合
            If Thumbnail_LabelList.Items.Count > 0 Then Thumbnail_LabelList.SelectedIndex = 0
        End If

        ' From here on, the TextChanged and ValueChanged handlers respond to the user.
        ShownFormFlag = True
    End Sub

    ''' <summary>
    ''' Returns how many lines LoadScriptLine will show for the label, so the line-number box and
    ''' the script list stay the same length.
    ''' </summary>
    Private Function GetLabeLineCount(ByVal LabelName As String) As Integer
        Dim EndFlag As Boolean
        Dim LabelStartScript As String  'ラベルの開始スクリプト
        Dim LabelEndScript As String    'ラベルの終了スクリプト
        Dim ScriptStartIndex As Integer
        Dim ScriptEndIndex As Integer
        Dim temp As String
        Dim count As Integer

        'Label内のスクリプト行数を抽出
        temp = ps.EventScript
        EndFlag = False
        count = 0

        ' A label block runs from "<label NAME>$$" to "</label NAME>$$"; only the text between
        ' them is counted.
        LabelStartScript = "<label " & LabelName & ">$$"
        LabelEndScript = "</label " & LabelName & ">$$"

        ScriptStartIndex = temp.IndexOf(LabelStartScript)
        temp = temp.Substring(ScriptStartIndex + LabelStartScript.Length)
        ScriptEndIndex = temp.IndexOf(LabelEndScript)
        temp = temp.Remove(ScriptEndIndex)

        While Not EndFlag
            ScriptStartIndex = temp.IndexOf("$$")
            If ScriptStartIndex > -1 Then
                count += 1

                ' Voice-playback lines are left out when MainForm.ActivationFlag is False, the
                ' same rule LoadScriptLine applies. With the flag False, text, voice and choice
                ' lines count as 2.
                If MainForm.ActivationFlag = False Then
                    'スクリプトの読み込み設定がfalseの場合
                    Dim ScriptEntry As String = temp.Remove(ScriptStartIndex)
                    Dim SepIndex As Integer = ScriptEntry.IndexOf("//")
                    Dim CommandWord As String = ScriptEntry.Remove(SepIndex)

                    If CommandWord = "【音声再生】" Then
                        count -= 1
                    End If
                End If

                temp = temp.Substring(ScriptStartIndex + 2)
            Else
                EndFlag = True
            End If
        End While

        ' An empty label still yields 1, so the box keeps a usable maximum.
        If count > 0 Then
            Return count
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' The guard skips reloading when the same index is set again, so the script list and its
    ''' selection are rebuilt only when the label really changes.
    ''' </summary>
    Private Sub Thumbnail_LabelList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Thumbnail_LabelList.SelectedIndexChanged
        If Not SelectedLabelIndex = Thumbnail_LabelList.SelectedIndex Then
            SelectedLabelIndex = Thumbnail_LabelList.SelectedIndex

            'Thumbnail_ScriptListの初期化
            Thumbnail_ScriptList.Items.Clear()
            LoadScriptLine(CStr(Thumbnail_LabelList.Items(SelectedLabelIndex)))
            If Thumbnail_ScriptList.Items.Count > 0 Then
                ' Only the label named in Thumbnail_LabelNameTxt reuses the chosen line number;
                ' any other label starts on its first line.
                If CStr(Thumbnail_LabelList.Items(SelectedLabelIndex)) = Thumbnail_LabelNameTxt.Text Then
                    '指定されたLabel内にある場合
                    Thumbnail_ScriptList.SelectedIndex = Convert.ToInt32(Thumbnail_LineNoTxt.Value) - 1
                Else
                    '指定されたLabel内ではない場合
                    Thumbnail_ScriptList.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one display row per "$$" entry inside the label block, each row shown as command word,
    ''' "//" and shortened arguments.
    ''' </summary>
    Private Sub LoadScriptLine(ByVal LabelName As String)
        Dim EndFlag As Boolean
        Dim LabelStartScript As String  'ラベルの開始スクリプト
        Dim LabelEndScript As String    'ラベルの終了スクリプト
        Dim ScriptStartIndex As Integer
        Dim ScriptEndIndex As Integer
        Dim temp As String

        temp = ps.EventScript

        EndFlag = False

        LabelStartScript = "<label " & LabelName & ">$$"
        LabelEndScript = "</label " & LabelName & ">$$"

        ScriptStartIndex = temp.IndexOf(LabelStartScript)
        temp = temp.Substring(ScriptStartIndex + LabelStartScript.Length)
        ScriptEndIndex = temp.IndexOf(LabelEndScript)
        temp = temp.Remove(ScriptEndIndex)

        While Not EndFlag
            ScriptStartIndex = temp.IndexOf("$$")
            If ScriptStartIndex > -1 Then
                Dim ScriptEntry As String = temp.Remove(ScriptStartIndex)
                Dim SepIndex As Integer = ScriptEntry.IndexOf("//")
                Dim CommandWord As String = ScriptEntry.Remove(SepIndex)

                ' These commands are listed as written, with their arguments.
                If CommandWord = "【クリック待ち】" Or CommandWord = "【テキスト表示】" Or CommandWord = "【選択肢表示】" Or CommandWord = "【処理停止 ※おまけ用】" Then
                    'これらのスクリプトはそのまま読み込む
                    Thumbnail_ScriptList.Items.Add(ScriptEntry)
                Else
                    If CommandWord = "【音声再生】" Then
                        '実行設定がfalseの場合、音声再生を除外
                        If MainForm.ActivationFlag Then
                            ' Voice lines appear only when MainForm.ActivationFlag is True, and
                            ' show just the sound's file name.
                            ScriptEntry = CommandWord & "//" & GetFileName(ScriptEntry.Substring(SepIndex + 2))
                            Thumbnail_ScriptList.Items.Add(ScriptEntry)
                        End If
                    ElseIf CommandWord = "【立ち絵表示】" Then
                        ' The text after the last comma is the position code. "img\a.png,true,1"
                        ' becomes "【立ち絵表示】//a.png,左". Without a comma, CommaIndex is -1, the whole
                        ' argument is tested as a position and nothing is cut off.
                        ScriptEntry = ScriptEntry.Substring(SepIndex + 2)
                        Dim ScriptArg As String = ""
                        Dim CommaIndex As Integer = ScriptEntry.LastIndexOf(",")
                        Dim ImagePos As String = ScriptEntry.Substring(CommaIndex + 1)
                        If ImagePos = "0" Then
                            ScriptArg = ",中央"
                        ElseIf ImagePos = "1" Then
                            ScriptArg = ",左"
                        ElseIf ImagePos = "2" Then
                            ScriptArg = ",右"
                        End If
                        If CommaIndex > -1 Then ScriptEntry = ScriptEntry.Remove(CommaIndex)
                        ScriptEntry = CommandWord & "//" & GetFileName(ScriptEntry) & ScriptArg
                        Thumbnail_ScriptList.Items.Add(ScriptEntry)
                    ElseIf CommandWord = "【立ち絵削除】" Then
                        ' A position other than 0, 1 or 2 is shown as written, so the row still
                        ' counts as a line.
                        Dim ImagePos As String = ScriptEntry.Substring(SepIndex + 2)
                        If ImagePos = "0" Then
                            Thumbnail_ScriptList.Items.Add(CommandWord + "//中央")
                        ElseIf ImagePos = "1" Then
                            Thumbnail_ScriptList.Items.Add(CommandWord + "//左")
                        ElseIf ImagePos = "2" Then
                            Thumbnail_ScriptList.Items.Add(CommandWord + "//右")
                        Else
                            Thumbnail_ScriptList.Items.Add(ScriptEntry)
                        End If
                    Else
                        ' Any other command keeps only the file name of its argument.
                        ScriptEntry = ScriptEntry.Substring(SepIndex + 2)
                        ScriptEntry = CommandWord & "//" & GetFileName(ScriptEntry)
                        Thumbnail_ScriptList.Items.Add(ScriptEntry)
                    End If
                End If

                ' Skips past this entry's "$$" to the next entry.
                temp = temp.Substring(ScriptStartIndex + 2)
            Else
                EndFlag = True
            End If
        End While
    End Sub

    '//パス中のファイル名を抽出する
    Public Shared Function GetFileName(ByVal FilePath As String, Optional ByVal TransparentInfoDel As Boolean = True) As String
        ' In VB, Nothing compares equal to "", so a null path falls through and is returned
        ' unchanged, as is the literal text "Nothing".
        If Not FilePath = "Nothing" And Not FilePath = "" Then
            'ファイルパスリストからファイル名のみを取り出す
            Dim TempString As String
            If TransparentInfoDel Then
                'TransParentInfoを削除してTempStringに格納
                Dim TransparentInfoIndex As Integer = FilePath.LastIndexOf(",true")
                If TransparentInfoIndex > -1 Then
                    TempString = FilePath.Remove(TransparentInfoIndex)
                Else
                    TempString = FilePath
                End If
            Else
                TempString = FilePath
            End If
            ' Cuts at the last "\" or "/": "img\bg.png,true" gives "bg.png". With no separator the
            ' index is -1 and the whole string is kept.
            Dim SlashIndex As Integer = TempString.LastIndexOfAny("\/".ToCharArray())
            Return TempString.Substring(SlashIndex + 1)
        End If

        Return FilePath
    End Function
#End Region

#Region "各種設定ボタン"
    ''' <summary>
    ''' The chosen path is stored in _Thumbnail_Img as soon as the image dialog is accepted, so it
    ''' stays changed even if this form is then cancelled.
    ''' </summary>
    Private Sub Thumbnail_ImgSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Thumbnail_ImgSetBtn.Click
        'フィルタの設定
        Dim ImageSetForm As New ImageSetForm(0, False, "JPEG(*.jpg;*.jpeg)|*.jpg;*.jpeg|GIF(*.gif)|*.gif|PNG(*.png)|*.png|ﾋﾞｯﾄﾏｯﾌﾟ(*.bmp)|*.bmp|すべてのファイル|*.jpg;*.jpeg;*.gif;*.png;*.bmp")

        'データアクセス
        ImageSetForm.FilePath = _Thumbnail_Img
        ImageSetForm.ShowDialog()

        ' A cancelled image dialog leaves the current path and its display untouched.
        If ImageSetForm.OkBtnClickFlag Then
            _Thumbnail_Img = ImageSetForm.FilePath
            Thumbnail_ImgTxt.Text = ThumbnailSetForm.GetFileName(_Thumbnail_Img, True)
        End If

        'ダイアログの開放
        ImageSetForm.Dispose()
    End Sub

    ''' <summary>
    ''' Copying the label name into the text box hands all updating to the TextChanged handler.
    ''' </summary>
    Private Sub Thumbnail_LabelList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Thumbnail_LabelList.DoubleClick
        If SelectedLabelIndex > -1 Then Thumbnail_LabelNameTxt.Text = Thumbnail_LabelList.Items(SelectedLabelIndex)
    End Sub

    ''' <summary>
    ''' Keeps the label list, line box, script text and OK button in step with a typed or copied
    ''' label name.
    ''' </summary>
    Private Sub Thumbnail_LabelNameTxt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Thumbnail_LabelNameTxt.TextChanged
        If ShownFormFlag Then

            ' Suppresses ValueChanged while this handler sets the line number itself.
            ValueChangedFlag = False

            ' The name matches the label already shown, so the loaded script list gives the line
            ' count and the selected row without reparsing the script.
            If SelectedLabelIndex > -1 AndAlso Thumbnail_LabelNameTxt.Text = CStr(Thumbnail_LabelList.Items(SelectedLabelIndex)) Then
                'キーから表示中のラベル名と一致する名前に書き換えられた場合
                'Thumbnail_LineNoTxtの設定
                If Thumbnail_ScriptList.Items.Count > 0 Then
                    Thumbnail_LineNoTxt.Maximum = Thumbnail_ScriptList.Items.Count

                Else
                    Thumbnail_LineNoTxt.Maximum = 1
                End If

                If Thumbnail_ScriptList.SelectedIndex > -1 Then
                    Thumbnail_LineNoTxt.Value = Thumbnail_ScriptList.SelectedIndex + 1
                    Thumbnail_ScriptTxt.Text = Thumbnail_ScriptList.Items(Thumbnail_ScriptList.SelectedIndex)
                Else
                    Thumbnail_LineNoTxt.Value = 1
                    Thumbnail_ScriptTxt.Text = ""
                End If

                Thumbnail_ScriptEditField.Enabled = True
                OkBtn.Enabled = True
            Else
                '表示中のラベル名を除外する名前に書き換えられた場合
                Dim ThumbnailLabelIndex As Integer = -1

                For I As Integer = 0 To Thumbnail_LabelList.Items.Count - 1
                    If Thumbnail_LabelNameTxt.Text = CStr(Thumbnail_LabelList.Items(I)) Then
                        ThumbnailLabelIndex = I
                        Exit For
                    End If
                Next

                ' Value is set to 1 before the label is selected, so the SelectedIndexChanged it
                ' fires, seeing a matching name, selects row 0.
                If ThumbnailLabelIndex > -1 Then
                    'Thumbnail_LabelNameTxt.Text内容がThumbnail_LabelListに含まれる場合
                    '変更されたラベル名に更新
                    'Thumbnail_LineNoTxtの設定
                    Thumbnail_LineNoTxt.Maximum = GetLabeLineCount(Thumbnail_LabelNameTxt.Text)
                    Thumbnail_LineNoTxt.Value = 1

                    'Thumbnail_LabelListの設定
                    Thumbnail_LabelList.SelectedIndex = ThumbnailLabelIndex

                    'Thumbnail_ScriptTxtの設定
                    If Thumbnail_ScriptList.SelectedIndex > -1 Then
                        Thumbnail_ScriptTxt.Text = Thumbnail_ScriptList.Items(Thumbnail_ScriptList.SelectedIndex)
                    Else
                        Thumbnail_ScriptTxt.Text = ""
                    End If

                    Thumbnail_ScriptEditField.Enabled = True
                    OkBtn.Enabled = True
                Else
                    'Thumbnail_LabelNameTxt.Text内容がThumbnail_LabelListに含まれない場合
                    Thumbnail_LineNoTxt.Maximum = 1
                    Thumbnail_LineNoTxt.Value = 1
                    Thumbnail_ScriptTxt.Text = ""
                    ' An unknown label blocks both editing and OK, so OK never returns a name
                    ' missing from the list.
                    Thumbnail_ScriptEditField.Enabled = False
                    OkBtn.Enabled = False
                End If
            End If

            ' Re-enabled only after every programmatic change above is done.
            ValueChangedFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a script row makes it the chosen line for the label shown.
    ''' </summary>
    Private Sub Thumbnail_ScriptList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Thumbnail_ScriptList.DoubleClick
        'スクリプトリストダブルクリック時の処理
        If Thumbnail_ScriptList.SelectedIndex > -1 Then
            ' If the typed name names another label, copying the shown label into it lets
            ' TextChanged take the line number from the selected row.
            If Not Thumbnail_LabelNameTxt.Text = CStr(Thumbnail_LabelList.Items(SelectedLabelIndex)) Then
                Thumbnail_LabelNameTxt.Text = Thumbnail_LabelList.Items(SelectedLabelIndex)
            Else
                ' ValueChanged is held off so it does not reselect the row that was just clicked.
                ValueChangedFlag = False
                Thumbnail_LineNoTxt.Value = Thumbnail_ScriptList.SelectedIndex + 1
                Thumbnail_ScriptTxt.Text = Thumbnail_ScriptList.Items(Thumbnail_ScriptList.SelectedIndex)
                ValueChangedFlag = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the selected script row in step with the line number the user sets.
    ''' </summary>
    Private Sub Thumbnail_LineNoTxt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Thumbnail_LineNoTxt.ValueChanged
        If ShownFormFlag And ValueChangedFlag Then
            ' The name matches the shown label, so line N selects row N-1 directly.
            If Thumbnail_LabelNameTxt.Text = CStr(Thumbnail_LabelList.Items(SelectedLabelIndex)) Then
                'キーが何も押されていない場合においてValueが変更されたとき
                Thumbnail_ScriptList.SelectedIndex = Convert.ToInt32(Thumbnail_LineNoTxt.Value) - 1
                Thumbnail_ScriptTxt.Text = Thumbnail_ScriptList.Items(Thumbnail_ScriptList.SelectedIndex)
            Else
                '一度でもキーが押された状態でValueが変更されたとき
                'Thumbnail_LabelListのItemの中に現在表示されていない名前が含まれているか確認
                'あれば変更
                For I As Integer = 0 To Thumbnail_LabelList.Items.Count - 1
                    ' Switching label here fires SelectedIndexChanged, which rebuilds the script
                    ' list before its text is read below.
                    If Thumbnail_LabelNameTxt.Text = CStr(Thumbnail_LabelList.Items(I)) Then
                        Thumbnail_LabelList.SelectedIndex = I
                        Exit For
                    End If
                Next
                Thumbnail_ScriptTxt.Text = Thumbnail_ScriptList.Items(Thumbnail_ScriptList.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only OK writes the label name and line number back, and sets the flag the caller checks.
    ''' </summary>
    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        _Thumbnail_LabelName = Thumbnail_LabelNameTxt.Text
        _Thumbnail_LineNo = Convert.ToInt32(Thumbnail_LineNoTxt.Value)
        _OkBtnClickFlag = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without touching the label properties; OkBtnClickFlag stays False from Load.
    ''' </summary>
    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub
#End Region
End Class
