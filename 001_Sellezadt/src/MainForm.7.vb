Partial Public Class MainForm

    'イベント作成タブ (issue 9)

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetEventCtrl()
    End Sub

End Class
