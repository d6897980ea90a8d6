Partial Public Class MainForm

    'おまけ（アルバム）画面タブ (issue 10)

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetExtraCtrl()
    End Sub

End Class
