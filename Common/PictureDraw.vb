''' <summary>
''' PictureDrawの共用部分（プレイヤーとエディタの両方でコンパイルされる）：画像ファイルの描画と画像効果
''' </summary>
Partial Public Class PictureDraw

    ''' <summary>
    ''' 画像ファイルを p の大きさに引き伸ばして g に描く（TransParentFlag なら左上の色を透過）
    ''' </summary>
    Private Shared Sub DrawPictureFile(ByVal g As Graphics, ByVal p As PictureBox, ByVal FilePath As String, ByVal TransParentFlag As Boolean)
        ' The bytes are read into memory first, so no handle on the file stays open while the
        ' bitmap is used.
        Dim DrawBmp As Bitmap = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(FilePath)))
        If TransParentFlag Then
            ' Every pixel sharing the top-left pixel's color becomes transparent.
            DrawBmp.MakeTransparent(DrawBmp.GetPixel(0, 0))
        End If
        g.DrawImage(DrawBmp, 0, 0, p.Width, p.Height)
        DrawBmp.Dispose()
    End Sub

    ''' <summary>
    ''' 画像をモノトーン素描き調にする
    ''' </summary>
    Public Shared Function MonotoneEffect(ByVal OrgImg As Image, ByVal EffectMode As Byte) As Bitmap

        Dim DrawImg As New Bitmap(OrgImg.Width, OrgImg.Height)
        Dim g As Graphics = Graphics.FromImage(DrawImg)

        Dim ia As New System.Drawing.Imaging.ImageAttributes

        ' GDI+ treats each pixel as a row vector, so in MatrixXY X is the input channel and Y the
        ' output channel (0 red, 1 green, 2 blue, 3 alpha); Matrix33 keeps alpha and Matrix44
        ' stays 1.
        Dim cm As New Imaging.ColorMatrix
        If EffectMode = 0 Then
            ' Each output channel is 0.4 × (R + G + B): mid-gray 128 gives 154, and white gives
            ' 306, clamped to 255.
            cm.Matrix00 = 0.4F
            cm.Matrix01 = 0.4F
            cm.Matrix02 = 0.4F
            cm.Matrix10 = 0.4F
            cm.Matrix11 = 0.4F
            cm.Matrix12 = 0.4F
            cm.Matrix20 = 0.4F
            cm.Matrix21 = 0.4F
            cm.Matrix22 = 0.4F
            cm.Matrix33 = 1
            cm.Matrix44 = 1
        Else
            ' Output red is 0.393R + 0.769G + 0.189B, and likewise per column; white becomes 255,
            ' 255, 239 after clamping.
            cm.Matrix00 = 0.393F
            cm.Matrix01 = 0.349F
            cm.Matrix02 = 0.272F
            cm.Matrix10 = 0.769F
            cm.Matrix11 = 0.686F
            cm.Matrix12 = 0.534F
            cm.Matrix20 = 0.189F
            cm.Matrix21 = 0.168F
            cm.Matrix22 = 0.131F
            cm.Matrix33 = 1
            cm.Matrix44 = 1
        End If

        ia.SetColorMatrix(cm)
        g.DrawImage(OrgImg, New Rectangle(New Point(), OrgImg.Size), _
        0, 0, OrgImg.Width, OrgImg.Height, GraphicsUnit.Pixel, ia)

        Return DrawImg

    End Function

    ''' <summary>
    ''' 現在描画されている画像をフェードアウトする
    ''' </summary>
    Public Shared Sub FadeOut(ByVal p As PictureBox, ByVal FadedImg As Image, ByVal FadedMode As Short)

        Dim g As Graphics = p.CreateGraphics
        Dim p_Width As Integer = p.Width
        Dim p_Height As Integer = p.Height

        ' DrawFadedPic is the same object as FadedImg, so the caller's image is disposed at the
        ' end and cannot be used afterwards.
        Dim DrawFadedPic As Image = FadedImg

        ' Ten frames, alpha 0.9 down to 0.0, 50 ms apart, run on the calling thread; the last
        ' frame shows only the background.
        For i As Integer = 9 To 0 Step -1
            Console.WriteLine(i * 0.1F)
            DrawFadedImage(g, DrawFadedPic, i * 0.1F, p_Width, p_Height, FadedImg, FadedMode)

            System.Threading.Thread.Sleep(50)
        Next

        DrawFadedPic.Dispose()
        g.Dispose()

    End Sub
    Public Shared Sub DrawFadedImage(ByVal g As Graphics, ByVal img As Image, ByVal alpha As Single, ByVal p_Width As Integer, ByVal p_Height As Integer, ByVal FadedImg As Image, ByVal FadedMode As Short)
        Dim Tmpbmp As New Bitmap(p_Width, p_Height)
        Dim TmpGraphics As Graphics = Graphics.FromImage(Tmpbmp)

        ' Mode 0 fades toward the mode-1 MonotoneEffect version of FadedImg; any other mode fades
        ' toward black.
        If FadedMode = 0 Then
            '通常のフェードアウト
            TmpGraphics.DrawImage(MonotoneEffect(FadedImg, 1), 0, 0, p_Width, p_Height)
        Else
            '黒くなるフェードアウト
            TmpGraphics.Clear(Color.Black)
        End If

        Dim cm As New Imaging.ColorMatrix
        cm.Matrix00 = 1
        cm.Matrix11 = 1
        cm.Matrix22 = 1
        ' Only alpha is scaled, so img is blended over that background: at 0.3 an opaque pixel is
        ' 30% image and 70% background.
        cm.Matrix33 = alpha
        cm.Matrix44 = 1

        Dim ia As New System.Drawing.Imaging.ImageAttributes
        ia.SetColorMatrix(cm)

        TmpGraphics.DrawImage(img, New Rectangle(0, 0, p_Width, p_Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)

        g.DrawImage(Tmpbmp, 0, 0)

        TmpGraphics.Dispose()
        Tmpbmp.Dispose()

    End Sub

    ''' <summary>
    ''' 背景を黒で塗り潰す
    ''' </summary>
    Public Shared Sub DrawBackColor(ByVal p As PictureBox)

        p.Image = New Bitmap(p.Width, p.Height)
        Dim g As Graphics = Graphics.FromImage(p.Image)
        Dim targetRect As New RectangleF(0, 0, p.Width, p.Height)
        g.FillRectangle(Brushes.Black, targetRect)
        g.Dispose()

    End Sub

    ''' <summary>
    ''' 図形ハメコミ処理
    ''' </summary>
    ''' <param name="p"></param>
    ''' <param name="Img"></param>
    ''' <param name="TempImg"></param>
    ''' <remarks></remarks>
    Public Shared Sub CompoundPic(ByVal p As PictureBox, ByVal Img As Image, ByVal TempImg As Image)

        p.Refresh()

        'ビットマップイメージ定義/PictureBoxオブジェクトに登録
        p.Image = New Bitmap(p.Width, p.Height)

        '合成用オブジェクトグラフィック作成
        Dim tg As Graphics
        tg = Graphics.FromImage(p.Image)

        ' The source rectangle sits at the box's Left and Top, so TempImg is read in its
        ' container's coordinates: a 200x150 box at (100, 50) copies pixels 100–299 by 50–199, and
        ' Img is then stretched over it.
        Dim rect As New System.Drawing.Rectangle(p.Left, p.Top, p.Width, p.Height)

        '背景の該当部分を描画
        tg.DrawImage(TempImg, 0, 0, rect, GraphicsUnit.Pixel)

        'ビットマップデータ合成
        tg.DrawImage(Img, 0, 0, p.Width, p.Height)

        'リソース解放
        tg.Dispose()

    End Sub

End Class
