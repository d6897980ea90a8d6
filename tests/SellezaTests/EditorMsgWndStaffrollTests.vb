Imports System.Reflection

Public Class EditorMsgWndStaffrollTests

    Private ReadOnly f As Selleza_dt.MainForm = Selleza_dt.My.MyProject.Forms.MainForm

    Private Sub Click(ByVal handler As String)
        ' Every handler here is called with the form itself as sender.
        CallPrivate(f, handler, f, EventArgs.Empty)
    End Sub

    Private Sub SaveAndReopen()
        ' The project is saved to a temp file, reset, and opened again, so the controls are
        ' refilled from the file, not left over.
        Dim path As String = IO.Path.GetTempFileName()
        Assert.True(f.SaveProject(path))
        f.NewProject()
        f.OpenProject(path)
    End Sub

    <Fact>
    Public Sub MsgWndColoursAndStyleReachProjectAndComeBack()
        f.NewProject()
        Click("MW_BgColorTransparentSetBtn_Click")
        ' Index 1 of the style box maps to Bold.
        f.MW_FontStyleCmb.SelectedIndex = 1
        ' Unchecking the shadow also disables the shadow colour field.
        f.MW_ShadowOptCheck.Checked = False
        Assert.Equal(0, f.ps.MW_BgColor_A)
        Assert.Equal(FontStyle.Bold, f.ps.MW_FontStyle)
        Assert.False(f.ps.MW_ShadowOpt Or f.MW_ShadowColorField.Enabled)

        SaveAndReopen()
        ' ARGB values are compared because Color equality also compares names, and Transparent is
        ' a named colour.
        Assert.Equal(Color.Transparent.ToArgb(), f.MW_BgColorLabel.BackColor.ToArgb())
        Assert.Equal(1, f.MW_FontStyleCmb.SelectedIndex)
        Assert.False(f.MW_ShadowOptCheck.Checked Or f.MW_ShadowColorField.Enabled)
    End Sub

    <Fact>
    Public Sub ColourDialogCancelKeepsTheColour()
        f.NewProject()
        ' Cancelling the colour dialog leaves the default white in all four components.
        Dialogs.Answer(Sub() Click("MW_FontColorSetBtn_Click"), DialogResult.Cancel)
        Assert.Equal(Color.White.ToArgb(), Color.FromArgb(f.ps.MW_FontColor_A, f.ps.MW_FontColor_R, f.ps.MW_FontColor_G, f.ps.MW_FontColor_B).ToArgb())
    End Sub

    <Fact>
    Public Sub StaffrollTextIsStoredAsThePlayerReadsIt()
        f.NewProject()
        ' Monoの TextBox で入力した改行は Environment.NewLine（Lf）
        f.StaffrollEditTxt.Text = "Staff" & Environment.NewLine & "A"
        f.StaffrollEditTxt.SelectionStart = f.StaffrollEditTxt.TextLength
        ' Inserts "<p>" at the caret, which was placed at the end of the text.
        Click("SR_FormFeedInsBtn_Click")
        f.StaffrollEditTxt.AppendText("B")
        f.StaffrollMode2.Checked = True
        Assert.Equal("Staff<br>A<p>B", f.ps.StaffrollMsg)
        Assert.Equal(1, f.ps.StaffrollMode)

        SaveAndReopen()
        ' When reopened, "<br>" is shown as a CRLF line break while "<p>" stays visible.
        Assert.Equal("Staff" & vbCrLf & "A<p>B", f.StaffrollEditTxt.Text)
        Assert.True(f.StaffrollMode2.Checked)
    End Sub

End Class
