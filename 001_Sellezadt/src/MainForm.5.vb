Partial Public Class MainForm

    'タイトル画面タブ (issue 7)

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetTittleCtrl()
    End Sub

    ''' <summary>
    ''' 音量・メッセージ速度のトラックバーの値をpsに格納する（保存・ビルド前に呼ぶ）
    ''' </summary>
    Private Sub StoreTrackBarValue()
    End Sub

End Class
