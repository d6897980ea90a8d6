''' <summary>
''' MsgDrawの共用部分（プレイヤーとエディタの両方でコンパイルされる）：折り返し・影付きの文字描画，1文字ずつの表示，選択肢の配置
''' </summary>
Partial Public Class MsgDraw

    ''' <summary>
    ''' Each tick redraws a longer prefix of MW_Str.
    ''' </summary>
    Public WithEvents DrawMsgTimer As Timer = New Timer

    Private MW_Str As String
    Private MW_Count As Integer
    Public MW_Drawing As Boolean = False
    ''' <summary>
    ''' When set, the next tick ends the reveal and draws the whole text at once.
    ''' </summary>
    Public MW_Cancel As Boolean

    Private TempMsgWndPic As PictureBox
    Private FramePic As PictureBox
    Private MsgWndPic As PictureBox

    Public Sub DrawMsgChar(ByVal s As String)

        ' A speed above zero is used as the interval in milliseconds per character; zero or less
        ' draws everything immediately.
        If MsgSpeed() > 0 Then
            MW_Drawing = True
            MW_Cancel = False
            MW_Count = 0
            MW_Str = CarriageReturnConv(s)
            DrawMsgTimer.Interval = MsgSpeed()
            DrawMsgTimer.Enabled = True
        Else
            DrawMsgStr(CarriageReturnConv(s))
        End If

    End Sub

    Private Sub DrawMsgTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawMsgTimer.Tick

        If MW_Cancel = False Then
            ' The bound includes Length, so "abc" is drawn as "", "a", "ab" and "abc" on four
            ' ticks, and the fifth tick stops the timer.
            If MW_Count <= MW_Str.Length Then
                DrawMsgStr(MW_Str.Substring(0, MW_Count))
                MW_Count = MW_Count + 1
            Else
                DrawMsgTimer.Enabled = False
                MW_Drawing = False
            End If
        Else
            DrawMsgTimer.Enabled = False
            MW_Drawing = False
            DrawMsgStr(MW_Str)
        End If

    End Sub

    ''' <summary>
    ''' Composes a frame: the frame image stretched over the box, then the text laid out inside a
    ''' margin of MW_Margin, wrapped by width and ended with "..." where room runs out.
    ''' </summary>
    Public Sub DrawMsgStr(ByVal s As String)
        With TempMsgWndPic
            .Refresh()
            .Image = New Bitmap(.Size.Width, .Size.Height)

            Dim g As Graphics = Graphics.FromImage(.Image)

            g.DrawImage(FramePic.Image, 0, 0, .Width, .Height)

            ' The bottom edge of the text area in bitmap coordinates is ClipSize.Height +
            ' MW_Margin, which every room check below compares against.
            Dim ClipSize As Size = New Size(.Width - MW_Margin * 2, .Height - MW_Margin * 2)
            Dim ClipPoint As Point = New Point(MW_Margin, MW_Margin)

            Dim msgArray(0) As String
            MsgSplit(s, msgArray)
            Dim cnt As Integer = 0
            Dim cut As Boolean = False

            Do While cnt < msgArray.Length And cut = False
                Dim lineSize As Size = TextRenderer.MeasureText(g, msgArray(cnt), fnt, Nothing, TextFormatFlags.NoPrefix)
                ' Two pixels of spacing are added per line; MeasureText returns an empty size for
                ' an empty string, so a blank line advances only these 2 pixels.
                lineSize.Height = lineSize.Height + 2

                If lineSize.Width > ClipSize.Width Then
                    Dim tmpstr As String
                    Dim tmpsize As Size
                    Dim tmppos As Integer

                    ' Each pass draws the widest prefix that fits and keeps the rest, until the
                    ' rest fits or the text is cut off.
                    Do While lineSize.Width > ClipSize.Width
                        tmpstr = msgArray(cnt)
                        tmpsize = lineSize
                        tmppos = tmpstr.Length - 1

                        ' Drops one trailing character per pass; tmppos ends as the index of the
                        ' last character kept, so Substring(tmppos + 1) goes to the next row.
                        Do While tmpsize.Width > ClipSize.Width
                            If tmppos > 0 Then
                                tmpstr = tmpstr.Remove(tmppos)
                                tmpsize = TextRenderer.MeasureText(g, tmpstr, fnt, Nothing, _
                                                                   TextFormatFlags.NoPrefix)
                                tmpsize.Height = tmpsize.Height + 2
                                tmppos = tmpstr.Length - 1
                            Else
                                ' Even one character is wider than the area, so only an ellipsis
                                ' is shown and layout stops.
                                tmpstr = "..."
                                cut = True : Exit Do
                            End If
                        Loop

                        If cut = False Then
                            ' If text remains but a row after this one would pass the bottom edge,
                            ' the last kept character gives way to "..." and layout ends here.
                            If msgArray(cnt).Substring(tmppos + 1).Length > 0 And _
                               (ClipPoint.Y + lineSize.Height * 2 > ClipSize.Height + MW_Margin) Then
                                tmpstr = tmpstr.Remove(tmppos) & "..."
                                cut = True
                            End If
                        End If

                        DrawShadowText(g, tmpstr, fnt, New Point(ClipPoint.X + 1, ClipPoint.Y + 1))
                        TextRenderer.DrawText(g, tmpstr, fnt, ClipPoint, FontColor, _
                                              TextFormatFlags.NoPrefix)

                        If cut = False Then
                            msgArray(cnt) = msgArray(cnt).Substring(tmppos + 1)
                            lineSize = TextRenderer.MeasureText(g, msgArray(cnt), fnt, Nothing, _
                                                            TextFormatFlags.NoPrefix)
                            lineSize.Height = lineSize.Height + 2
                            ClipPoint.Y = ClipPoint.Y + lineSize.Height
                        Else
                            ' Setting MW_Cancel makes a running reveal draw the whole text once at
                            ' its next tick and stop.
                            MW_Cancel = True
                            Exit Do
                        End If
                    Loop

                    If lineSize.Width > 0 And cut = False Then
                        DrawShadowText(g, msgArray(cnt), fnt, New Point(ClipPoint.X + 1, ClipPoint.Y + 1))
                        TextRenderer.DrawText(g, msgArray(cnt), fnt, ClipPoint, FontColor, _
                                              TextFormatFlags.NoPrefix)
                        ClipPoint.Y = ClipPoint.Y + lineSize.Height
                        ' The next line is assumed to be as tall as this one; if it would cross
                        ' the bottom edge, the remaining lines are dropped.
                        If cnt + 1 < msgArray.Length And _
                            (ClipPoint.Y + lineSize.Height > ClipSize.Height + MW_Margin) Then
                            Exit Do
                        End If
                    End If
                Else
                    DrawShadowText(g, msgArray(cnt), fnt, New Point(ClipPoint.X + 1, ClipPoint.Y + 1))
                    TextRenderer.DrawText(g, msgArray(cnt), fnt, ClipPoint, FontColor, _
                                          TextFormatFlags.NoPrefix)
                    ClipPoint.Y = ClipPoint.Y + lineSize.Height
                    If cnt + 1 < msgArray.Length And _
                       (ClipPoint.Y + lineSize.Height > ClipSize.Height + MW_Margin) Then
                        Exit Do
                    End If
                End If

                cnt = cnt + 1
            Loop

            g.Dispose()

            'フレームを表示
            MsgWndPic.Image = .Image
        End With
    End Sub

    ''' <summary>
    ''' 選択肢の配置：表示中の文字送りを止め，SelectStr(i, 0)を一時描画用PictureBoxの幅に収まるよう
    ''' ModificationStrで詰めて，余白の内側の左上から1行ずつ，DrawMsgStrの行と同じく2ピクセル空けて
    ''' 並べた位置と大きさをSelectStrPoint / SelectStrSizeに入れる
    ''' </summary>
    Public Sub LayoutSelectStr(ByVal SelectStr(,) As String, ByRef SelectStrPoint() As Point, ByRef SelectStrSize() As Size)

        ' A reveal still running would draw its text over the choices at its next tick.
        DrawMsgTimer.Enabled = False
        MW_Drawing = False

        ' One point and one size per row of SelectStr; with no rows both become empty arrays.
        ReDim SelectStrPoint(SelectStr.GetLength(0) - 1)
        ReDim SelectStrSize(SelectStr.GetLength(0) - 1)

        Dim g As Graphics = Graphics.FromImage(New Bitmap(1, 1))
        Dim y As Integer = MW_Margin
        For i As Integer = 0 To SelectStr.GetLength(0) - 1
            ' The shortened text is written back into SelectStr, so the caller's array holds what
            ' will be drawn.
            SelectStr(i, 0) = ModificationStr(g, fnt, SelectStr(i, 0), TempMsgWndPic.Width - MW_Margin * 2)
            SelectStrSize(i) = TextRenderer.MeasureText(g, SelectStr(i, 0), fnt, New Size(), TextFormatFlags.NoPrefix)
            SelectStrPoint(i) = New Point(MW_Margin, y)
            ' With 20-pixel heights the rows start at MW_Margin, MW_Margin + 22 and MW_Margin +
            ' 44.
            y += SelectStrSize(i).Height + 2
        Next
        g.Dispose()

    End Sub

    ''' <summary>
    ''' メッセージ枠内の描画文字列を適正なものへ修正する
    ''' </summary>
    ''' <param name="g">修正処理を行うGraphicsオブジェクト</param>
    ''' <param name="fnt">計測対象Fontインスタンス</param>
    ''' <param name="s">計測対象String</param>
    ''' <param name="DrawSize_Width">Graphicsに於ける描画可能領域Size</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function ModificationStr(ByVal g As Graphics, ByVal fnt As Font, ByVal s As String, ByVal DrawSize_Width As Integer) As String

        Dim r As Integer
        Dim TextChange As Boolean
        Dim TextSize As Size
        Dim TempSize As New Size()
        TextSize = TextRenderer.MeasureText(g, s, fnt, TempSize, TextFormatFlags.NoPrefix)

        r = s.Length - 1
        TextChange = False

        ' Removes one trailing character per pass until the text fits: "ABCDEFG" in a width that
        ' holds only "ABCD" stops at "ABCD".
        Do While TextSize.Width > DrawSize_Width

            TextChange = True

            ' A single character still too wide ends the loop, and the removal below then leaves
            ' just "...".
            If r <= 0 Then

                Exit Do

            End If

            s = s.Remove(r)
            TextSize = TextRenderer.MeasureText(g, s, fnt, TempSize, TextFormatFlags.NoPrefix)
            r = s.Length - 1

        Loop

        If TextChange Then

            ' One more character gives way to the ellipsis, so "ABCD" becomes "ABC..."; text that
            ' fit at once is returned unchanged.
            s = s.Remove(r) + "..."

        End If

        Return s

    End Function

    ''' <summary>
    ''' Replaces each "&lt;br&gt;" with a carriage return, searching from the start every time:
    ''' "a&lt;br&gt;b" becomes "a", CR, "b".
    ''' </summary>
    Private Function CarriageReturnConv(ByVal MsgLine As String) As String
        Dim pos As Integer
        Dim fin As Boolean = False

        Do While fin = False
            pos = MsgLine.IndexOf("<br>")

            If pos > -1 Then
                MsgLine = MsgLine.Remove(pos) & vbCr & MsgLine.Substring(pos + 4)
            Else
                fin = True
            End If
        Loop

        Return MsgLine
    End Function

    ''' <summary>
    ''' Splits on carriage returns, growing the array by one per break, so "a" CR "b" CR yields "a",
    ''' "b" and an empty last entry.
    ''' </summary>
    Private Sub MsgSplit(ByVal s As String, ByRef TempArray() As String)

        Dim pos As Integer
        Dim fin As Boolean = False
        Dim i As Integer = 0

        'TempArray配列の初期化
        ReDim TempArray(i)

        While fin = False
            pos = s.IndexOf(vbCr)

            If pos > -1 Then
                TempArray(i) = s.Remove(pos)
                s = s.Substring(pos + 1)
                i = i + 1
                ReDim Preserve TempArray(i)
            Else
                TempArray(i) = s
                fin = True
            End If
        End While

    End Sub

    ''' <summary>
    ''' Draws nothing when ShadowOpt is off; callers pass a point already one pixel right of and
    ''' below the main text.
    ''' </summary>
    Private Sub DrawShadowText(ByVal g As Graphics, ByVal s As String, ByVal fnt As Font, ByVal DrawPoint As Point)
        If ShadowOpt = True Then
            TextRenderer.DrawText(g, s, fnt, DrawPoint, ShadowColor, _
                                  TextFormatFlags.NoPrefix)
        End If
    End Sub

End Class
