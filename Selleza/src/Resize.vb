''' <summary>
''' Lays out the main form for the current screen mode. FormResize sets the form and TittlePic
''' bounds and computes the shared DrawRatio scale factor, then calls ControlResize. ControlResize
''' places every other PictureBox and label from design coordinates multiplied by DrawRatio, or
''' copies TittlePic's bounds. DrawRatio must be set before ControlResize runs, because every scaled
''' size reads it.
''' </summary>
Public Class Resize

    ''' <summary>
    ''' Formのリサイズ
    ''' </summary>
    Public Shared Sub FormResize()

        Dim Main As System.Windows.Forms.Form = MainForm
        Dim tittlePic As PictureBox = MainForm.TittlePic

        ' There is no Case Else, so any other mode keeps the current form and TittlePic bounds.
        ' ControlResize still runs with the existing DrawRatio.
        Select Case MainForm.us.ScreenMode
            Case ScreenMode.FixedMode
                tittlePic.Location = New Point(0, 0)
                tittlePic.Size = New Size(Resol_Size.Width, Resol_Size.Height)

                ' The outer form is the resolution plus 6 by 27 pixels. For 800x600 that gives
                ' 806x627.
                Main.Size = New Size(Resol_Size.Width + 6, Resol_Size.Height + 27)

                DrawRatio = 1
                Main.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                Main.WindowState = FormWindowState.Normal

            Case ScreenMode.FullScreenMode
                Dim ScreenWidth As Integer = My.Computer.Screen.Bounds.Width
                Dim ScreenHeight As Integer = My.Computer.Screen.Bounds.Height

                ' The / operator divides in floating point, so the two aspect ratios are compared
                ' exactly. For example, 640x480 on a 1024x768 screen is an equal match, giving
                ' DrawRatio 1.6 and a full-screen TittlePic.
                If Resol_Size.Width / Resol_Size.Height = ScreenWidth / ScreenHeight Then
                    DrawRatio = ScreenWidth / Resol_Size.Width
                    tittlePic.Size = New Size(ScreenWidth, ScreenHeight)
                    tittlePic.Location = New Point(0, 0)
                ElseIf Resol_Size.Width / Resol_Size.Height < ScreenWidth / ScreenHeight Then
                    DrawRatio = ScreenHeight / Resol_Size.Height
                    tittlePic.Location = New Point((ScreenWidth - Resol_Size.Width * DrawRatio) / 2, 0)
                    tittlePic.Size = New Size(Resol_Size.Width * (ScreenHeight / Resol_Size.Height), ScreenHeight)
                Else
                    DrawRatio = ScreenWidth / Resol_Size.Width
                    tittlePic.Location = New Point(0, (ScreenHeight - Resol_Size.Height * DrawRatio) / 2)
                    tittlePic.Size = New Size(ScreenWidth, Resol_Size.Height * (ScreenWidth / Resol_Size.Width))
                End If

                Main.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                Main.WindowState = FormWindowState.Maximized

        End Select



        Call ControlResize(Main)

    End Sub

    ''' <summary>
    ''' FormResizeのサブルーチン
    ''' </summary>
    ''' <param name="f">対象のフォーム</param>
    Public Shared Sub ControlResize(ByVal f As Windows.Forms.Form)

        ' The order matters. ExitPic, ExtraPic and all the overlay boxes read StartPic's or their
        ' base box's size and position after they have been set, so moving StartPic's line below
        ' them would lay them out with stale bounds.
        With MainForm

            'ピクチャー・ボックスのリサイズと位置設定
            Call SetPictureBoxProperty(.PRPic, .TittlePic.Width, .TittlePic.Height, .TittlePic.Left, .TittlePic.Top)
            Call SetPictureBoxProperty(.TempTittleBtnPic, .TittlePic.Width, .TittlePic.Height, .TittlePic.Left, .TittlePic.Top)

            ' The three title buttons share TittleBtn_Size. Only their positions come from
            ' separate design points, each scaled by DrawRatio.
            Call SetPictureBoxProperty(.StartPic, (TittleBtn_Size.Width * DrawRatio), TittleBtn_Size.Height * DrawRatio, StartBtn_Point.X * DrawRatio, StartBtn_Point.Y * DrawRatio)
            Call SetPictureBoxProperty(.ExitPic, .StartPic.Width, .StartPic.Height, ExitBtn_Point.X * DrawRatio, ExitBtn_Point.Y * DrawRatio)
            Call SetPictureBoxProperty(.ExtraPic, .StartPic.Width, .StartPic.Height, ExtraBtn_Point.X * DrawRatio, ExtraBtn_Point.Y * DrawRatio)

            ' The Ro_ and Btn boxes copy their base button's bounds exactly, so they stack on the
            ' same spot.
            Call SetPictureBoxProperty(.Ro_StartPic, .StartPic.Width, .StartPic.Height, .StartPic.Left, .StartPic.Top)
            Call SetPictureBoxProperty(.Ro_ExitPic, .ExitPic.Width, .ExitPic.Height, .ExitPic.Left, .ExitPic.Top)
            Call SetPictureBoxProperty(.Ro_ExtraPic, .ExtraPic.Width, .ExtraPic.Height, .ExtraPic.Left, .ExtraPic.Top)

            Call SetPictureBoxProperty(.StartBtnPic, .StartPic.Width, .StartPic.Height, .StartPic.Left, .StartPic.Top)
            Call SetPictureBoxProperty(.ExitBtnPic, .ExitPic.Width, .ExitPic.Height, .ExitPic.Left, .ExitPic.Top)
            Call SetPictureBoxProperty(.ExtraBtnPic, .ExtraPic.Width, .ExtraPic.Height, .ExtraPic.Left, .ExtraPic.Top)

            Call SetPictureBoxProperty(.Ro_StartBtnPic, .StartPic.Width, .StartPic.Height, .StartPic.Left, .StartPic.Top)
            Call SetPictureBoxProperty(.Ro_ExitBtnPic, .ExitPic.Width, .ExitPic.Height, .ExitPic.Left, .ExitPic.Top)
            Call SetPictureBoxProperty(.Ro_ExtraBtnPic, .ExtraPic.Width, .ExtraPic.Height, .ExtraPic.Left, .ExtraPic.Top)

            .MenuStrip.Left = .TittlePic.Left

            If .MeStartingFlag And .ShownForm = False Then
                .DrawStartBtnPic()
                .DrawExitBtnPic()
                .DrawExtraBtnPic()
            End If

            Dim FontRatio As Double
            ' FontRatio is 1 for 480-high designs, 1.25 for 600 and 1.6 for any other height. Font
            ' size is CInt(9 * FontRatio * DrawRatio); for example, 600 high at DrawRatio 1.8
            ' gives 20.25, so 20 points.
            If Resol_Size.Height = 480 Then
                FontRatio = 1
            ElseIf Resol_Size.Height = 600 Then
                FontRatio = 1.25
            Else
                FontRatio = 1.6
            End If

            .MenuStrip.Font = New Font("メイリオ", CInt(9 * FontRatio * DrawRatio), FontStyle.Regular)
            .FreeLicenseLinkLabel.Font = New Font("MS UI Gothic", CInt(9 * FontRatio * DrawRatio), FontStyle.Regular)
            ' Anchors the link label to the bottom-right of TittlePic with margins of 12 and 6,
            ' both scaled by FontRatio and DrawRatio. The label's current Width and Height are
            ' used as measured after the font change.
            .FreeLicenseLinkLabel.Location = New Point(.TittlePic.Width - (.FreeLicenseLinkLabel.Width + 12 * FontRatio * DrawRatio), .TittlePic.Height - (.FreeLicenseLinkLabel.Height + 6 * FontRatio * DrawRatio))

            Call SetPictureBoxProperty(.MainPic, .TittlePic.Width, .TittlePic.Height, .TittlePic.Left, .TittlePic.Top)
            Call SetPictureBoxProperty(.TempMainPic, .TittlePic.Width, .TittlePic.Height, .TittlePic.Left, .TittlePic.Top)

            If FacePic_Enabled Then
                Call SetPictureBoxProperty(.FacePic, FacePic_Size.Width * DrawRatio, FacePic_Size.Height * DrawRatio, FacePic_Point.X * DrawRatio, FacePic_Point.Y * DrawRatio)
            End If

            ' The Temp boxes keep the unscaled design size while the visible boxes are scaled. For
            ' example, a 700-wide window at DrawRatio 1.8 gives 700 and 1260.
            Call SetPictureBoxProperty(.TempMsgWndPic, MsgWnd_Size.Width, MsgWnd_Size.Height, MsgWnd_Point.X, MsgWnd_Point.Y)
            Call SetPictureBoxProperty(.MsgWndPic, MsgWnd_Size.Width * DrawRatio, MsgWnd_Size.Height * DrawRatio, MsgWnd_Point.X * DrawRatio, MsgWnd_Point.Y * DrawRatio)
            Call SetPictureBoxProperty(.MW_FramePic, .MsgWndPic.Width, .MsgWndPic.Height, .MsgWndPic.Left, .MsgWndPic.Top)

            Call SetPictureBoxProperty(.TempStaffrollPic, Staffroll_Size.Width, Staffroll_Size.Height, Staffroll_Point.X, Staffroll_Point.Y)
            Call SetPictureBoxProperty(.StaffrollPic, Staffroll_Size.Width * DrawRatio, Staffroll_Size.Height * DrawRatio, Staffroll_Point.X * DrawRatio, Staffroll_Point.Y * DrawRatio)

            ' Exactly three stand slots, indexes 0 to 2, are laid out here, so StandPic and
            ' StandPic_Point need at least three entries.
            For i As Integer = 0 To 2
                Call SetPictureBoxProperty(.StandPic(i), StandPic_Size.Width * DrawRatio, StandPic_Size.Height * DrawRatio, StandPic_Point(i).X * DrawRatio, StandPic_Point(i).Y * DrawRatio)
            Next

            ' The extra-mode pages are laid out only when ExtraMode is above 0. Each page label
            ' sits at y = 439 * FontRatio * DrawRatio. Prev and Next are centred at Width/2.8 and
            ' at Width minus that; for a width of 1440 that is about 514 and 926.
            If ExtraMode > 0 Then
                For i As Integer = 0 To .ExtraBgPic.Length - 1
                    Call SetPictureBoxProperty(.ExtraBgPic(i), .TittlePic.Width, .TittlePic.Height, .TittlePic.Left, .TittlePic.Top)

                    .SelectPageLabel(i).Font = New Font("MS UI Gothic", CInt(9 * FontRatio * DrawRatio), FontStyle.Bold)
                    .PrevPageLinkLabel(i).Font = New Font("MS UI Gothic", CInt(9 * FontRatio * DrawRatio), FontStyle.Underline)
                    .NextPageLinkLabel(i).Font = New Font("MS UI Gothic", CInt(9 * FontRatio * DrawRatio), FontStyle.Underline)

                    .SelectPageLabel(i).Location = New Point(.ExtraBgPic(i).Width / 2 - .SelectPageLabel(i).Width / 2, (439 * FontRatio * DrawRatio))
                    .PrevPageLinkLabel(i).Location = New Point(.ExtraBgPic(i).Width / 2.8 - .PrevPageLinkLabel(i).Width / 2, .SelectPageLabel(i).Top)
                    .NextPageLinkLabel(i).Location = New Point(.ExtraBgPic(i).Width - .ExtraBgPic(i).Width / 2.8 - .NextPageLinkLabel(i).Width / 2, .SelectPageLabel(i).Top)
                Next

                Call SetPictureBoxProperty(.BlindPic, Thumbnail_Size.Width * DrawRatio, Thumbnail_Size.Height * DrawRatio, 0, 0)

                ' Thumbnail_Point must have at least as many entries as ThumbnailPic. Each
                ' thumbnail's two button layers take its bounds.
                For i As Integer = 0 To .ThumbnailPic.Length - 1
                    Call SetPictureBoxProperty(.ThumbnailPic(i), Thumbnail_Size.Width * DrawRatio, Thumbnail_Size.Height * DrawRatio, Thumbnail_Point(i).X * DrawRatio, Thumbnail_Point(i).Y * DrawRatio)
                    Call SetPictureBoxProperty(.ThumbnailBtnPic(i), .ThumbnailPic(i).Width, .ThumbnailPic(i).Height, .ThumbnailPic(i).Left, .ThumbnailPic(i).Top)
                    Call SetPictureBoxProperty(.Ro_ThumbnailBtnPic(i), .ThumbnailPic(i).Width, .ThumbnailPic(i).Height, .ThumbnailPic(i).Left, .ThumbnailPic(i).Top)
                Next

            End If

        End With
    End Sub

    ''' <summary>
    ''' PictureBoxのプロパティを設定する
    ''' </summary>
    ''' <param name="p">設定値を代入するPictureBox</param>
    ''' <param name="Width">幅</param>
    ''' <param name="Height">高さ</param>
    ''' <param name="Left">X座標</param>
    ''' <param name="Top">Y座標</param>
    Public Shared Sub SetPictureBoxProperty(ByVal p As PictureBox, ByVal Width As Integer, ByVal Height As Integer, ByVal Left As Integer, ByVal Top As Integer)
        ' The parameters are Integer, so Double arguments such as 800 * 1.8 are converted at the
        ' call. VB rounds halves to even, so 240.5 becomes 240.
        p.Size = New Size(Width, Height)
        p.Location = New Point(Left, Top)
    End Sub

End Class
