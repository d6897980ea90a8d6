''' <summary>
''' Lets the user pick one of three positions, coded "0" for centre, "1" for left and "2" for right.
''' The caller sets StandPos before showing the form, and Load checks the matching radio button. OK
''' writes the checked choice back to StandPos and sets OkBtnClickFlag. Cancel closes without
''' touching StandPos, so the caller should read StandPos only when OkBtnClickFlag is True.
''' </summary>
Public Class ImgDeleteSetForm
    '立ち位置 戻り値
    Private _StandPos As String
    '立ち位置 プロパティ
    Public Property StandPos() As String
        Get
            Return _StandPos
        End Get
        Set(ByVal Value As String)
            _StandPos = Value
        End Set
    End Property

    'OKボタン押下フラグ 戻り値
    Private _OkBtnClickFlag As Boolean
    'OKボタン押下フラグ プロパティ
    Public ReadOnly Property OkBtnClickFlag() As Boolean
        Get
            ' Load resets this to False, so it stays False when the form is closed by Cancel or by
            ' the window's close box.
            Return _OkBtnClickFlag
        End Get
    End Property

    '****************************************************************************
    'ロード
    '****************************************************************************
    Private Sub ImgDeleteSetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'OKボタン押下フラグ初期化
        _OkBtnClickFlag = False

        '前回の選択を表示
        Select Case _StandPos
            ' Any other value, including Nothing, matches no case and leaves the radio buttons at
            ' their designer defaults.
            Case "0"
                CenterPos.Checked = True
            Case "1"
                LeftPos.Checked = True
            Case "2"
                RightPos.Checked = True
        End Select
    End Sub

    '****************************************************************************
    'OKボタンクリック
    '****************************************************************************
    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        '選択された立ち位置を保存
        If CenterPos.Checked = True Then
            _StandPos = "0"
        ElseIf LeftPos.Checked = True Then
            _StandPos = "1"
        Else
            ' This Else catches every state where neither centre nor left is checked, so "2" is
            ' stored even if RightPos is unchecked too.
            _StandPos = "2"
        End If

        'OKボタンが押されたフラグを立てる
        _OkBtnClickFlag = True

        'フォームを閉じる
        Me.Close()
    End Sub

    '****************************************************************************
    'キャンセルボタンクリック
    '****************************************************************************
    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        'フォームを閉じる
        Me.Close()
    End Sub

End Class
