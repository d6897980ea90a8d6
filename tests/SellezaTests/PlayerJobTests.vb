Imports System.IO
Imports System.Reflection

''' <summary>
''' The player's jobs on a game built by the editor, driven through the player's own handlers.
''' </summary>
Public Class PlayerJobTests
    Implements IDisposable

    Private ReadOnly data As String = Path.Combine(Application.StartupPath, "Data")
    Private player As Selleza.MainForm

    ' The game: the album asked for (ExtraMode 2), a scene, a face, a stand on the left, a text and
    ' a wait, then a choice between b and メイン; b takes the stand away, shows another scene and ends.
    Public Sub New()
        Dim src As String = Path.Combine(Path.GetTempPath(), "PlayerJobTestsSrc")
        Dim a As String = Path.Combine(src, "a.png"), b As String = Path.Combine(src, "b.png")
        Directory.CreateDirectory(src)
        For Each png As String In {a, b}
            Using bmp As New Bitmap(8, 8)
                bmp.Save(png, Imaging.ImageFormat.Png)
            End Using
        Next
        File.WriteAllText(Path.Combine(src, "m.mp3"), "m")
        Dim editor As Selleza_dt.MainForm = Selleza_dt.My.MyProject.Forms.MainForm
        editor.Show()
        editor.NewProject()
        With editor.ps
            .GameTittle = "Jobs"
            .ExtraMode = 2
            .TittleBGM = Path.Combine(src, "m.mp3")
            .EventScript = "<label メイン>$$【グラフィック表示】//" & a & "$$【フェイス表示】//" & b & "$$【立ち絵表示】//" & a & ",true,1$$" &
                "【テキスト表示】//一$$【クリック待ち】//$$【選択肢表示】//<""B"":b>,<""M"":メイン>$$</label メイン>$$" &
                "<label b>$$【立ち絵削除】//1$$【グラフィック表示】//" & b & "$$【テキスト表示】//二$$【クリック待ち】//$$</label b>$$"
        End With
        Dim game As String = Path.Combine(Path.GetTempPath(), "PlayerJobTestsGame")
        Assert.True(editor.BuildGame(game))
        editor.NewProject()
        editor.Hide()
        My.Computer.FileSystem.CopyDirectory(Path.Combine(game, "Data"), data, True)
        Start()
    End Sub

    ' The player closed from the title, its Data and per-user files gone, so other tests start clean.
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not player.IsDisposed Then
            player.ShownForm = 0
            player.Close()
        End If
        For Each fn As String In {"UserSetting.dat", "Save.dat"}
            File.Delete(Path.Combine(player.LocalAppFolderPath, fn))
        Next
        Directory.Delete(data, True)
    End Sub

    ''' <summary>
    ''' Start button: the event from メイン stops at its wait, the keys run it on to the choice (the
    ''' label already reached marked True), Enter jumps to b, the end runs the staff roll back to the
    ''' title. The album stays closed though the project asked for it.
    ''' </summary>
    <Fact>
    Public Sub EventRunsFromTheStartButtonThroughTheChoiceToTheStaffRoll()
        Assert.False(player.ExtraBtnPic.Visible)
        Call_("StartBtn_Enter")
        Pump(Function() player.ShownForm = 1)
        Assert.Equal({"a.png", "b.png", "a.png,true", "set_txt;一"}, {player.MainImg, player.FaceImg, player.StandImg(1), player.SavePoint_Script})
        Key(Keys.Enter)
        Assert.Equal({"B", "b", "False", "M", "メイン", "True"}, CType(Field("SelectStr"), String(,)).Cast(Of String)())
        Key(Keys.Enter)
        Pump(Function() player.ExeLabelName = "b")
        Assert.Equal({"b.png", "Nothing"}, {player.MainImg, player.StandImg(1)})
        player.StaffrollTimer.Interval = 10
        Key(Keys.Enter)
        Assert.Equal(2S, player.ShownForm)
        Assert.True(player.sd.GameClearFlag)
        Pump(Function() player.ShownForm = 0)
        Assert.True(player.TittlePic.Visible)
    End Sub

    ''' <summary>
    ''' The menu shows only with the pointer at the top of the scene. A slot saved from it at the
    ''' first text is, after the game is closed and started again, loaded back from label b to that
    ''' line and its pictures.
    ''' </summary>
    <Fact>
    Public Sub SlotSavedFromTheMenuLoadsBackAfterARestart()
        Call_("StartBtn_Enter")
        Pump(Function() player.ShownForm = 1)
        For Each y As Integer In {player.MainPic.Height \ 2, 2}
            Cursor.Position = player.MainPic.PointToScreen(New Point(10, y))
            Call_("MainPic_MouseMove", player.MainPic, New MouseEventArgs(MouseButtons.None, 0, 10, y, 0))
            Assert.Equal(y = 2, player.MenuStrip.Visible)
        Next
        FromMenu("セーブToolStripMenuItem_Click")
        Assert.Equal("set_txt;一", player.sd.SavePoint_Script(0))
        Assert.Equal({"ゲーム中断"}, Dialogs.Answer(Sub() player.Close(), DialogResult.Yes))
        player.Close()
        Start()
        Call_("StartBtn_Enter")
        Pump(Function() player.ShownForm = 1)
        Key(Keys.Enter)
        Key(Keys.Enter)
        Pump(Function() player.ExeLabelName = "b")
        FromMenu("ロードToolStripMenuItem_Click")
        Assert.Equal({"メイン", "a.png", "b.png", "a.png,true", "set_txt;一"}, {player.ExeLabelName, player.MainImg, player.FaceImg, player.StandImg(1), player.SavePoint_Script})
        Assert.Equal("wait;", player.ExeEventScript.Items(CInt(Field("LinePointer")) - 1))
    End Sub

    ''' <summary>
    ''' Volumes, message speed and full screen changed in OptionForm are kept in the per-user
    ''' UserSetting; the exit button ends the game and removes the temporary folders.
    ''' </summary>
    <Fact>
    Public Sub OptionsAreKeptAfterTheExitButton()
        Dim op As New Selleza.OptionForm(player.ms, player.us)
        op.Show()
        op.BGMTrackBar.Value = 6
        op.SETrackBar.Value = 3
        op.MsgSpeedTrackBar.Value = 7
        For Each bar As String In {"BGMTrackBar", "SETrackBar", "MsgSpeedTrackBar"}
            op.GetType().GetMethod(bar & "_Scroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(op, {op, EventArgs.Empty})
        Next
        op.FullScMode.Checked = True
        op.Close()
        Call_("ExitBtn_Enter")
        Pump(Function() player.IsDisposed)
        Assert.False(Directory.Exists(player.TempFolderPath))
        Assert.False(Directory.Exists(player.BGMTempFolderPath))
        player = Selleza.My.MyProject.Forms.MainForm
        player.Show()
        Assert.Equal({600, 300, 70, 1}, {player.us.BGMVolume, player.us.SEVolume, player.us.MsgSpeed, CInt(player.us.ScreenMode)})
    End Sub

    ''' <summary>
    ''' The title keys reach the form while the free-licence link holds the focus: Right goes to the
    ''' start button, and the link is not opened.
    ''' </summary>
    <Fact>
    Public Sub TitleKeysPassTheFocusedLink()
        Dim m As Message = Message.Create(player.FreeLicenseLinkLabel.Handle, &H100, New IntPtr(Keys.Right), IntPtr.Zero)
        Dim args() As Object = {m}
        Assert.True(GetType(Control).GetMethod("ProcessKeyMessage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(player.FreeLicenseLinkLabel, args))
        Assert.Equal(0S, Field("ChoiceBtnNo"))
    End Sub

    Private Sub Start()
        player = Selleza.My.MyProject.Forms.MainForm
        player.Show()
        player.us.MsgSpeed = 0
    End Sub

    Private Sub Call_(ByVal name As String, ByVal ParamArray args() As Object)
        CallPrivate(player, name, args)
    End Sub

    Private Function Field(ByVal name As String) As Object
        Return GetType(Selleza.MainForm).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(player)
    End Function

    Private Sub Key(ByVal k As Keys)
        Call_("MainForm_KeyDown", player, New KeyEventArgs(k))
        Call_("MainForm_KeyUp", player, New KeyEventArgs(k))
    End Sub

    ''' <summary>
    ''' Runs the timers and the UI until done, for at most 20 seconds.
    ''' </summary>
    Private Shared Sub Pump(ByVal done As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(20)
        Do Until done() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Runs the menu item; in the SaveForm it opens, the keys go up to the first slot and Enter
    ''' saves or loads it.
    ''' </summary>
    Private Sub FromMenu(ByVal item As String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each sf As Selleza.SaveForm In Application.OpenForms.OfType(Of Selleza.SaveForm)().ToList()
                                   t.Stop()
                                   For Each k As Keys In Enumerable.Repeat(Keys.Up, 15).Concat({Keys.Enter})
                                       GetType(Selleza.SaveForm).GetMethod("SaveForm_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sf, {sf, New KeyEventArgs(k)})
                                   Next
                                   If sf.Visible Then sf.Close()
                               Next
                           End Sub
        t.Start()
        Call_(item, player, EventArgs.Empty)
        t.Dispose()
    End Sub

End Class
