Imports System.Reflection

Public Class PlayerStartTests

    ' Tests run in tests/SellezaTests/bin, which has no Data: Load warns and closes.
    <Fact>
    Public Sub LoadWithoutDataWarnsAndCloses()
        Dim f As New Selleza.MainForm
        Assert.Equal({"警告"}, Dialogs.Answer(Sub() f.Show(), DialogResult.OK))
        Assert.True(f.IsDisposed)
    End Sub

    ' SetCtrlProperty sizes the slot list; DrawSaveStr lays its rows where SavePic_MouseMove
    ' hit-tests: the pointer moved down the picture meets slots 1 to 16 in order.
    <Fact>
    Public Sub SaveSlotsLieTopToBottom()
        Selleza.GameSetting.Resol_Size = New Size(640, 480)
        GetType(Selleza.MainForm).GetMethod("SetCtrlProperty", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New Selleza.MainForm, Nothing)
        Selleza.GameSetting.MW_Font = New Font("MS UI Gothic", 10)
        Selleza.GameSetting.MW_Margin = 12
        Selleza.GameSetting.DrawRatio = 1
        Selleza.My.MyProject.Forms.MainForm.ShownForm = 1
        Dim sd As New Selleza.SaveData With {.SavePoint_DateTime = Enumerable.Repeat("--/--/-- --:--", 16).ToArray()}
        Dim sf As New Selleza.SaveForm(sd, Selleza.LabelShowMode.Load_Mode)
        sf.Size = Selleza.GameSetting.SaveForm_Size
        sf.Show()
        Dim move As MethodInfo = GetType(Selleza.SaveForm).GetMethod("SavePic_MouseMove", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim seen As New List(Of Integer) From {sf.SaveNo}
        For y As Integer = 0 To sf.SavePic.Height - 1
            Cursor.Position = sf.SavePic.PointToScreen(New Point(sf.SavePic.Width \ 2, y))
            move.Invoke(sf, {sf.SavePic, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0)})
            If sf.SaveNo <> seen.Last() Then seen.Add(sf.SaveNo)
        Next
        sf.Close()
        Selleza.My.MyProject.Forms.MainForm.ShownForm = 0
        Assert.Equal(Enumerable.Range(0, 16), seen)
    End Sub

End Class
