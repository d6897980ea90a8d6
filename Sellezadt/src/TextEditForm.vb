Public Class TextEditForm
    '●プロパティ
    '設定送信用文章
    Public Property WordText() As String
        Get
            Return _WordText
        End Get
        Set(ByVal Value As String)
            Me._WordText = Value
        End Set
    End Property
    Private _WordText As String
    'OKボタンが押されたか否か
    Public ReadOnly Property OkBtnClickFlag() As Boolean
        Get
            ' True only after OK with accepted text; the caller reads it after the form closes.
            Return _OkBtnClickFlag
        End Get
    End Property
    Private _OkBtnClickFlag As Boolean

    '●ロードイベント
    Private Sub TextEditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me._OkBtnClickFlag = False
        ' WordText must be set before the form loads, because Replace is called on it.
        Me.WordTxt.Text = Me._WordText.Replace("<br>", ControlChars.CrLf)
    End Sub

    '●完了ボタン押下時点でのメソッド
    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        '「$$」は使用できない
        If Me.WordTxt.Text.IndexOf("$$") > -1 Then
            ' The form stays open so the text can be corrected.
            MessageBox.Show("テキストに使用不可の並び文字【$$】が含まれています", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me._WordText = ReplaceCrLf(Me.WordTxt.Text)
            Me._OkBtnClickFlag = True
            Me.Close()
        End If
    End Sub

    Friend Shared Function ReplaceCrLf(ByVal s As String) As String
        ' Line breaks (Environment.NewLine: CrLf on Windows, Lf under Mono, whose TextBox ends typed
        ' lines with Lf) are converted before lone CR and LF are dropped. Dropping them first would
        ' lose every line break.
        s = s.Replace(Environment.NewLine, "<br>")
        s = s.Replace(ControlChars.Cr, "")
        s = s.Replace(ControlChars.Lf, "")
        Return s
    End Function

    'Cancelボタン押下時(表示してるだけのフォームなので、閉じるのみ)
    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
End Class
