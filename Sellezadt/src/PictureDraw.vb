''' <summary>
''' 画像描画（エディタのプレビュー用）
''' </summary>
Partial Public Class PictureDraw

    ''' <summary>
    ''' プロジェクトに設定された画像パス（",true"で透過）をPictureBoxに読み込みます．"Nothing"なら空にします
    ''' </summary>
    Public Shared Sub PrevLoadPicture(ByVal p As PictureBox, ByVal FilePath As String)

        p.Refresh()
        ' A blank bitmap the size of the box replaces the old image first, so "Nothing" or a
        ' failed load leaves an empty picture.
        p.Image = New Bitmap(p.Width, p.Height)
        If FilePath = "Nothing" Then Exit Sub

        Dim TransParentFlag As Boolean = False
        ' 立ち絵の位置（"a.png,true,2"の",2"）も",true"と共に除く
        Dim i As Integer = FilePath.LastIndexOf(",true")
        If i > -1 Then
            ' Remove(i) drops everything from ",true" on, for example "a.png,true,2" gives i = 5
            ' and the path "a.png".
            FilePath = FilePath.Remove(i)
            TransParentFlag = True
        End If

        Dim g As Graphics = Graphics.FromImage(p.Image)
        Try
            DrawPictureFile(g, p, FilePath, TransParentFlag)
        Catch ex As Exception
            ' Any failure while drawing shows only the file name and keeps the blank bitmap.
            MessageBox.Show("指定ファイル（" & ThumbnailSetForm.GetFileName(FilePath) & "）を表示できません" & vbCrLf & "ファイルは有効なイメージファイルではありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The Graphics is released on both the success and the error path.
        g.Dispose()

    End Sub

End Class
