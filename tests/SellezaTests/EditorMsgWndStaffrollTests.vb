Imports System.Reflection
Imports Selleza_dt

Public Class EditorMsgWndStaffrollTests

    Private Shared Sub Run(ByVal f As MainForm, ByVal name As String, ParamArray args() As Object)
        GetType(MainForm).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Sub

    ' 新規・開くと同じく、MeStartingFlagを立ててpsをコントロールに反映したフォーム
    Private Shared Function Opened(ByVal ps As ProjectSetting) As MainForm
        Dim f As New MainForm
        f.ps = ps
        Dim flag As FieldInfo = GetType(MainForm).GetField("MeStartingFlag", BindingFlags.NonPublic Or BindingFlags.Instance)
        flag.SetValue(f, True)
        Run(f, "SetGameCtrl")
        Run(f, "SetStaffrollCtrl")
        flag.SetValue(f, False)
        Return f
    End Function

    Private Shared Function NewProject() As ProjectSetting
        Return New ProjectSetting With {.MW_FrameImg = "Nothing", .ClickSE = "Nothing", .StaffrollMsg = "",
            .StaffrollBGM = "Nothing", .StaffrollPrevImg = "Nothing", .Resol_Width = 640, .Resol_Height = 480,
            .StandImg_Size = New Size(200, 400), .MW_BgColor_A = 255, .MW_FontColor_A = 255, .MW_ShadowColor_A = 255}
    End Function

    Private Shared Function SavedAndOpened(ByVal ps As ProjectSetting) As MainForm
        Dim path As String = IO.Path.GetTempFileName()
        XmlSerialize.P_Serialize2(path, ps)
        Dim back As ProjectSetting = Nothing
        XmlSerialize.P_DeSerialize(path, back)
        IO.File.Delete(path)
        Return Opened(back)
    End Function

    <Fact>
    Public Sub MsgWndColoursAndStyleReachProjectAndComeBack()
        Dim f As MainForm = Opened(NewProject())
        Run(f, "MW_BgColorTransparentSetBtn_Click", f, EventArgs.Empty)
        f.MW_BgColorOptCheck.Checked = True
        f.MW_FontStyleCmb.SelectedIndex = 1
        f.MW_ShadowOptCheck.Checked = True
        Assert.Equal(0, f.ps.MW_BgColor_A)
        Assert.Equal(FontStyle.Bold, f.ps.MW_FontStyle)
        Assert.True(f.MW_ShadowColorField.Enabled)

        Dim g As MainForm = SavedAndOpened(f.ps)
        Assert.Equal(Color.Transparent.ToArgb(), g.MW_BgColorLabel.BackColor.ToArgb())
        Assert.True(g.MW_BgColorOptCheck.Checked)
        Assert.Equal(1, g.MW_FontStyleCmb.SelectedIndex)
        Assert.True(g.MW_ShadowOptCheck.Checked And g.MW_ShadowColorField.Enabled)
    End Sub

    <Fact>
    Public Sub ColourDialogCancelKeepsTheColour()
        Dim p As ProjectSetting = NewProject()
        p.MW_FontColor_R = 200
        Dim f As MainForm = Opened(p)
        Dialogs.Answer(Sub() Run(f, "MW_FontColorSetBtn_Click", f, EventArgs.Empty), DialogResult.Cancel)
        Assert.Equal(200, f.ps.MW_FontColor_R)
        Assert.Equal(255, f.ps.MW_FontColor_A)
    End Sub

    <Fact>
    Public Sub StaffrollTextIsStoredAsThePlayerReadsIt()
        Dim f As MainForm = Opened(NewProject())
        f.StaffrollEditTxt.Text = "Staff" & Environment.NewLine & "A"
        f.StaffrollEditTxt.SelectionStart = f.StaffrollEditTxt.TextLength
        Run(f, "SR_FormFeedInsBtn_Click", f, EventArgs.Empty)
        f.StaffrollEditTxt.AppendText("B")
        f.StaffrollMode2.Checked = True
        Assert.Equal("Staff<br>A<p>B", f.ps.StaffrollMsg)
        Assert.Equal(1, f.ps.StaffrollMode)

        Dim g As MainForm = SavedAndOpened(f.ps)
        Assert.Equal("Staff" & vbCrLf & "A<p>B", g.StaffrollEditTxt.Text)
        Assert.True(g.StaffrollMode2.Checked)
    End Sub

End Class
