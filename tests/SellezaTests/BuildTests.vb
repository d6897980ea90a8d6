Imports System.IO

Public Class BuildTests

    ''' <summary>
    ''' This is the editor's default form instance, shared with the other test classes, so each test
    ''' resets it with NewProject.
    ''' </summary>
    Private ReadOnly editor As Selleza_dt.MainForm = Selleza_dt.My.MyProject.Forms.MainForm

    Public Sub New()
        editor.Show()
    End Sub

    ''' <summary>
    ''' A project built by the editor is read back by the player's own Load and readers.
    ''' </summary>
    <Fact>
    Public Sub PlayerReadsTheBuiltGame()
        Dim src As String = Path.Combine(Path.GetTempPath(), "BuildTestsSrc")
        Dim game As String = Path.Combine(Path.GetTempPath(), "BuildTestsGame")
        ' The built Data folder is later copied here, next to the test binaries, for the player to
        ' load.
        Dim data As String = Path.Combine(Application.StartupPath, "Data")
        Directory.CreateDirectory(src)
        Dim png As String = Path.Combine(src, "a.png")
        Using b As New Bitmap(8, 8)
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        ' The sound file only needs to exist, because the build is checked to copy it into
        ' Data\SE.
        File.WriteAllText(Path.Combine(src, "se.wav"), "se")
        editor.NewProject()
        With editor.ps
            .GameTittle = "Built"
            .TittleImg = png
            .StartBtnImg = png & ",true"
            .ClickSE = Path.Combine(src, "se.wav")
            .StartBtn_Point = New Point(10, 20)
            ' "<p>" separates staff-roll pages and "<br>" stays inside a page, giving the player
            ' {"A<br>B", "C"}.
            .StaffrollMsg = "A<br>B<p>C"
            ' Each entry has the form "<image path :label,line>". The player receives only the
            ' file name plus any ",true", and "label,line" separately.
            .ThumbnailSetting = "<" & png & " :メイン,1>,<" & png & ",true :b,2>"
            ' The player gets one command per editor line, with paths cut to file names. An
            ' "exit;" is placed before each closing label tag, as the expected list shows.
            .EventScript = "<label メイン>$$【グラフィック表示】//" & png & "$$【テキスト表示】//一<br>二$$【クリック待ち】//$$" &
                "【立ち絵表示】//" & png & ",true,1$$【立ち絵表示】//" & png & "$$【選択肢表示】//<""行く"":b>,<""戻る"":メイン>,<""残る"":b>$$</label メイン>$$<label b>$$【立ち絵削除】//1$$</label b>$$"
        End With
        Assert.True(editor.BuildGame(game))
        Assert.True(File.Exists(Path.Combine(game, "Selleza.exe")))
        Assert.True(File.Exists(Path.Combine(game, "Data", "SE", "se.wav")))

        ' Overwrite is True so that Data from an earlier run is replaced.
        My.Computer.FileSystem.CopyDirectory(Path.Combine(game, "Data"), data, True)
        Try
            Dim player As Selleza.MainForm = Selleza.My.MyProject.Forms.MainForm
            player.Show()
            Assert.Equal("Built", player.Text)
            Assert.Equal(New Size(640, 480), Selleza.GameSetting.Resol_Size)
            Assert.Equal(New Point(10, 20), Selleza.GameSetting.StartBtn_Point)
            Assert.True(Selleza.GameSetting.TrialMode)
            Assert.Equal({"A<br>B", "C"}, Selleza.GameSetting.StaffrollMsg)
            Assert.Equal("se.wav", Selleza.GameSetting.ClickSE)
            ' The message window is shown with alpha 127.
            Assert.Equal(127, player.MsgWndPic.BackColor.A) ' 半透明で表示する（MW_BgColorOpt）
            Assert.Equal({"a.png", "a.png,true"}, Selleza.GameSetting.ThumbnailImg)
            Assert.Equal({"メイン,1", "b,2"}, Selleza.GameSetting.ThumbnailSetting)
            Assert.Equal({"<label メイン>", "set_img;a.png", "set_txt;一<br>二", "wait;", "set_stand_img;a.png,true,1", "set_stand_img;a.png",
                          "select;<""行く"":b>,<""戻る"":メイン>,<""残る"":b>", "exit;", "</label メイン>", "<label b>", "del_stand_img;1", "exit;", "</label b>"},
                         player.ExeEventScript.Items.Cast(Of String)())
            player.Close()
        Finally
            ' Runs even when an assertion fails, so no copied Data or changed project leaks into
            ' later tests.
            Directory.Delete(data, True)
            editor.NewProject()
            editor.Hide()
        End Try
    End Sub

    ''' <summary>
    ''' A missing file shows Crypto's error and the build reports that it did not complete.
    ''' </summary>
    <Fact>
    Public Sub MissingFileStopsTheBuild()
        editor.NewProject()
        editor.ps.TittleImg = Path.Combine(Path.GetTempPath(), "no-such.png")
        Dim result As Boolean = True
        ' Every dialog is answered OK. The encryption error is expected first and the general
        ' error second.
        Assert.Equal({"暗号化エラー", "エラー"}, Dialogs.Answer(Sub() result = editor.BuildGame(Path.Combine(Path.GetTempPath(), "BuildTestsMissing")), DialogResult.OK))
        Assert.False(result)
        editor.NewProject()
    End Sub

End Class
