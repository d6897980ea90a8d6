Partial Public Class MainForm

    'タイトル画面タブ (issue 7)

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetTittleCtrl()
    End Sub

End Class
