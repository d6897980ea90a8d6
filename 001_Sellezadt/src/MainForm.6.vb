Partial Public Class MainForm

    'ゲーム画面タブ・共通設定 (issue 8)

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetGameCtrl()
    End Sub

End Class
