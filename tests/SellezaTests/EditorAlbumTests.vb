Imports System.Reflection
Imports Selleza_dt

Public Class EditorAlbumTests
    ''' <summary>
    ''' Shared default MainForm, reset for each test by Open, which replaces ps.
    ''' </summary>
    Private ReadOnly f As MainForm = Selleza_dt.My.MyProject.Forms.MainForm

    Private Sub Run(ByVal name As String, ByVal ParamArray args() As Object)
        ' Private handlers are invoked by reflection, as the form's own events would call them.
        CallPrivate(f, name, args)
    End Sub

    Private Sub Open(ByVal ThumbnailSetting As String)
        ' Every image setting is "Nothing", so no file is loaded. Label A has one line and label B
        ' has two, for the thumbnail entries to point at.
        f.ps = New ProjectSetting With {.ExtraBgImg = "Nothing", .BlindImg = "Nothing", .ExtraBGM = "Nothing", .Resol_Width = 480, .Resol_Height = 480, .ThumbnailSetting = ThumbnailSetting,
            .EventScript = "<label A>$$【クリック待ち】//$$</label A>$$<label B>$$【クリック待ち】//$$【クリック待ち】//$$</label B>$$"}
        Run("SetExtraCtrl")
    End Sub

    <Fact>
    Public Sub AddAppendsTheDialogsThumbnail()
        Open("<Nothing :A,1>")
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each tsf In Application.OpenForms.OfType(Of ThumbnailSetForm)().ToList()
                                   t.Stop()
                                   tsf.Thumbnail_LabelNameTxt.Text = "B"
                                   tsf.Thumbnail_LineNoTxt.Value = 2
                                   tsf.OkBtn.PerformClick()
                               Next
                           End Sub
        t.Start()
        Run("ThumbnailAddBtn_Click", f.ThumbnailAddBtn, EventArgs.Empty)
        ' The new entry is appended after the existing one with "Nothing" as its image, since none
        ' was chosen.
        Assert.Equal("<Nothing :A,1>,<Nothing :B,2>", f.ps.ThumbnailSetting)
        Assert.Equal(2, f.ThumbnailList.Rows.Count)
    End Sub

    <Fact>
    Public Sub OpenFillsRowsAndMoveDeleteRewriteTheSetting()
        Dim img As String = IO.Path.Combine(IO.Path.GetTempPath(), "album_t.png")
        Using b As New Bitmap(4, 4)
            b.Save(img)
        End Using
        Open("<" & img & ",true :A,1>,<Nothing :B,2>,<Nothing :A,3>")
        ' Row cells are the stored path with its flag, the file name alone, the label, and the
        ' line number as an integer.
        Assert.Equal(New Object() {img & ",true", "album_t.png", "A", 1}, f.ThumbnailList.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value).ToArray())

        f.ThumbnailList.CurrentCell = f.ThumbnailList.Rows(2).Cells(1)
        ' Up on the third row swaps it with the second, giving A,1 then A,3 then B,2.
        Run("ThumbnailUpDownBtn_Click", f.ThumbnailUpBtn, EventArgs.Empty)
        Assert.Equal("<" & img & ",true :A,1>,<Nothing :A,3>,<Nothing :B,2>", f.ps.ThumbnailSetting)

        f.ThumbnailList.CurrentCell = f.ThumbnailList.Rows(2).Cells(1)
        Run("ThumbnailUpDownBtn_Click", f.ThumbnailDownBtn, EventArgs.Empty)
        ' Down on the last row changes nothing, and delete then removes that row (B,2) from the
        ' setting.
        Run("ThumbnailDelBtn_Click", f.ThumbnailDelBtn, EventArgs.Empty)
        Assert.Equal("<" & img & ",true :A,1>,<Nothing :A,3>", f.ps.ThumbnailSetting)
    End Sub

    <Fact>
    Public Sub NineThumbnailsMakeAPage()
        Open(String.Join(",", Enumerable.Repeat("<Nothing :A,1>", 10)))
        ' Ten entries at nine per page make two pages, and deleting one leaves nine on a single
        ' page.
        Assert.Equal("1 / 2", f.SelectPageLabel.Text)
        f.ThumbnailList.CurrentCell = f.ThumbnailList.Rows(0).Cells(1)
        Run("ThumbnailDelBtn_Click", f.ThumbnailDelBtn, EventArgs.Empty)
        Assert.Equal("1 / 1", f.SelectPageLabel.Text)
        ' The preview form computes its own page count from the same ps and must agree with the
        ' editor's label.
        Dim epf As New ExtraPrevForm(1, f.ps)
        GetType(ExtraPrevForm).GetMethod("ExtraPrevForm_Load", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(epf, {epf, EventArgs.Empty})
        Assert.Equal(1, GetType(ExtraPrevForm).GetField("PageCount", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(epf))
        epf.Dispose()
    End Sub

    ''' <summary>
    ''' A removal at an unknown position still counts as a line of its label, and a script without
    ''' labels opens the dialog with an empty list.
    ''' </summary>
    <Fact>
    Public Sub ThumbnailDialogListsEveryLineOfTheLabel()
        Dim ps As New ProjectSetting With {.EventScript = "<label A>$$【立ち絵削除】//5$$【クリック待ち】//$$</label A>$$"}
        Dim tsf As New ThumbnailSetForm(ps) With {.Thumbnail_Img = "Nothing", .Thumbnail_LabelName = "A", .Thumbnail_LineNo = 2}
        tsf.Show()
        Assert.Equal("【クリック待ち】//", tsf.Thumbnail_ScriptTxt.Text)
        tsf.Close()
        ps.EventScript = ""
        ' With an empty script and no label name, the dialog opens and lists nothing.
        tsf = New ThumbnailSetForm(ps) With {.Thumbnail_Img = "Nothing", .Thumbnail_LabelName = "", .Thumbnail_LineNo = 1}
        tsf.Show()
        Assert.Empty(tsf.Thumbnail_ScriptList.Items)
        tsf.Close()
    End Sub
End Class
