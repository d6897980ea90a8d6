''' <summary>
''' Dialog for entering a label name, with the mode passed to the constructor and a starting name
''' set through LabelName before showing. OK first checks the text for reserved character sequences,
''' then compares it with the items of MainForm.LabelList so that two labels cannot share a name.
''' Only when both checks pass does it store the text in LabelName, set OkBtnClickFlag and close.
''' After a failed check the form stays open and LabelName keeps its old value. The caller reads
''' OkBtnClickFlag to tell an accepted name from a cancel.
''' </summary>
Public Class LabelNameEditForm
    'ラベル名 戻り値
    Private _LabelName As String
    'ラベル名 プロパティ
    Public Property LabelName() As String
        Get
            Return _LabelName
        End Get
        Set(ByVal Value As String)
            _LabelName = Value
        End Set
    End Property

    'OKボタン押下フラグ 戻り値
    Private _OkBtnClickFlag As Boolean
    'OKボタン押下フラグ プロパティ
    Public ReadOnly Property OkBtnClickFlag() As Boolean
        Get
            ' Load resets this to False, so closing by Cancel or the close box leaves it False.
            Return _OkBtnClickFlag
        End Get
    End Property

    'システムコール用フラグ
    Private sMode As Int16
    '****************************************************************************
    'ラベル名設定ウインドウ表示用
    '****************************************************************************
    Public Sub New(ByVal _sMode As Int16)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        sMode = _sMode
    End Sub

    '****************************************************************************
    'ロード
    '****************************************************************************
    Private Sub LabelEditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'OKボタン押下フラグ初期化
        _OkBtnClickFlag = False

        'ラベル名を表示
        LabelNameTxt.Text = _LabelName
    End Sub

    '****************************************************************************
    'テキスト入力
    '****************************************************************************
    Private Sub LabelNameTxt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelNameTxt.TextChanged
        ' An empty box disables OK, so an empty name can never reach the checks in OkBtn_Click.
        If LabelNameTxt.Text = "" Then
            OkBtn.Enabled = False
        Else
            OkBtn.Enabled = True
        End If
    End Sub

    '****************************************************************************
    'OKボタンクリック
    '****************************************************************************
    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        'フラグ定義
        Dim NameFlg As Boolean = False

        '使用不可な不正条件文字列チェック
        Dim WrongTerm As String = ""
        ' Each sequence found appends its bracketed form, so one warning lists every offender; for
        ' example "a $$ b Or c" builds "【$$】【 Or 】". The search is case-sensitive, so " or "
        ' passes.
        If LabelNameTxt.Text.IndexOf("$$") > -1 Then WrongTerm &= "【$$】"
        If LabelNameTxt.Text.IndexOf(">,<") > -1 Then WrongTerm &= "【>,<】"
        If LabelNameTxt.Text.IndexOf(" :") > -1 Then WrongTerm &= "【 :】"
        If LabelNameTxt.Text.IndexOf(" And ") > -1 Then WrongTerm &= "【 And 】"
        If LabelNameTxt.Text.IndexOf(" Or ") > -1 Then WrongTerm &= "【 Or 】"

        '不正な文字列を検出した場合
        If WrongTerm <> "" Then
            'エラーメッセージを表示
            MessageBox.Show("ラベル名に使用不可の並び文字" & WrongTerm & "が含まれています", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The flag does not skip the duplicate check below, so a single click can show both
            ' warnings.
            NameFlg = True
        End If

        '同一ラベル名検索用カウンタを初期化
        Dim i As Integer = 0
        '指定ラベル名の重複チェック
        For i = 0 To MainForm.LabelList.Items.Count - 1
            ' Each list item is turned into a string and compared with the typed text.
            If LabelNameTxt.Text = CStr(MainForm.LabelList.Items(i)) Then
                If sMode = 1 Then
                    ' In mode 1 a match at the selected row is ignored, so an entry may keep its
                    ' own name. With items A, B, C and B selected (index 1), "B" is accepted but
                    ' "C" is rejected. Any other mode rejects every match.
                    If i <> MainForm.LabelList.SelectedIndex Then
                        'エラーメッセージを表示
                        MessageBox.Show("このラベル名は既に使用されています" & vbCrLf & "同一イベント内で同じラベル名を使用する事は出来ません", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        'ラベル名が使用済みの場合、フラグを立てる
                        NameFlg = True
                        ' Leaving at the first clash keeps the user to a single duplicate warning.
                        Exit For
                    End If
                Else
                    'エラーメッセージを表示
                    MessageBox.Show("このラベル名は既に使用されています" & vbCrLf & "同一イベント内で同じラベル名を使用する事は出来ません", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    'ラベル名が使用済みの場合、フラグを立てる
                    NameFlg = True
                    Exit For
                End If
            End If
        Next

        '問題がなければフォームを閉じる
        If NameFlg = False Then
            'ラベル名を保存
            _LabelName = LabelNameTxt.Text
            'OKボタンが押されたフラグを立てる
            _OkBtnClickFlag = True

            'フォームを閉じる
            Me.Close()
        End If
    End Sub

    '****************************************************************************
    'キャンセルボタンクリック
    '****************************************************************************
    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        'フォームを閉じる
        Me.Close()
    End Sub
End Class
