''' <summary>
''' Asks the user for a license key and records whether it matched. The OK button is enabled only
''' while the text box holds text. On OK, PrimaryCode and SecondaryCode are concatenated and passed
''' through HexBinConvert.HexToString, and the result is compared with the typed text. A match sets
''' the flag and closes the form; a mismatch shows an error and keeps the form open. Cancel closes
''' without changing the flag. Callers read ActivationFlag and LicenseKey after the form closes.
''' </summary>
Public Class ActivationForm

    Private PrimaryCode As String = ""
    Private SecondaryCode As String = ""
    Private _ActivationFlag As Boolean

    'プロパティ
    ReadOnly Property ActivationFlag() As Boolean
        Get
            Return Me._ActivationFlag
        End Get
    End Property

    '------------------------------------------------------------------------------
    '関数名：LicenseKey
    '概要  ：ライセンスキーを返す
    '------------------------------------------------------------------------------
    ReadOnly Property LicenseKey() As String
        Get
            ' Returns only PrimaryCode, not the concatenation with SecondaryCode that OK checks
            ' against.
            Return PrimaryCode
        End Get
    End Property

    '------------------------------------------------------------------------------
    '関数名：ActivationForm_Load
    '概要  ：フォーム読み込み時の初期化
    '------------------------------------------------------------------------------
    Private Sub ActivationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every load, so a reused form instance starts unactivated until OK succeeds.
        Me._ActivationFlag = False
        OkBtn.Enabled = False
    End Sub

    '------------------------------------------------------------------------------
    '関数名：LicenseKeyTxt_TextChanged
    '概要  ：テキストボックスの文字数が０ならば、確定ボタンを押せなくする
    '------------------------------------------------------------------------------
    Private Sub LicenseKeyTxt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseKeyTxt.TextChanged
        If LicenseKeyTxt.Text <> "" Then
            OkBtn.Enabled = True
        Else
            OkBtn.Enabled = False
        End If
    End Sub

    '------------------------------------------------------------------------------
    '関数名：OkBtn_Click
    '概要  ：キーが一致していれば、認証フラグをTrueに変更する
    '------------------------------------------------------------------------------
    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        ' The user must type the converted text, not the raw codes, because the comparison is
        ' against HexToString's output.
        If HexBinConvert.HexToString(PrimaryCode + SecondaryCode) = LicenseKeyTxt.Text Then
            Me._ActivationFlag = True
            Me.Close()
        Else
            MessageBox.Show("ライセンスキーの入力が正しくありません", "認証エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    '------------------------------------------------------------------------------
    '関数名：CancelBtn_Click
    '概要  ：キャンセルが選択された場合は、認証フラグをFalseのままで終了する
    '------------------------------------------------------------------------------
    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        ' The flag stays False as set in Load. Closing through the window frame also leaves it
        ' False.
        Me.Close()
    End Sub
End Class
