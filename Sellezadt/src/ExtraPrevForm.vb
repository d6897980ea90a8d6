''' <summary>
''' Shows a paged preview of thumbnail images. Each page is a full-window background picture that
''' holds up to nine thumbnails, a page counter and PREV/NEXT links, and only one page is visible at
''' a time. Load builds every page and thumbnail up front, copying each thumbnail's position and
''' size from the matching slot of MainForm.ThumbnailPic, and then starts the BGM. Each thumbnail
''' has two stacked picture boxes: the visible one, possibly drawn monotone, and the Ro_ one holding
''' the loaded image, which is shown only for the selected thumbnail. SelectPageIndex and
''' SelectThumbnailIndex are the shared selection state, changed by hovering, arrow keys, page keys
''' and link clicks.
''' </summary>
Public Class ExtraPrevForm
    ''' <summary>
    ''' Project settings handed to the constructor, and the sound player that Load creates and
    ''' FormClosing stops.
    ''' </summary>
    Private ps As ProjectSetting, ms As MciSound
    ''' <summary>
    ''' One background picture per page. For each thumbnail there is the shown picture plus the Ro_
    ''' picture that keeps the loaded image.
    ''' </summary>
    Public ExtraBgPic() As PictureBox, ThumbnailPic() As PictureBox
    ''' <summary>
    ''' Per-page controls: element i belongs to page i, and its Tag also holds i.
    ''' </summary>
    Public Ro_ThumbnailPic() As PictureBox, SelectPageLabel() As Label
    Public PrevPageLinkLabel() As Label, NextPageLinkLabel() As Label
    ''' <summary>
    ''' PressKey blocks further KeyDown actions until KeyUp, so a held key acts only once.
    ''' PressEscKey tells FormClosing that Escape started the close.
    ''' </summary>
    Private ScreenScale As Double, PageCount As Integer, PressKey As Boolean = False, PressEscKey As Boolean = False
    ''' <summary>
    ''' ThumbnailAddPageIndex maps a thumbnail index to its page (index \ 9). SelectThumbnailIndex
    ''' is a global thumbnail index, not a position within the page.
    ''' </summary>
    Private ThumbnailAddPageIndex() As Integer, SelectPageIndex As Integer, SelectThumbnailIndex As Integer

    ''' <summary>
    ''' Only stores the scale and settings and attaches the Load handler; all controls are built in
    ''' Load.
    ''' </summary>
    Public Sub New(ByVal _ScreenScale As Double, ByVal _ps As ProjectSetting)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ScreenScale = _ScreenScale
        ps = _ps
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        AddHandler Me.Load, AddressOf ExtraPrevForm_Load
    End Sub

    ''' <summary>
    ''' ページ（サムネイル9枚ごと，無くても1ページ）の背景・ページ表示・PREV/NEXTリンクとサムネイルを作り，BGMを再生する．
    ''' サムネイルの位置と大きさは，メインフォームのおまけ画面にある同じ並びのサムネイルに合わせる
    ''' </summary>
    Private Sub ExtraPrevForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Items(i) is read for every i below this count, which GetItemCount takes from the same
        ' setting string.
        Dim ThumbnailCount As Integer = GetItemCount(ps.ThumbnailSetting)
        Dim Items() As String = MainForm.GetThumbnailItems(ps.ThumbnailSetting)

        Me.Size = New Size(ps.Resol_Width + 6, ps.Resol_Height + 27)

        ' Ceiling of ThumbnailCount / 9, with at least one page. 10 thumbnails give 18 \ 9 = 2
        ' pages and 9 give 17 \ 9 = 1. 0 gives 8 \ 9 = 0, which is raised to 1 so the page arrays
        ' are never empty.
        PageCount = Math.Max((ThumbnailCount + 8) \ 9, 1)
        ReDim ExtraBgPic(PageCount - 1), SelectPageLabel(PageCount - 1), PrevPageLinkLabel(PageCount - 1), NextPageLinkLabel(PageCount - 1)
        For i As Integer = 0 To PageCount - 1
            MakeExtraBgPic(ExtraBgPic(i), "ExtraBgPic_", i)
            MakeSelectPageLabel(SelectPageLabel(i), "SelectPageLabel_", i)
            MakePageLinkLabel(PrevPageLinkLabel(i), "PrevPageLinkLabel_", i)
            MakePageLinkLabel(NextPageLinkLabel(i), "NextPageLinkLabel_", i)
            ' The first page has no PREV link and the last has no NEXT link, so with one page both
            ' stay hidden. The link handlers rely on this to keep the target page in range.
            PrevPageLinkLabel(i).Visible = i > 0
            NextPageLinkLabel(i).Visible = i < PageCount - 1
            AddHandler PrevPageLinkLabel(i).MouseUp, AddressOf PrevPageLinkLabel_MouseUp
            AddHandler NextPageLinkLabel(i).MouseUp, AddressOf NextPageLinkLabel_MouseUp
            ' The labels sit inside their page's background, so hiding a page also hides its
            ' labels.
            ExtraBgPic(i).Controls.AddRange(New Control() {SelectPageLabel(i), PrevPageLinkLabel(i), NextPageLinkLabel(i)})
        Next
        Me.Controls.AddRange(ExtraBgPic)

        '背景画像は全ページ共通
        PictureDraw.PrevLoadPicture(TempExtraBgPic, ps.ExtraBgImg)
        For i As Integer = 0 To PageCount - 1
            ImageCopy(TempExtraBgPic, ExtraBgPic(i))
        Next

        ' With no thumbnails these become empty arrays, and the loop below does nothing.
        ReDim ThumbnailPic(ThumbnailCount - 1), Ro_ThumbnailPic(ThumbnailCount - 1), ThumbnailAddPageIndex(ThumbnailCount - 1)
        For i As Integer = 0 To ThumbnailCount - 1
            ' Slot i Mod 9 of the main form supplies the layout, so thumbnail 10 takes the place
            ' of main slot 1 on page 1.
            With MainForm.ThumbnailPic(i Mod 9)
                MakeThumbnailPic(ThumbnailPic(i), "ThumbnailPic_", .Location, .Size, True, i)
                MakeThumbnailPic(Ro_ThumbnailPic(i), "Ro_ThumbnailPic_", .Location, .Size, False, i)
            End With
            ' Thumbnails 0–8 are page 0 and 9–17 are page 1, so each page's thumbnails are
            ' contiguous, as KeyDown expects.
            ThumbnailAddPageIndex(i) = i \ 9
            ' 先に置いた Ro_ThumbnailPic が上に重なる
            ExtraBgPic(i \ 9).Controls.Add(Ro_ThumbnailPic(i))
            ExtraBgPic(i \ 9).Controls.Add(ThumbnailPic(i))
            ' The Tag set in MakeThumbnailPic lets the hover handler recover the thumbnail index.
            AddHandler ThumbnailPic(i).MouseHover, AddressOf ThumbnailPic_MouseHover
            ' The file path is the item text before its last " :", so "a.png :x" gives "a.png".
            DrawThumbnailPic(Items(i).Remove(Items(i).LastIndexOf(" :")), i)
        Next

        ' Page 0 is shown first, and the selection starts on thumbnail 0, its first thumbnail.
        ' ThumbnailChange is skipped with no thumbnails because it indexes Ro_ThumbnailPic
        ' directly.
        ExtraBgPic(0).Visible = True
        SelectPageIndex = 0
        SelectThumbnailIndex = 0
        If ThumbnailCount > 0 Then ThumbnailChange()

        ms = New MciSound(ps)
        ms.BGM_Play(ps.ExtraBGM, True)
    End Sub

    ''' <summary>
    ''' Centres the page counter on the window. The PREV link is centred at Resol_Width / 2.8 and
    ''' the NEXT link at the mirrored point. At width 800 those centres are about 285.7 and 514.3,
    ''' and each Left is the centre minus half the label's AutoSize width.
    ''' </summary>
    Private Sub ExtraPrevForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        For i As Integer = 0 To PageCount - 1
            SelectPageLabel(i).Left = ps.Resol_Width / 2 - SelectPageLabel(i).Width / 2
            PrevPageLinkLabel(i).Left = ps.Resol_Width / 2.8 - PrevPageLinkLabel(i).Width / 2
            NextPageLinkLabel(i).Left = ps.Resol_Width - ps.Resol_Width / 2.8 - NextPageLinkLabel(i).Width / 2
        Next
    End Sub

    ''' <summary>
    ''' Counts items separated by "&gt;,&lt;" by cutting the string after each separator until none
    ''' remains, and the final piece counts too. "&lt;a&gt;,&lt;b&gt;,&lt;c&gt;" finds two
    ''' separators and returns 3. An empty string returns 0, and any other string without a
    ''' separator returns 1.
    ''' </summary>
    Private Function GetItemCount(ByVal Value As String) As Integer
        Dim EndFlg As Boolean = False, Count As Integer = 0, ItemIndex As Integer
        If Value = "" Then Return 0
        While EndFlg = False
            ItemIndex = Value.IndexOf(">,<")
            If ItemIndex > -1 Then
                Count += 1
                Value = Value.Substring(ItemIndex + 3)
            Else
                Count += 1
                EndFlg = True
            End If
        End While
        Return Count
    End Function

    ''' <summary>
    ''' ByRef lets the new box be stored straight into the array element passed in. The page fills
    ''' the form with the configured colour and starts hidden until Load or a page change shows it.
    ''' </summary>
    Private Sub MakeExtraBgPic(ByRef p As PictureBox, ByVal pName As String, ByVal i As Integer)
        p = New PictureBox
        ' PictureBoxの設定
        p.Name = pName & CStr(i)
        p.BackColor = Color.FromArgb(ps.ExtraBgColor_A, ps.ExtraBgColor_R, ps.ExtraBgColor_G, ps.ExtraBgColor_B)
        p.Dock = DockStyle.Fill
        p.SizeMode = PictureBoxSizeMode.StretchImage
        p.Location = New Point(0, 0)
        p.Size = New Size(ps.Resol_Width, ps.Resol_Width)
        p.Tag = i
        p.Visible = False
    End Sub

    ''' <summary>
    ''' Tag holds the thumbnail index. pVisible is True for ThumbnailPic and False for the Ro_ box,
    ''' which stays hidden until selected.
    ''' </summary>
    Private Sub MakeThumbnailPic(ByRef p As PictureBox, ByVal pName As String, ByVal Thumbnail_Point As Point, _
                                 ByVal Thumbnail_Size As Size, ByVal pVisible As Boolean, ByVal i As Integer)
        p = New PictureBox
        ' PictureBoxの設定
        p.Name = pName & CStr(i)
        p.BackColor = Color.Transparent
        p.BorderStyle = BorderStyle.FixedSingle
        p.SizeMode = PictureBoxSizeMode.StretchImage
        p.Location = New Point(Thumbnail_Point.X, Thumbnail_Point.Y)
        p.Size = New Size(Thumbnail_Size.Width, Thumbnail_Size.Height)
        p.Tag = i
        p.Visible = pVisible
    End Sub

    ''' <summary>
    ''' The counter text is 1-based, so page index 1 of 3 reads "2 / 3"; PageCount must be set
    ''' first, as Load does. The font size scales with ScreenScale: 9 * 1.5 = 13.5, which CInt
    ''' rounds to 14.
    ''' </summary>
    Private Sub MakeSelectPageLabel(ByRef l As Label, ByVal lName As String, ByVal i As Integer)
        l = New Label
        ' Labelの設定
        l.Name = lName & CStr(i)
        l.AutoSize = True
        l.BackColor = Color.Transparent
        l.Font = New Font("MS UI Gothic", CInt(9 * ScreenScale), FontStyle.Bold)
        l.ForeColor = Color.FromArgb(ps.SelectPageColor_A, ps.SelectPageColor_R, ps.SelectPageColor_G, ps.SelectPageColor_B)
        l.Location = New Point(0, 439 * ScreenScale)
        l.Text = CStr(i + 1) & " / " & CStr(PageCount)
        l.Tag = i
        l.Visible = True
    End Sub

    ''' <summary>
    ''' The text depends on the name prefix: "PrevPageLinkLabel_" gives "&lt;&lt;PREV" and any other
    ''' prefix gives "NEXT&gt;&gt;". Links start hidden, and Load decides which ones show.
    ''' </summary>
    Private Sub MakePageLinkLabel(ByRef l As Label, ByVal lName As String, ByVal i As Integer)
        l = New Label
        ' Labelの設定
        l.Name = lName & CStr(i)
        l.AutoSize = True
        l.BackColor = Color.Transparent
        l.Cursor = Cursors.Hand
        l.Font = New Font("MS UI Gothic", CInt(9 * ScreenScale), FontStyle.Underline)
        l.ForeColor = Color.FromArgb(ps.LinkColor_A, ps.LinkColor_R, ps.LinkColor_G, ps.LinkColor_B)
        l.Location = New Point(0, 439 * ScreenScale)
        If lName = "PrevPageLinkLabel_" Then
            l.Text = "<<PREV"
        Else
            l.Text = "NEXT>>"
        End If
        l.Tag = i
        l.Visible = False
    End Sub

    ''' <summary>
    ''' Loads the image into the Ro_ box first, then derives the visible box from it. Without
    ''' Thumbnail_MonoEffect it is a stretched copy; with it, a monotone version is drawn into a new
    ''' bitmap of the box's size. The Ro_ box therefore keeps the image as loaded, and that is what
    ''' shows on selection.
    ''' </summary>
    Private Sub DrawThumbnailPic(ByVal FilePath As String, ByVal ThumbnailIndex As Integer)
        PictureDraw.PrevLoadPicture(Ro_ThumbnailPic(ThumbnailIndex), FilePath)
        If ps.Thumbnail_MonoEffect = False Then
            ImageCopy(Ro_ThumbnailPic(ThumbnailIndex), ThumbnailPic(ThumbnailIndex))
        Else
            With ThumbnailPic(ThumbnailIndex)
                .Refresh()
                .Image = New Bitmap(.Width, .Height)
                Dim g As Graphics = Graphics.FromImage(.Image) '描画先とするImageオブジェクトを作成する
                g.DrawImage(PictureDraw.MonotoneEffect(Ro_ThumbnailPic(ThumbnailIndex).Image, 0), 0, 0, .Width, .Height)
                g.Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Stretches p1's image into a fresh bitmap sized to p2, so p2 gets its own copy at its own
    ''' size. p1 must already have an image.
    ''' </summary>
    Private Sub ImageCopy(ByVal p1 As PictureBox, ByVal p2 As PictureBox)
        p2.Refresh()
        p2.Image = New Bitmap(p2.Width, p2.Height)
        Dim g As Graphics = Graphics.FromImage(p2.Image) '描画先とするImageオブジェクトを作成する
        g.DrawImage(p1.Image, 0, 0, p2.Width, p2.Height)
        g.Dispose()
    End Sub

    Private Sub ExtraPrevForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Ignores KeyDown, including auto-repeat, while the latch is set; KeyUp clears it. Escape
        ' is checked before the latch is set.
        If PressKey = True Then Exit Sub
        If e.KeyCode = Keys.Escape Then
            PressEscKey = True
            Me.Close()
            Exit Sub
        End If
        PressKey = True
        Dim FoundFlg As Boolean = False, FirstIndex As Integer, LastIndex As Integer
        ' Finds the run of thumbnails whose page is SelectPageIndex. This assumes one page's
        ' thumbnails are contiguous. With {0,0,1,1,1} and page 1, FirstIndex is 2, LastIndex is 4 and
        ' ItemCount is 3.
        For i As Integer = 0 To ThumbnailAddPageIndex.Length - 1
            If ThumbnailAddPageIndex(i) = SelectPageIndex Then
                If FoundFlg = False Then
                    FirstIndex = i
                    LastIndex = i
                    FoundFlg = True
                Else
                    LastIndex = i
                End If
            Else
                If FoundFlg = True Then Exit For
            End If
        Next
        ' If the page has no thumbnails, both indices stay 0 and ItemCount is 1, so the arrow keys
        ' do nothing.
        Dim ItemCount As Integer = LastIndex - FirstIndex + 1
        ' Arrow keys move only within the current page and wrap around. With thumbnails 9–13 on
        ' page 1, Right on 13 selects 9 and Left on 9 selects 13. The cursor is then moved to the
        ' centre of the new selection.
        If e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            If ItemCount > 1 Then
                If SelectThumbnailIndex + 1 <= LastIndex Then
                    SelectThumbnailIndex += 1
                Else
                    SelectThumbnailIndex = FirstIndex
                End If
                ThumbnailChange()
                Cursor.Position = ThumbnailPic(SelectThumbnailIndex).PointToScreen(New Point(ThumbnailPic(SelectThumbnailIndex).Width / 2, ThumbnailPic(SelectThumbnailIndex).Height / 2))
            End If
        ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Then
            If ItemCount > 1 Then
                If SelectThumbnailIndex - 1 >= FirstIndex Then
                    SelectThumbnailIndex -= 1
                Else
                    SelectThumbnailIndex = LastIndex
                End If
                ThumbnailChange()
                Cursor.Position = ThumbnailPic(SelectThumbnailIndex).PointToScreen(New Point(ThumbnailPic(SelectThumbnailIndex).Width / 2, ThumbnailPic(SelectThumbnailIndex).Height / 2))
            End If
        ElseIf e.KeyCode = Keys.PageUp Then
            If SelectPageIndex + 1 <= PageCount - 1 Then
                SelectPageIndex += 1
                NextPageChange()
            End If
        ElseIf e.KeyCode = Keys.PageDown Then
            If SelectPageIndex - 1 >= 0 Then
                SelectPageIndex -= 1
                PrevPageChange()
            End If
        End If
    End Sub

    Private Sub ExtraPrevForm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Releasing any key re-enables KeyDown handling.
        If PressKey = True Then PressKey = False
    End Sub

    Private Sub ThumbnailPic_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectThumbnailIndex = CInt(CType(sender, PictureBox).Tag)
        ThumbnailChange()
    End Sub

    ''' <summary>
    ''' Hides every Ro_ box, then shows only the selected one over its counterpart.
    ''' SelectThumbnailIndex must be a valid index.
    ''' </summary>
    Private Sub ThumbnailChange()
        For i As Integer = 0 To ThumbnailPic.Length - 1
            Ro_ThumbnailPic(i).Visible = False
        Next
        Ro_ThumbnailPic(SelectThumbnailIndex).Visible = True
    End Sub

    Private Sub PrevPageLinkLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The link's Tag is its page index. PREV links show only from page 1 on, so the result is
        ' at least 0.
        SelectPageIndex = CInt(CType(sender, Label).Tag) - 1
        PrevPageChange()
    End Sub

    ''' <summary>
    ''' Switches from page SelectPageIndex + 1 to SelectPageIndex, so the index must already be
    ''' decremented. It selects the new page's first thumbnail, and if that page has a PREV link it
    ''' puts the cursor on it, so another click goes back again.
    ''' </summary>
    Private Sub PrevPageChange()
        ExtraBgPic(SelectPageIndex + 1).Visible = False
        ExtraBgPic(SelectPageIndex).Visible = True

        For i As Integer = 0 To ThumbnailAddPageIndex.Length - 1
            If ThumbnailAddPageIndex(i) = SelectPageIndex Then
                SelectThumbnailIndex = i
                Exit For
            End If
        Next
        ThumbnailChange()
        If PrevPageLinkLabel(SelectPageIndex).Visible = True Then
            Cursor.Position = PrevPageLinkLabel(SelectPageIndex).PointToScreen(New Point(PrevPageLinkLabel(SelectPageIndex).Width / 2, PrevPageLinkLabel(SelectPageIndex).Height / 2))
        End If
    End Sub

    Private Sub NextPageLinkLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        SelectPageIndex = CInt(CType(sender, Label).Tag) + 1
        NextPageChange()
    End Sub

    ''' <summary>
    ''' Mirror of PrevPageChange. It hides page SelectPageIndex - 1, selects the new page's first
    ''' thumbnail and moves the cursor onto that page's NEXT link when it has one.
    ''' </summary>
    Private Sub NextPageChange()
        ExtraBgPic(SelectPageIndex - 1).Visible = False
        ExtraBgPic(SelectPageIndex).Visible = True

        For i As Integer = 0 To ThumbnailAddPageIndex.Length - 1
            If ThumbnailAddPageIndex(i) = SelectPageIndex Then
                SelectThumbnailIndex = i
                Exit For
            End If
        Next
        ThumbnailChange()
        If NextPageLinkLabel(SelectPageIndex).Visible = True Then
            Cursor.Position = NextPageLinkLabel(SelectPageIndex).PointToScreen(New Point(NextPageLinkLabel(SelectPageIndex).Width / 2, NextPageLinkLabel(SelectPageIndex).Height / 2))
        End If
    End Sub

    ''' <summary>
    ''' A close started by Escape asks first: OK stops the BGM and sound effects and lets the close
    ''' continue. Cancel clears the flag and cancels the close, so a later Escape asks again. Any
    ''' other close stops the sound without asking.
    ''' </summary>
    Private Sub ExtraPrevForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If PressEscKey = True Then
            Dim r As DialogResult = MessageBox.Show("プレビューを中断しますか？", "中断", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If r = Windows.Forms.DialogResult.OK Then
                ms.BGM_Stop()
                ms.SE_Stop()
            ElseIf r = Windows.Forms.DialogResult.Cancel Then
                PressEscKey = False
                e.Cancel = True
                Exit Sub
            End If
        Else
            ms.BGM_Stop()
            ms.SE_Stop()
        End If

    End Sub

    ''' <summary>
    ''' Each tick shows the available physical and virtual memory, in bytes, in the title bar.
    ''' </summary>
    Private Sub ResourceCheckTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResourceCheckTimer.Tick
        Me.Text = "物理メモリ：" & My.Computer.Info.AvailablePhysicalMemory & _
                  ", 仮想メモリ：" & My.Computer.Info.AvailableVirtualMemory
    End Sub


End Class
