Imports System.Reflection
Imports Selleza_dt

''' <summary>
''' The editor's title-screen tab, driven through MainForm's controls.
''' </summary>
Public Class EditorTitleTabTests

    ''' <summary>The default MainForm with a new project (640x480) shown in the title tab.</summary>
    Private Shared Function Editor() As MainForm
        ' The shared default form, reset to a new 640x480 project each time.
        Dim f As MainForm = Selleza_dt.My.MyProject.Forms.MainForm
        f.NewProject()
        Return f
    End Function

    Private Shared Sub Mouse(ByVal p As PictureBox, ByVal name As String, ByVal x As Integer, ByVal y As Integer)
        ' Calls the protected Control handlers directly with the left button, so the drag code
        ' runs without real mouse input.
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub ScreenSizeChoiceGivesResolution()
        Dim f As MainForm = Editor()
        f.ScreenSize3.Checked = True
        Assert.Equal(New Size(1024, 768), New Size(f.ps.Resol_Width, f.ps.Resol_Height))
        Assert.Equal("1024×768", f.ScreenSize3.Text)
        ' Choosing 1024x768 also resizes the message-window preview font to 16.
        Assert.Equal(16.0F, GetType(MainForm).GetField("md_MsgWnd", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f).fnt.Size)   ' the message-window preview follows
        f.ScreenRatio1.Checked = True
        Assert.Equal(New Size(768, 768), New Size(f.ps.Resol_Width, f.ps.Resol_Height))
        ' The square ratio relabels the size choices and caps the left spinner at width minus the
        ' 160 button width: 768 - 160 = 608.
        Assert.Equal("600×600", f.ScreenSize2.Text)
        Assert.Equal(768 - 160, CInt(f.StartBtnLeftTxt.Maximum))
        Assert.Equal(New Size(480, 480), f.T_ImagePanel.Size)
    End Sub

    <Fact>
    Public Sub DragAndSpinnersAgree()
        Dim f As MainForm = Editor()
        f.ScreenSize3.Checked = True   ' 1024x768: the preview is drawn at 1/1.6
        Dim p As PictureBox = f.StartBtnPic
        Assert.Equal(New Point(150, 188), p.Location)
        Mouse(p, "OnMouseMove", 10, 10)
        ' Dragging from (10,10) to (60,72) moves the box by (50,62): (150,188) becomes (200,250),
        ' stored as 200×1.6 = 320 and 250×1.6 = 400.
        Mouse(p, "OnMouseMove", 60, 72)
        Mouse(p, "OnMouseUp", 60, 72)
        Assert.Equal(New Point(200, 250), p.Location)
        Assert.Equal(New Point(320, 400), f.ps.StartBtn_Point)
        Assert.Equal(400, CInt(f.StartBtnTopTxt.Value))
        ' The spinner value maps back to the preview: 480 / 1.6 = 300.
        f.StartBtnLeftTxt.Value = 480
        Assert.Equal(New Point(300, 250), p.Location)
    End Sub

    <Fact>
    Public Sub ButtonStaysInsideTheTitleImage()
        Dim f As MainForm = Editor()
        Dim p As PictureBox = f.ExitBtnPic
        Mouse(p, "OnMouseMove", 0, 0)
        ' At 640x480 the preview is 1:1, and an oversized drag is clamped to 640 - 160 and 480 -
        ' 40.
        Mouse(p, "OnMouseMove", 5000, 5000)
        Assert.Equal(New Point(640 - 160, 480 - 40), p.Location)
        Mouse(p, "OnMouseUp", 0, 0)
        Assert.Equal(New Point(480, 440), f.ps.ExitBtn_Point)
        ' A 200-wide button moves the stored x to 640 - 200 = 440, so its right edge stays at 640.
        f.T_BtnWidthTxt.Value = 200   ' a wider button pushes it back inside
        Assert.Equal(New Point(440, 440), f.ps.ExitBtn_Point)
        Assert.Equal(640, p.Right)
    End Sub

End Class
