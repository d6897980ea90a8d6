Partial Public Class MainForm

    'イベント作成タブ

    ''' <summary>
    ''' psの設定をこのタブのコントロールとプレビューに反映する（MeStartingFlag = True の間に呼ばれる）
    ''' </summary>
    Private Sub SetEventCtrl()
        Dim StartPos() As RadioButton = {EventStartPos1, EventStartPos2, EventStartPos3}
        Dim ExitPos() As RadioButton = {EventExitPos1, EventExitPos2}
        ' The radio buttons sit in arrays so each stored 0-based position picks its button
        ' directly, e.g. ps.EventStartPos 2 checks EventStartPos3.
        StartPos(ps.EventStartPos).Checked = True
        ExitPos(ps.EventExitPos).Checked = True
        ' Selecting label 0 raises LabelList_SelectedIndexChanged, which loads the first label's
        ' lines into the script lists.
        SetLabelList(0)
    End Sub

    ''' <summary>
    ''' ps.EventScriptのラベルをLabelListに並べ、Index番目を選択する
    ''' </summary>
    Private Sub SetLabelList(ByVal Index As Integer)
        LabelList.Items.Clear()
        ' The whole event script is one string of entries separated by "$$". Each label is an
        ' opening "<label name>" entry, then its lines, then a closing "</label name>" entry.
        For Each s As String In ps.EventScript.Split(New String() {"$$"}, StringSplitOptions.None)
            ' Only opening tags start with "<label " at position 0, because closing tags start
            ' with "</", so each label is listed once. Substring(7, Length - 8) drops the
            ' 7-character prefix and the final ">", so "<label main>" becomes "main".
            If s.IndexOf("<label ") = 0 Then LabelList.Items.Add(s.Substring(7, s.Length - 8))
        Next
        ' Setting SelectedIndex raises SelectedIndexChanged, which reloads the chosen label's
        ' body. An index of -1 leaves nothing selected, and that handler then exits.
        LabelList.SelectedIndex = Index
    End Sub

    ''' <summary>
    ''' ラベルの開始タグから終了タグまで（各「$$」を含む）の文字列
    ''' </summary>
    Private Function GetLabelBlock(ByVal LabelName As String) As String
        ' The search includes ">$$", so a label whose name is a prefix of another name (ab and
        ' abc) does not match the longer one.
        Dim StartIndex As Integer = ps.EventScript.IndexOf("<label " & LabelName & ">$$")
        Dim EndScript As String = "</label " & LabelName & ">$$"
        ' The end tag is searched only from StartIndex on, and its length is added so the block
        ' ends after the closing "$$". With the start at 10, the end tag found at 30 and a tag
        ' length of 14, the length taken is 30 + 14 - 10 = 34.
        Return ps.EventScript.Substring(StartIndex, ps.EventScript.IndexOf(EndScript, StartIndex) + EndScript.Length - StartIndex)
    End Function

    '****************************************************************************
    'ラベル
    '****************************************************************************
    Private Sub LabelAddBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAddBtn.Click
        Dim lef As New LabelNameEditForm(0)
        lef.ShowDialog()
        ' The result is read from OkBtnClickFlag after the modal dialog closes. On cancel the
        ' script is not touched.
        If lef.OkBtnClickFlag Then LabelAdd(lef.LabelName)
    End Sub

    '選択ラベルの後ろに空のラベルを追加して選択する
    Private Sub LabelAdd(ByVal LabelName As String)
        ' The selected label's block is replaced by itself followed by an empty label, which
        ' places the new label directly after the selected one in the script.
        Dim Block As String = GetLabelBlock(LabelList.SelectedItem)
        ps.EventScript = ps.EventScript.Replace(Block, Block & "<label " & LabelName & ">$$</label " & LabelName & ">$$")
        ' The new label sits one place after the old selection, so index + 1 selects it and loads
        ' its empty body.
        SetLabelList(LabelList.SelectedIndex + 1)
    End Sub

    ''' <summary>
    ''' Double-clicking the label list opens the same rename path as the button.
    ''' </summary>
    Private Sub LabelEditBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelEditBtn.Click, LabelList.DoubleClick
        'メインラベル（先頭）の名前は変えない
        If LabelList.SelectedIndex < 1 Then Exit Sub
        Dim lef As New LabelNameEditForm(1)
        lef.LabelName = LabelList.SelectedItem
        lef.ShowDialog()
        If lef.OkBtnClickFlag Then LabelRename(lef.LabelName)
    End Sub

    '選択ラベルの名前を両タグと、そこへ飛ぶ選択肢で変える
    Private Sub LabelRename(ByVal LabelName As String)
        Dim OldName As String = LabelList.SelectedItem
        ' Each Replace changes every occurrence. It changes both tags and every reference of the
        ' form `":name>` that is followed either by ",<" or by the line-ending "$$". Other text
        ' that merely contains the name is left alone.
        ps.EventScript = ps.EventScript.Replace("<label " & OldName & ">$$", "<label " & LabelName & ">$$").Replace("</label " & OldName & ">$$", "</label " & LabelName & ">$$") _
            .Replace(""":" & OldName & ">,<", """:" & LabelName & ">,<").Replace(""":" & OldName & ">$$", """:" & LabelName & ">$$")
        ' A rename keeps the label's position, so the same index is reselected. This reloads the
        ' body fields with the new tag text.
        SetLabelList(LabelList.SelectedIndex)
    End Sub

    Private Sub LabelDelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDelBtn.Click
        'メインラベル（先頭）は削除しない
        If LabelList.SelectedIndex < 1 Then Exit Sub
        If MessageBox.Show("ラベル（" & LabelList.SelectedItem & "）とそのスクリプトを削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The whole block, both tags included, is removed from the script.
            ps.EventScript = ps.EventScript.Replace(GetLabelBlock(LabelList.SelectedItem), "")
            ' The guard above keeps the index at 1 or more, so the previous entry always exists,
            ' at worst the main label.
            SetLabelList(LabelList.SelectedIndex - 1)
        End If
    End Sub

    Private Sub LabelMoveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelUpBtn.Click, LabelDownBtn.Click
        'i番目とi+1番目のラベルをスクリプトごと入れ替える（メインラベルは先頭のまま）
        Dim i As Integer = LabelList.SelectedIndex
        ' Up is turned into swapping the previous pair, so both directions swap labels i and i +
        ' 1. With label 3 selected, Up swaps 2 and 3 and Down swaps 3 and 4.
        If sender Is LabelUpBtn Then i -= 1
        ' i must be at least 1 so the main label never moves, and i + 1 must be a real label.
        If i < 1 Or i >= LabelList.Items.Count - 1 Then Exit Sub
        Dim Block1 As String = GetLabelBlock(LabelList.Items(i))
        Dim Block2 As String = GetLabelBlock(LabelList.Items(i + 1))
        ' This works because the two labels are adjacent in the list, so Block1 is followed
        ' directly by Block2 in the script.
        ps.EventScript = ps.EventScript.Replace(Block1 & Block2, Block2 & Block1)
        ' The moved label is reselected: after Up it is at i, after Down at i + 1.
        SetLabelList(If(sender Is LabelUpBtn, i, i + 1))
    End Sub

    Private Sub LabelList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelList.SelectedIndexChanged
        ' Clearing the list in SetLabelList fires this handler with -1, and it stops here.
        If LabelList.SelectedIndex < 0 Then Exit Sub
        'ラベル本体の前後を保持し、本体の行をScriptSubListに展開する
        Dim StartScript As String = "<label " & LabelList.SelectedItem & ">$$"
        ' StartIndex points at the first character after the opening tag's "$$", which is the
        ' start of the body.
        Dim StartIndex As Integer = ps.EventScript.IndexOf(StartScript) + StartScript.Length
        ' ScriptBeforeBody keeps everything up to and including the opening tag. ScriptAfterBody
        ' keeps everything from the closing tag to the end. SetScriptList splices the edited lines
        ' between these two fields, so they must match the selected label.
        ScriptBeforeBody = ps.EventScript.Remove(StartIndex)
        ScriptAfterBody = ps.EventScript.Substring(ps.EventScript.IndexOf("</label " & LabelList.SelectedItem & ">$$", StartIndex))
        ScriptSubList.Items.Clear()
        ' RemoveEmptyEntries drops the empty piece after the body's final "$$". An empty body
        ' therefore gives zero lines.
        For Each s As String In ps.EventScript.Substring(StartIndex, ps.EventScript.Length - StartIndex - ScriptAfterBody.Length).Split(New String() {"$$"}, StringSplitOptions.RemoveEmptyEntries)
            ScriptSubList.Items.Add(s)
        Next
        ' The last line is selected, so an added command goes to the end of the label by default.
        SetScriptList(ScriptSubList.Items.Count - 1)
    End Sub

    '****************************************************************************
    'スクリプト
    '****************************************************************************
    ''' <summary>
    ''' ScriptSubListの行をps.EventScriptの選択ラベルに書き戻し、ScriptListに表示してIndex行を選択する
    ''' </summary>
    Private Sub SetScriptList(ByVal Index As Integer)
        ' The script is rebuilt from the saved prefix, each line followed by "$$", and the saved
        ' suffix. After every line edit, ScriptSubList is what defines the selected label's body.
        ps.EventScript = ScriptBeforeBody
        ScriptList.Items.Clear()
        ' ScriptSubList holds the raw lines and ScriptList their display text in the same order.
        ' The handlers below use an index from one list on the other.
        For Each s As String In ScriptSubList.Items
            ps.EventScript &= s & "$$"
            ScriptList.Items.Add(ScriptDispStr(s))
        Next
        ps.EventScript &= ScriptAfterBody
        ' Index -1, as after deleting all lines, leaves no line selected.
        ScriptList.SelectedIndex = Index
    End Sub

    ''' <summary>
    ''' 表示用の行（ファイルはファイル名で、立ち位置は名前で）
    ''' </summary>
    Private Function ScriptDispStr(ByVal Script As String) As String
        ' Lines look like "【command】//argument". i points past "//", so Command keeps the brackets
        ' and slashes. A line without "//" gives i = 1, matches no case and is shown unchanged.
        Dim i As Integer = Script.IndexOf("//") + 2
        Dim Command As String = Script.Substring(0, i)
        Dim Arg As String = Script.Substring(i)
        ' Position numbers 0, 1 and 2 index this array as centre, left and right.
        Dim PosName() As String = {"中央", "左", "右"}
        Select Case Command
            Case "【グラフィック表示】//", "【フェイス表示】//", "【BGM再生】//", "【音声再生】//"
                Return Command & ThumbnailSetForm.GetFileName(Arg, True)
            Case "【立ち絵表示】//"
                ' The last comma splits the path from the position, so "a,b.png,2" gives the path
                ' "a,b.png" and the name 右. Without any comma the raw line is returned.
                i = Arg.LastIndexOf(",")
                If i > -1 Then Return Command & ThumbnailSetForm.GetFileName(Arg.Remove(i), True) & "," & PosName(CInt(Arg.Substring(i + 1)))
            Case "【立ち絵削除】//"
                Return Command & PosName(CInt(Arg))
        End Select
        Return Script
    End Function

    ''' <summary>
    ''' コマンドの引数をそのコマンド用のフォームで設定する（キャンセル時はNothing）
    ''' </summary>
    Private Function ScriptArgDialog(ByVal Command As String, ByVal Arg As String) As String
        Select Case Command
            Case "グラフィック表示", "フェイス表示", "立ち絵表示", "BGM再生", "音声再生"
                ' An empty argument becomes "Nothing" before the file dialogs are opened.
                If Arg = "" Then Arg = "Nothing"
                Dim FilePath As String
                If Command.EndsWith("再生") Then
                    FilePath = SoundSetDialog(Arg)
                Else
                    ' The third argument is True only for standing images.
                    FilePath = ImgSetDialog(0, Arg, Command = "立ち絵表示")
                End If
                ' If the dialog gives back the same path or "Nothing", the edit is treated as
                ' cancelled.
                If FilePath <> Arg And FilePath <> "Nothing" Then Return FilePath
            Case "テキスト表示", "選択肢表示"
                Dim tef As New TextEditForm
                tef.WordText = Arg
                tef.ShowDialog()
                If tef.OkBtnClickFlag Then Return tef.WordText
            Case "立ち絵削除"
                Dim idf As New ImgDeleteSetForm
                idf.StandPos = Arg
                idf.ShowDialog()
                If idf.OkBtnClickFlag Then Return idf.StandPos
            Case Else
                'クリック待ち、処理停止は引数なし
                Return ""
        End Select
        ' Nothing is the cancel signal. Callers test Is Nothing rather than "", because "" is the
        ' real argument of commands that take none.
        Return Nothing
    End Function

    Private Sub ScriptAddBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptAddBtn.Click
        If ScriptAddCmb.SelectedIndex < 0 Then Exit Sub
        Dim Arg As String = ScriptArgDialog(ScriptAddCmb.SelectedItem, "")
        ' Otherwise the line is inserted after the selected one. With nothing selected, -1 + 1 = 0
        ' puts it first.
        If Arg Is Nothing Then Exit Sub
        '選択行の後ろに挿入する
        ScriptSubList.Items.Insert(ScriptList.SelectedIndex + 1, "【" & ScriptAddCmb.SelectedItem & "】//" & Arg)
        SetScriptList(ScriptList.SelectedIndex + 1)
    End Sub

    Private Sub ScriptEditBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptEditBtn.Click
        Dim i As Integer = ScriptList.SelectedIndex
        If i < 0 Then Exit Sub
        Dim Script As String = ScriptSubList.Items(i)
        Dim j As Integer = Script.IndexOf("//")
        ' Substring(1, j - 2) removes the brackets. For "【テキスト表示】//x", j is 8, giving the 6
        ' characters テキスト表示.
        Dim Command As String = Script.Substring(1, j - 2)
        ' The current argument is passed so the dialog opens with it already filled in.
        Dim Arg As String = ScriptArgDialog(Command, Script.Substring(j + 2))
        If Arg Is Nothing Then Exit Sub
        ScriptSubList.Items(i) = "【" & Command & "】//" & Arg
        SetScriptList(i)
    End Sub

    Private Sub ScriptDelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptDelBtn.Click
        Dim i As Integer = ScriptList.SelectedIndex
        If i < 0 Then Exit Sub
        ScriptSubList.Items.RemoveAt(i)
        ' The same index stays selected, or the new last line if the last one was deleted. An
        ' emptied list gives -1.
        SetScriptList(Math.Min(i, ScriptSubList.Items.Count - 1))
    End Sub

    Private Sub ScriptAllDelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptAllDelBtn.Click
        If MessageBox.Show("ラベル（" & LabelList.SelectedItem & "）のスクリプトを全て削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ScriptSubList.Items.Clear()
            SetScriptList(-1)
        End If
    End Sub

    Private Sub ScriptMoveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptUpBtn.Click, ScriptDownBtn.Click
        'i番目とj番目の行を入れ替える
        Dim i As Integer = ScriptList.SelectedIndex
        ' j is the neighbour to swap with: the line above for Up, the line below for Down.
        Dim j As Integer = If(sender Is ScriptUpBtn, i - 1, i + 1)
        If i < 0 Or j < 0 Or j >= ScriptSubList.Items.Count Then Exit Sub
        ' Removing and reinserting at j swaps the two lines. Moving b down in [a,b,c,d] gives [a,b
        ' removed → a,c,d] then [a,c,b,d].
        Dim Script As Object = ScriptSubList.Items(i)
        ScriptSubList.Items.RemoveAt(i)
        ScriptSubList.Items.Insert(j, Script)
        SetScriptList(j)
    End Sub

    '****************************************************************************
    'プレビュー
    '****************************************************************************
    Private Sub EventPrevBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EventPrevBtn.Click
        '0:メインラベルから 1:選択ラベルから 2:選択ラベルの選択行から
        ps.EventStartPos = If(EventStartPos2.Checked, 1, If(EventStartPos3.Checked, 2, 0))
        '0:最後まで 1:処理停止まで
        ps.EventExitPos = If(EventExitPos2.Checked, 1, 0)
        ' The chosen options are stored in ps before the preview form receives it. Start position
        ' 0 always starts from the main label; otherwise the selected label is used.
        Dim epf As New EventPrevForm(LabelList.Items(If(ps.EventStartPos = 0, 0, LabelList.SelectedIndex)), ps)
        epf.ShowDialog()
    End Sub

End Class
