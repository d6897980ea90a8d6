Imports System.Reflection
Imports Selleza_dt

''' <summary>
''' The editor's three preview forms, each opened on the editor's project (MainForm.ps) set up here.
''' </summary>
Public Class PreviewTests

    ''' <summary>
    ''' The editor's default instance is shared by every test here, so each call to Project rewrites
    ''' the same settings object.
    ''' </summary>
    Private Shared ReadOnly mf As Selleza_dt.MainForm = Selleza_dt.My.MyProject.Forms.MainForm

    ''' <summary>
    ''' Sets fixed values on the editor's project, with a white font colour (255, 255, 255, 255) and
    ''' the string "Nothing" in each sound and image field not under test.
    ''' </summary>
    Private Shared Function Project() As ProjectSetting
        Dim ps As ProjectSetting = mf.ps
        ps.Resol_Width = 640 : ps.Resol_Height = 480
        ps.StandImg_Size = New Size(200, 300)
        ps.MW_FontColor_A = 255 : ps.MW_FontColor_R = 255 : ps.MW_FontColor_G = 255 : ps.MW_FontColor_B = 255
        ps.MsgSpeed = 0
        ps.ExtraBgColor_A = 255
        ps.ClickSE = "Nothing" : ps.ExtraBGM = "Nothing" : ps.StaffrollBGM = "Nothing"
        ps.ExtraBgImg = "Nothing" : ps.StaffrollPrevImg = "Nothing"
        mf.MW_FramePic.Image = New Bitmap(8, 8)
        Return ps
    End Function

    ''' <summary>A one-colour PNG in the temp folder.</summary>
    Private Shared Function Png(ByVal name As String, ByVal c As Color) As String
        ' Each name maps to one fixed file in the temp folder, so later calls overwrite it, and
        ' the full path it returns is what the scripts embed.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), name)
        ' At 64 by 48, the pixel at (10, 10) that the tests read lies inside.
        Using b As New Bitmap(64, 48)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(c)
            End Using
            b.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    ''' <summary>
    ''' With arguments this invokes a private method, and without them it reads a private field; for
    ''' example, Member(f, "SelectFlag") reads the field, so a method taking no arguments cannot be
    ''' called through it.
    ''' </summary>
    Private Shared Function Member(ByVal f As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        If args.Length > 0 Then Return f.GetType().GetMethod(name, flags).Invoke(f, args)
        Return f.GetType().GetField(name, flags).GetValue(f)
    End Function

    ''' <summary>
    ''' Copies the image into a Bitmap so that any Image can be scanned, then returns at the first
    ''' pixel whose ARGB, alpha included, equals c.
    ''' </summary>
    Private Shared Function Has(ByVal img As Image, ByVal c As Color) As Boolean
        Dim b As New Bitmap(img)
        For x As Integer = 0 To b.Width - 1
            For y As Integer = 0 To b.Height - 1
                If b.GetPixel(x, y).ToArgb() = c.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub EventPreviewShowsImageAndTextThenStepsToTheChoice()
        Dim ps As ProjectSetting = Project()
        ' A stand line without its ",position" is passed over.
        ps.EventScript = "<label main>$$【グラフィック表示】//" & Png("ev.png", Color.SteelBlue) & "$$【立ち絵表示】//" & Png("st.png", Color.Red) &
            "$$【テキスト表示】//Hello<br>World$$【クリック待ち】//$$" &
            "【選択肢表示】//<""Go on"":main>,<""Stop"":b>$$</label main>$$<label b>$$</label b>$$"
        Dim f As New EventPrevForm("main", ps)
        f.Show()
        Assert.Equal(Color.SteelBlue.ToArgb(), New Bitmap(f.MainPic.Image).GetPixel(10, 10).ToArgb())
        ' White is the font colour Project sets, so a white pixel in the message window shows the
        ' text was drawn.
        Assert.True(Has(f.MsgWndPic.Image, Color.White))

        ' Enter passes the click wait, and the script then reaches the choice.
        Member(f, "EventPrevForm_KeyDown", f, New KeyEventArgs(Keys.Enter))

        Assert.True(CBool(Member(f, "SelectFlag")))
        Dim pts() As Point = Member(f, "SelectStrPoint")
        Assert.Equal(2, pts.Length)
        ' The second option is drawn below the first.
        Assert.True(pts(1).Y > pts(0).Y)
        Dialogs.Answer(Sub() f.Close(), DialogResult.OK)
    End Sub

    <Fact>
    Public Sub EventPreviewPlaysTheBgmFromItsProjectPath()
        Dim ps As ProjectSetting = Project()
        Dim bgm As String = IO.Path.Combine(IO.Path.GetTempPath(), "prev.mp3")
        ' Three bytes are not real audio, so only the preview's BGMPlaying flag is checked.
        IO.File.WriteAllBytes(bgm, {1, 2, 3})
        ps.EventScript = "<label main>$$【BGM再生】//" & bgm & "$$【クリック待ち】//$$</label main>$$"
        Dim f As New EventPrevForm("main", ps)
        f.Show()
        ' The sound object is read before closing, so the same object is checked after the form is
        ' gone.
        Dim ms As Object = Member(f, "ms")
        Assert.True(ms.BGMPlaying)
        Dialogs.Answer(Sub() f.Close(), DialogResult.OK)
        Assert.False(ms.BGMPlaying)
    End Sub

    <Fact>
    Public Sub AlbumPreviewPagesNineThumbnailsAPage()
        Dim ps As ProjectSetting = Project()
        ps.ExtraBgImg = Png("album.png", Color.DarkGreen)
        ' Ten entries at nine a page make two pages, and the tenth, ThumbnailPic(9), sits on the
        ' second.
        ps.ThumbnailSetting = String.Join(",", Enumerable.Repeat("<" & Png("th.png", Color.Orange) & " :main,1>", 10))
        ' The editor's thumbnail array is filled only if it is still empty, because mf lives
        ' across tests.
        If mf.ThumbnailPic Is Nothing Then
            mf.ThumbnailPic = {mf.ThumbnailPic1, mf.ThumbnailPic2, mf.ThumbnailPic3, mf.ThumbnailPic4, mf.ThumbnailPic5, mf.ThumbnailPic6, mf.ThumbnailPic7, mf.ThumbnailPic8, mf.ThumbnailPic9}
        End If
        Dim f As New ExtraPrevForm(1, ps)
        f.Show()
        Assert.Equal(2, f.ExtraBgPic.Length)
        Assert.Same(f.ExtraBgPic(1), f.ThumbnailPic(9).Parent)
        Assert.True(f.ExtraBgPic(0).Visible)

        Member(f, "ExtraPrevForm_KeyDown", f, New KeyEventArgs(Keys.PageUp))

        Assert.False(f.ExtraBgPic(0).Visible)
        Assert.True(f.ExtraBgPic(1).Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub StaffRollPreviewFadesToSepiaAndRollsThePages()
        Dim ps As ProjectSetting = Project()
        ps.StaffrollMsg = "Staff<br>Alice<p>Bob"
        ps.StaffrollPrevImg = Png("roll.png", Color.SteelBlue)
        ps.StaffrollMode = 0
        Dim f As New StaffrollPrevForm(ps)
        f.Show()
        Application.DoEvents()
        Assert.True(f.StaffRollTimer.Enabled)
        ' The image is SteelBlue (R 70, B 180), so a red above blue shows the picture was
        ' recoloured.
        Dim c As Color = New Bitmap(f.MainPic.Image).GetPixel(10, 10)
        Assert.True(c.R > c.B)

        ' The tick is called directly instead of waiting for the timer.
        Member(f, "StaffRollTimer_Tick", f, EventArgs.Empty)

        Assert.True(Has(f.StaffRollPic.Image, Color.White))
        Dialogs.Answer(Sub() f.Close(), DialogResult.OK)

        ' A project without a staff-roll text rolls one empty page.
        ps.StaffrollMsg = Nothing
        f = New StaffrollPrevForm(ps)
        f.Show()
        Application.DoEvents()
        Assert.True(f.StaffRollTimer.Enabled)
        Dialogs.Answer(Sub() f.Close(), DialogResult.OK)
    End Sub

End Class
