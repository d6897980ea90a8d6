' Loads an image file into a PictureBox by first replacing the box's image with a blank bitmap the
' size of the box. It then decrypts the named file from the data folder's Img subfolder, draws the
' restored copy from the temp folder onto that bitmap, and deletes the copy. It returns True only
' when drawing succeeds. For the name "Nothing", or after any exception (which also shows an error
' box), it returns False.
Partial Public Class PictureDraw

    ''' <summary>
    ''' 指定したPictureBoxオブジェクトに画像を読み込みます．
    ''' </summary>
    Public Shared Function LoadPicture(ByVal p As PictureBox, ByVal FileName As String) As Boolean

        p.Refresh()
        ' The old image is replaced before any file check, so the box ends up blank even when the
        ' name is "Nothing" or loading fails.
        p.Image = New Bitmap(p.Width, p.Height)
        Dim g As Graphics = Graphics.FromImage(p.Image)

        '不透明度考慮付き画像読み込み
        If FileName <> "Nothing" Then
            Dim i As Integer
            Dim TransParentFlag As Boolean = False
            ' A ",true" suffix switches on transparency. For example, "bg.png,true" gives i = 6,
            ' FileName "bg.png" and a True flag. Remove(i) also drops any text after the suffix.
            i = FileName.LastIndexOf(",true")
            If i > -1 Then
                FileName = FileName.Remove(i)
                TransParentFlag = True
            End If

            Try
                '復号化
                Decryption(MainForm.DataFolderPath + "\Img", FileName, MainForm.CryptoKey)

                'ビットマップを生成し，描画を行う
                Dim RestoredFileName As String
                RestoredFileName = MainForm.TempFolderPath + "\" + FileName
                DrawPictureFile(g, p, RestoredFileName, TransParentFlag)
                My.Computer.FileSystem.DeleteFile(RestoredFileName)

                Return True
            Catch ex As Exception
                ' Removes a decrypted copy left behind by a failed draw, so plain image data is
                ' not kept in the temp folder.
                IO.File.Delete(MainForm.TempFolderPath + "\" + FileName)
                MessageBox.Show("指定ファイル（" + FileName + "）を表示できません" + vbCrLf + "ファイルは有効なイメージファイルではありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Finally
                g.Dispose()
            End Try

        Else
            g.Dispose()
            Return False
        End If
    End Function

End Class
