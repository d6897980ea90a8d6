Imports System.Reflection
Imports Selleza_dt

''' <summary>
''' The event tab's labels and script lines, through MainForm's handlers on ps.EventScript.
''' </summary>
Public Class EditorScriptTests
    ''' <summary>
    ''' Shared default MainForm; Start resets it for each test.
    ''' </summary>
    Private ReadOnly F As MainForm = Selleza_dt.My.MyProject.Forms.MainForm

    Private Sub Run(ByVal name As String, ByVal ParamArray args() As Object)
        CallPrivate(F, name, args)
    End Sub

    Private Sub Click(ByVal name As String, ByVal sender As Object)
        Run(name, sender, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Puts the script straight into ps, rebuilds the label list from it with SetEventCtrl, and
    ''' selects the given label.
    ''' </summary>
    Private Sub Start(ByVal script As String, ByVal label As Integer)
        F.NewProject()
        F.ps.EventScript = script
        Run("SetEventCtrl")
        F.LabelList.SelectedIndex = label
    End Sub

    ''' <summary>
    ''' The main label holds a choice whose two targets both name label b, so renames can be checked
    ''' in the choice text.
    ''' </summary>
    Private Const M As String = "<label メイン>$$【選択肢表示】//<""x"":b>,<""y"":b>$$</label メイン>$$"

    <Fact>
    Public Sub LabelsAddRenameWithChoicesAndDeleteAsks()
        Start(M & "<label b>$$【クリック待ち】//$$</label b>$$", 0)
        Assert.Equal({"メイン", "b"}, F.LabelList.Items.Cast(Of String)())
        ' With the main label selected, the new label is inserted right after it, ahead of b, and
        ' becomes the selection.
        Run("LabelAdd", "c")
        Assert.Equal(M & "<label c>$$</label c>$$<label b>$$【クリック待ち】//$$</label b>$$", F.ps.EventScript)
        Assert.Equal("c", F.LabelList.SelectedItem)

        F.LabelList.SelectedIndex = 2
        ' A rename rewrites both the label tags and every choice target ":b>" into ":d>".
        Run("LabelRename", "d")
        Assert.Equal(M.Replace(":b>", ":d>") & "<label c>$$</label c>$$<label d>$$【クリック待ち】//$$</label d>$$", F.ps.EventScript)

        Dim before As String = F.ps.EventScript
        Dialogs.Answer(Sub() Click("LabelDelBtn_Click", F.LabelDelBtn), DialogResult.No)
        Assert.Equal(before, F.ps.EventScript)
        ' No keeps the script. Yes removes label d with its lines, while the choices still name d,
        ' and the selection moves to c.
        Dialogs.Answer(Sub() Click("LabelDelBtn_Click", F.LabelDelBtn), DialogResult.Yes)
        Assert.Equal(M.Replace(":b>", ":d>") & "<label c>$$</label c>$$", F.ps.EventScript)
        Assert.Equal("c", F.LabelList.SelectedItem)

        ' The main label is neither deleted nor renamed.
        F.LabelList.SelectedIndex = 0
        ' Selecting the main label makes delete and rename return without opening any dialog.
        Assert.Empty(Dialogs.Answer(Sub() Click("LabelDelBtn_Click", F.LabelDelBtn), DialogResult.Yes))
        Assert.Empty(Dialogs.Answer(Sub() Click("LabelEditBtn_Click", F.LabelEditBtn), DialogResult.Cancel))
    End Sub

    <Fact>
    Public Sub LabelsMoveWithTheirLinesAndTheMainStaysFirst()
        Start(M & "<label b>$$【クリック待ち】//$$</label b>$$<label c>$$</label c>$$", 2)
        ' With c at index 2, Up swaps it with b and keeps c selected.
        Click("LabelMoveBtn_Click", F.LabelUpBtn)
        Assert.Equal(M & "<label c>$$</label c>$$<label b>$$【クリック待ち】//$$</label b>$$", F.ps.EventScript)
        Assert.Equal("c", F.LabelList.SelectedItem)
        Dim before As String = F.ps.EventScript
        ' A second Up would move c above the main label, and Down on the main label is refused
        ' too, so the script stays unchanged.
        Click("LabelMoveBtn_Click", F.LabelUpBtn)
        F.LabelList.SelectedIndex = 0
        Click("LabelMoveBtn_Click", F.LabelDownBtn)
        Assert.Equal(before, F.ps.EventScript)
        F.LabelList.SelectedIndex = 1
        Click("LabelMoveBtn_Click", F.LabelDownBtn)
        Assert.Equal(M & "<label b>$$【クリック待ち】//$$</label b>$$<label c>$$</label c>$$", F.ps.EventScript)
    End Sub

    <Fact>
    Public Sub LinesAddAfterTheSelectedOneMoveAndDelete()
        Start(M & "<label b>$$【テキスト表示】//a<br>b$$【立ち絵表示】//img\s.png,true,1$$</label b>$$", 1)
        ' The list shows the stand image as its file name only, and position 1 as 左.
        Assert.Equal({"【テキスト表示】//a<br>b", "【立ち絵表示】//s.png,左"}, F.ScriptList.Items.Cast(Of String)())
        F.ScriptList.SelectedIndex = 0
        F.ScriptAddCmb.SelectedItem = "クリック待ち"
        Click("ScriptAddBtn_Click", F.ScriptAddBtn)
        Dim b As String = "<label b>$$【テキスト表示】//a<br>b$$【クリック待ち】//$$【立ち絵表示】//img\s.png,true,1$$</label b>$$"
        Assert.Equal(M & b, F.ps.EventScript)
        Assert.Equal(1, F.ScriptList.SelectedIndex)

        Click("ScriptMoveBtn_Click", F.ScriptUpBtn)
        ' The first Up moves the click wait to the top, and the second does nothing there.
        Click("ScriptMoveBtn_Click", F.ScriptUpBtn)
        Assert.Equal(M & b.Replace("【テキスト表示】//a<br>b$$【クリック待ち】//", "【クリック待ち】//$$【テキスト表示】//a<br>b"), F.ps.EventScript)
        Click("ScriptMoveBtn_Click", F.ScriptDownBtn)
        Assert.Equal(M & b, F.ps.EventScript)

        ' The click wait, moved back to index 1 by Down, is the selected line that gets deleted.
        Click("ScriptDelBtn_Click", F.ScriptDelBtn)
        Assert.Equal(M & "<label b>$$【テキスト表示】//a<br>b$$【立ち絵表示】//img\s.png,true,1$$</label b>$$", F.ps.EventScript)
        Dialogs.Answer(Sub() Click("ScriptAllDelBtn_Click", F.ScriptAllDelBtn), DialogResult.No)
        Assert.Equal(2, F.ScriptList.Items.Count)
        ' Delete-all asks first. Yes empties only label b and leaves the main label as it was.
        Dialogs.Answer(Sub() Click("ScriptAllDelBtn_Click", F.ScriptAllDelBtn), DialogResult.Yes)
        Assert.Equal(M & "<label b>$$</label b>$$", F.ps.EventScript)
    End Sub

End Class
