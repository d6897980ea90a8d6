''' <summary>
''' Loads the form's own icon at the picture box's size, turns it into a 32 by 32 bitmap shown in
''' that box, and closes the form when OK is clicked.
''' </summary>
Public Class VerInfoForm

    Private Sub VerInfoForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'アイコンを取得する
        Dim ic As New Icon(Me.Icon, Me.IconPic.Width, Me.IconPic.Height)
        'アイコンをビットマップに変換する
        Me.IconPic.Image = New Bitmap(ic.ToBitmap, 32, 32)

    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Me.Close()
    End Sub
End Class
