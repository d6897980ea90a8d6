Partial Public Class MainForm

    'スタッフロールタブ (issue 11)

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetStaffrollCtrl()
    End Sub

End Class
