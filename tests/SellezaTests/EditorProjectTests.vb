''' <summary>
''' Runs the editor's project lifecycle on the shared MainForm. A saved project reopens with its
''' title and the default script, which holds only the main label. The New menu item asks for
''' confirmation only after a change, and Cancel keeps the edit while No discards it. A file that is
''' not a project shows an error and leaves the current project untouched.
''' </summary>
Public Class EditorProjectTests

    Private ReadOnly f As Selleza_dt.MainForm = Selleza_dt.My.MyProject.Forms.MainForm

    <Fact>
    Public Sub SavedProjectOpensAgain()
        Dim path As String = IO.Path.GetTempFileName()
        f.NewProject()
        f.ps.GameTittle = "round trip"
        Assert.True(f.SaveProject(path))
        f.NewProject()
        Assert.Equal("", f.ps.GameTittle)
        f.OpenProject(path)
        Assert.Equal("round trip", f.ps.GameTittle)
        Assert.Equal("<label メイン>$$</label メイン>$$", f.ps.EventScript)
    End Sub

    <Fact>
    Public Sub NewAsksOnlyWhenChanged()
        Dim click As Action = Sub() f.新規作成NToolStripMenuItem.PerformClick()
        f.NewProject()
        ' With nothing changed, New opens no dialog at all.
        Assert.Empty(Dialogs.Answer(click, DialogResult.Cancel))
        f.ps.GameTittle = "changed"
        Assert.Equal({"確認"}, Dialogs.Answer(click, DialogResult.Cancel))
        Assert.Equal("changed", f.ps.GameTittle)
        Assert.Equal({"確認"}, Dialogs.Answer(click, DialogResult.No))
        Assert.Equal("", f.ps.GameTittle)
    End Sub

    <Fact>
    Public Sub NonProjectFileKeepsTheProject()
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, "not a project")
        f.NewProject()
        f.ps.GameTittle = "kept"
        Assert.Equal({"エラー"}, Dialogs.Answer(Sub() f.OpenProject(path), DialogResult.OK))
        Assert.Equal("kept", f.ps.GameTittle)
    End Sub

End Class
