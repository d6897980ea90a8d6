' Runs a save or load dialog over the slots of a SaveData object, in the mode given to the
' constructor. On load, each slot becomes a numbered line holding its date and a summary of its
' saved script line. DrawSaveStr fits those lines into rows, and DrawSaveStrRect paints them into
' a bitmap shown in SavePic, with the selected row highlighted. Arrow keys or pointer movement
' change the selected slot in _SaveNo, and Enter or a mouse release runs SaveGameData or
' LoadGameData on it. Saving copies MainForm's current state into the slot and writes the whole
' SaveData back to an encrypted file. Loading finds a restart position in MainForm's event script,
' exposes it through ReStartLineNo and ReStartLabelLineNo, and closes the form.
Option Explicit On
Option Strict On

Imports System.Xml.Serialization

Public Class SaveForm

    ''' <summary>
    ''' Every slot read and write goes through this object; a slot counts as empty while its date
    ''' string equals "--/--/-- --:--".
    ''' </summary>
    Private sd As SaveData
    ''' <summary>
    ''' Compared against LabelShowMode.Save_Mode and LabelShowMode.Load_Mode; with any other value
    ''' the title is left unset and Enter or a click does nothing.
    ''' </summary>
    Private ShowMode As Short                       'セーブ→0、ロード→1
    ''' <summary>
    ''' Set by Enter and cleared by the next KeyUp; while it is set, every KeyDown is ignored, so a
    ''' held Enter cannot save or load repeatedly.
    ''' </summary>
    Private PressKey As Boolean = False

    ''' <summary>
    ''' Index of the selected slot, counted from 0; it starts at the first slot and the arrow keys
    ''' keep it within 0 to SaveCount - 1.
    ''' </summary>
    Private _SaveNo As Integer = 0
    Public ReadOnly Property SaveNo() As Integer
        Get
            Return Me._SaveNo
        End Get
    End Property

    ''' <summary>
    ''' Stays -1 unless LoadGameData picks a restart; otherwise it holds an absolute index into
    ''' MainForm.ExeEventScript.Items.
    ''' </summary>
    Private _ReStartLineNo As Integer = -1
    Public ReadOnly Property ReStartLineNo() As Integer
        Get
            Return Me._ReStartLineNo
        End Get
    End Property

    ''' <summary>
    ''' Set together with ReStartLineNo, as the offset of the restart line from the label's opening
    ''' line.
    ''' </summary>
    Private _ReStartLabelLineNo As Integer = -1
    Public ReadOnly Property ReStartLabelLineNo() As Integer
        Get
            Return Me._ReStartLabelLineNo
        End Get
    End Property

    ''' <summary>
    ''' One entry per slot, indexed like _SaveNo; sizes and points are in TempSavePic pixels, before
    ''' any DrawRatio scaling.
    ''' </summary>
    Private SaveStr() As String
    Private SaveStrSize() As System.Drawing.Size
    Private SaveStrPoint() As System.Drawing.Point

    '初期化
    Public Sub New(ByVal _sd As SaveData, ByVal _ShowMode As Short)

        InitializeComponent()

        sd = _sd
        ShowMode = _ShowMode

    End Sub

    Private Sub SaveForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Icon = MainForm.Icon
        Select Case ShowMode
            Case LabelShowMode.Save_Mode
                Text = "セーブ"
            Case LabelShowMode.Load_Mode
                Text = "ロード"
        End Select
        ' All layout and drawing happen at this unscaled size; only the pointer tests in
        ' SavePic_MouseMove multiply by DrawRatio.
        TempSavePic.Size = New System.Drawing.Size(GameSetting.SavePic_Size.Width, GameSetting.SavePic_Size.Height)

        ' The three arrays are sized here from SaveCount, so DrawSaveStr and every handler that
        ' indexes them depend on Load having run first.
        ReDim SaveStr(GameSetting.SaveCount - 1)
        ReDim SaveStrSize(GameSetting.SaveCount - 1)
        ReDim SaveStrPoint(GameSetting.SaveCount - 1)

        Dim Str As String
        For i As Integer = 0 To GameSetting.SaveCount - 1
            ' An empty slot shows a dashed line instead, because MakeSaveStr needs a saved script
            ' line to parse.
            If sd.SavePoint_DateTime(i) <> "--/--/-- --:--" Then
                Str = MakeSaveStr(i)
            Else
                Str = "--------------------------"
            End If

            ' Slots 1 to 9 get a leading zero, for example i = 8 gives "09. " and i = 9 gives "10.
            ' ", so every prefix is 4 characters; ModificationStr relies on that to find the date
            ' at index 4.
            If i <= 8 Then
                SaveStr(i) = "0" & (i + 1) & ". " & sd.SavePoint_DateTime(i) & " " & Str
            Else
                SaveStr(i) = (i + 1) & ". " & sd.SavePoint_DateTime(i) & " " & Str
            End If

        Next

        DrawSaveStr()

    End Sub

    Private Sub SaveForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape closes without setting the restart fields, so they remain -1.
        If PressKey = False Then
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            ElseIf e.KeyCode = Keys.Down Then
                '↓キーの処理
                If Me._SaveNo + 1 <= GameSetting.SaveCount - 1 Then
                    ' Movement stops at the last slot going down and at the first going up, with
                    ' no wrap-around; nothing is redrawn when the index cannot change.
                    Me._SaveNo = Me._SaveNo + 1
                    DrawSaveStrRect()
                End If

            ElseIf e.KeyCode = Keys.Up Then
                '↑キーの処理
                If Me._SaveNo - 1 >= 0 Then
                    Me._SaveNo = Me._SaveNo - 1
                    DrawSaveStrRect()
                End If
            ElseIf e.KeyCode = Keys.Enter Then
                ' Set before the save or load runs, so keys pressed during a message box or the
                ' overwrite prompt are ignored until a KeyUp arrives.
                PressKey = True

                Select Case ShowMode
                    Case LabelShowMode.Save_Mode
                        SaveGameData()
                    Case LabelShowMode.Load_Mode
                        LoadGameData()
                End Select

            End If
        End If

    End Sub

    Private Sub SaveForm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Any key release clears the block, not only the release of Enter.
        If PressKey Then
            PressKey = False
        End If
    End Sub

    '--------------------------------------------------------------------------

    'セーブ文字列生成
    Private Function MakeSaveStr(ByVal SaveNo As Integer) As String

        Dim RtnStr As String = ""
        Dim sep As Integer
        Dim CommandStr, ArgStr As String

        ' The saved line must contain a semicolon: the text before the first one is the command,
        ' and everything after it is the argument.
        sep = sd.SavePoint_Script(SaveNo).IndexOf(";")

        CommandStr = sd.SavePoint_Script(SaveNo).Remove(sep)
        ArgStr = sd.SavePoint_Script(SaveNo).Substring(sep + 1)

        Dim flg As Boolean = False

        ' Only set_txt and select produce a summary; any other command returns an empty string, so
        ' the row shows just the number and date.
        Select Case CommandStr
            Case "set_txt"
                While flg = False
                    sep = ArgStr.IndexOf("<br>")
                    If sep > -1 Then
                        ' Each "<br>" tag is cut out with nothing put in its place, so "ab<br>cd"
                        ' becomes "abcd".
                        ArgStr = ArgStr.Remove(sep) & ArgStr.Substring(sep + 4)
                    Else
                        flg = True
                    End If
                End While

                RtnStr = ArgStr

            ' For an argument such as <"Yes":x>,<"No":y>, the first two and the last character are
            ' cut, giving Yes":x>,<"No":y. The text is then split at >,<" and the part before ":
            ' is kept each time, which yields "Yes" and "No".
            Case "select"
                Dim Str As String
                ArgStr = ArgStr.Substring(2)
                ArgStr = ArgStr.Remove(ArgStr.Length - 1)

                While flg = False
                    sep = ArgStr.IndexOf(">,<""")
                    If sep > -1 Then
                        Str = ArgStr.Remove(sep)
                        ArgStr = ArgStr.Substring(sep + 4)

                        sep = Str.IndexOf(""":")

                        ' Choices are joined with a full-width space; the last choice, found when
                        ' no separator remains, gets none after it.
                        RtnStr &= Str.Remove(sep) & "　"
                    Else
                        sep = ArgStr.IndexOf(""":")
                        RtnStr &= ArgStr.Remove(sep)
                        flg = True
                    End If
                End While

        End Select

        Return RtnStr

    End Function

    'セーブ・ロード文字列の修正
    Private Function ModificationStr(ByVal g As System.Drawing.Graphics, ByVal fnt As System.Drawing.Font, ByVal s As String, ByVal DrawSize_Width As Integer) As String

        Dim LastCharIndex As Integer
        Dim StrSize As System.Drawing.Size
        ' An empty proposed size measures the string on a single line, and NoPrefix makes an
        ' ampersand count as a literal character, just as it is drawn.
        StrSize = System.Windows.Forms.TextRenderer.MeasureText(g, s, fnt, New System.Drawing.Size(), System.Windows.Forms.TextFormatFlags.NoPrefix)
        LastCharIndex = s.Length - 1
        Dim flg As Boolean = False

        ' Characters are removed one at a time from the end and the string is measured again after
        ' each, until it fits or one character remains.
        While StrSize.Width > DrawSize_Width
            flg = True
            If LastCharIndex <= 0 Then Exit While
            s = s.Remove(LastCharIndex)
            StrSize = System.Windows.Forms.TextRenderer.MeasureText(g, s, fnt, New System.Drawing.Size(), System.Windows.Forms.TextFormatFlags.NoPrefix)
            LastCharIndex = s.Length - 1
        End While

        ' An ellipsis is added only when the string was cut and the 14 characters after the
        ' 4-character prefix are a real date, so a cut empty-slot line gets no ellipsis. One more
        ' character is removed to make room for the "...".
        If flg AndAlso s.Substring(4, 14) <> "--/--/-- --:--" Then
            s = s.Remove(LastCharIndex) & "..."
        End If

        Return s

    End Function

    'DrawShadowText
    Private Sub DrawShadowText(ByVal g As System.Drawing.Graphics, ByVal s As String, ByVal fnt As System.Drawing.Font, ByVal DrawPoint As System.Drawing.Point, ByVal ShadowOpt As Boolean, ByVal ShadowColor As System.Drawing.Color)

        ' Draws only the shadow copy, in ShadowColor; the caller draws the main text itself
        ' afterwards.
        If ShadowOpt Then
            System.Windows.Forms.TextRenderer.DrawText(g, s, fnt, DrawPoint, ShadowColor, System.Windows.Forms.TextFormatFlags.NoPrefix)
        End If

    End Sub

    '--------------------------------------------------------------------------

    Private Sub SavePic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SavePic.MouseMove

        Dim p As Point
        ' The pointer is read in SavePic's client coordinates, which are the layout coordinates
        ' multiplied by DrawRatio.
        p = SavePic.PointToClient(System.Windows.Forms.Cursor.Position)

        ' Slots 0 to 15 are tested in order with inclusive edges, and the first hit wins, so a
        ' border shared by two rows selects the lower index. A pointer outside every row leaves
        ' the selection as it is.
        If p.X >= SaveStrPoint(0).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(0).X + SaveStrSize(0).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(0).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(0).Y + SaveStrSize(0).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 0 Then
                Me._SaveNo = 0
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(1).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(1).X + SaveStrSize(1).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(1).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(1).Y + SaveStrSize(1).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 1 Then
                Me._SaveNo = 1
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(2).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(2).X + SaveStrSize(2).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(2).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(2).Y + SaveStrSize(2).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 2 Then
                Me._SaveNo = 2
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(3).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(3).X + SaveStrSize(3).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(3).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(3).Y + SaveStrSize(3).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 3 Then
                Me._SaveNo = 3
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(4).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(4).X + SaveStrSize(4).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(4).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(4).Y + SaveStrSize(4).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 4 Then
                Me._SaveNo = 4
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(5).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(5).X + SaveStrSize(5).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(5).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(5).Y + SaveStrSize(5).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 5 Then
                Me._SaveNo = 5
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(6).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(6).X + SaveStrSize(6).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(6).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(6).Y + SaveStrSize(6).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 6 Then
                Me._SaveNo = 6
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(7).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(7).X + SaveStrSize(7).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(7).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(7).Y + SaveStrSize(7).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 7 Then
                Me._SaveNo = 7
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(8).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(8).X + SaveStrSize(8).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(8).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(8).Y + SaveStrSize(8).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 8 Then
                Me._SaveNo = 8
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(9).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(9).X + SaveStrSize(9).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(9).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(9).Y + SaveStrSize(9).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 9 Then
                Me._SaveNo = 9
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(10).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(10).X + SaveStrSize(10).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(10).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(10).Y + SaveStrSize(10).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 10 Then
                Me._SaveNo = 10
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(11).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(11).X + SaveStrSize(11).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(11).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(11).Y + SaveStrSize(11).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 11 Then
                Me._SaveNo = 11
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(12).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(12).X + SaveStrSize(12).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(12).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(12).Y + SaveStrSize(12).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 12 Then
                Me._SaveNo = 12
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(13).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(13).X + SaveStrSize(13).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(13).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(13).Y + SaveStrSize(13).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 13 Then
                Me._SaveNo = 13
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(14).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(14).X + SaveStrSize(14).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(14).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(14).Y + SaveStrSize(14).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 14 Then
                Me._SaveNo = 14
                DrawSaveStrRect()
            End If
        ElseIf p.X >= SaveStrPoint(15).X * GameSetting.DrawRatio And p.X <= (SaveStrPoint(15).X + SaveStrSize(15).Width) * GameSetting.DrawRatio And p.Y >= SaveStrPoint(15).Y * GameSetting.DrawRatio And p.Y <= (SaveStrPoint(15).Y + SaveStrSize(15).Height) * GameSetting.DrawRatio Then
            If Me._SaveNo <> 15 Then
                Me._SaveNo = 15
                DrawSaveStrRect()
            End If
        End If

    End Sub

    'SaveStr描画（各スロットの描画位置・サイズを決定）
    Private Sub DrawSaveStr()

        ' The slots share the height inside the margins of the unscaled TempSavePic, one row each
        ' from the top, as wide as the space inside the margins, so the rows meet and the pointer
        ' anywhere on a row picks it. A row too wide is cut by ModificationStr.
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(New System.Drawing.Bitmap(1, 1))
        ' Integer division leaves any remainder unused at the bottom; for example, a height of
        ' 400, a margin of 10 and 16 slots give (400 - 20) \ 16 = 23, leaving 12 pixels over.
        Dim RowHeight As Integer = (TempSavePic.Height - GameSetting.MW_Margin * 2) \ GameSetting.SaveCount
        For i As Integer = 0 To GameSetting.SaveCount - 1
            ' Each slot text is cut to fit the row width here. Saving calls this method again
            ' after rebuilding one slot's text, and already-fitted strings pass through unchanged.
            SaveStr(i) = ModificationStr(g, GameSetting.MW_Font, SaveStr(i), TempSavePic.Width - GameSetting.MW_Margin * 2)
            SaveStrSize(i) = New System.Drawing.Size(TempSavePic.Width - GameSetting.MW_Margin * 2, RowHeight)
            SaveStrPoint(i) = New System.Drawing.Point(GameSetting.MW_Margin, GameSetting.MW_Margin + i * RowHeight)
        Next
        g.Dispose()

        ' Painting follows the layout step because DrawSaveStrRect reads the sizes and points set
        ' just above.
        DrawSaveStrRect()

    End Sub

    'SaveStr_Rect描画
    Private Sub DrawSaveStrRect()

        Dim TempGraphics As System.Drawing.Graphics
        With Me.TempSavePic
            .Refresh()
            ' The previous frame's bitmap is freed before a new one replaces it, so each redraw
            ' starts from a blank image.
            If .Image IsNot Nothing Then .Image.Dispose()
            .Image = New System.Drawing.Bitmap(.Size.Width, .Size.Height)
            TempGraphics = System.Drawing.Graphics.FromImage(.Image)

            For i As Integer = 0 To GameSetting.SaveCount - 1
                If Me._SaveNo = i Then
                    ' Only the selected slot gets a filled rectangle, covering its whole row in
                    ' MW_RectColor; it is drawn first so the text lies on top of it.
                    Using RectBrush As New System.Drawing.SolidBrush(GameSetting.MW_RectColor)
                        TempGraphics.FillRectangle(RectBrush, SaveStrPoint(i).X, SaveStrPoint(i).Y, SaveStrSize(i).Width, SaveStrSize(i).Height)
                    End Using
                End If
                ' The shadow is offset one pixel right and down and drawn before the main text, so
                ' the main text covers it.
                DrawShadowText(TempGraphics, SaveStr(i), GameSetting.MW_Font, New Point(SaveStrPoint(i).X + 1, SaveStrPoint(i).Y + 1), GameSetting.MW_ShadowOpt, GameSetting.MW_ShadowColor)
                System.Windows.Forms.TextRenderer.DrawText(TempGraphics, SaveStr(i), GameSetting.MW_Font, SaveStrPoint(i), GameSetting.MW_FontColor, System.Windows.Forms.TextFormatFlags.NoPrefix)
            Next

            TempGraphics.Dispose()
            ' SavePic is given the same bitmap object as TempSavePic, not a copy.
            SavePic.Image = .Image
        End With

    End Sub

    'SavePic_MouseUp
    Private Sub SavePic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SavePic.MouseUp

        ' A release anywhere in SavePic acts on the slot currently selected by hover or keys; this
        ' path does not consult or set PressKey.
        Select Case ShowMode
            Case LabelShowMode.Save_Mode
                SaveGameData()
            Case LabelShowMode.Load_Mode
                LoadGameData()
        End Select

    End Sub

    'セーブ処理
    Private Sub SaveGameData()

        ' An occupied slot is overwritten only after a Yes answer; No leaves both the data and the
        ' display unchanged.
        If sd.SavePoint_DateTime(Me._SaveNo) <> "--/--/-- --:--" Then
            If MessageBox.Show("上書きしますか？", _
                "インフォメーション", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Saving()
            End If
        Else
            Saving()
        End If

    End Sub

    Private Sub Saving()

        Dim Str As String

        With MainForm
            ' The "yy/MM/dd HH:mm" format is 14 characters, the same length as the empty
            ' placeholder, so the position check in ModificationStr holds for both.
            sd.SavePoint_DateTime(Me._SaveNo) = Date.Now.ToString("yy/MM/dd HH:mm")
            sd.SavePoint_ExeLabelName(Me._SaveNo) = .ExeLabelName
            sd.SavePoint_LineNo(Me._SaveNo) = .SavePoint_LineNo
            sd.SavePoint_Script(Me._SaveNo) = .SavePoint_Script

            sd.SavePoint_EventBGM(Me._SaveNo) = .EventBGM
            sd.SavePoint_MainImg(Me._SaveNo) = .MainImg
            sd.SavePoint_FaceImg(Me._SaveNo) = .FaceImg

            ' Exactly three stand image and z-order entries are copied, so the slot's inner arrays
            ' must already hold at least three elements.
            For i As Integer = 0 To 2
                sd.SavePoint_StandImg(Me._SaveNo)(i) = .StandImg(i)
                sd.SavePoint_StandPic_ZOrder(Me._SaveNo)(i) = .StandPic_ZOrder(i)
            Next

            ' Fresh arrays are sized from MainForm's current arrays, so a slot can hold a
            ' different number of labels than before. The flag copy uses the name array's length
            ' as well, so the flag array must be at least as long.
            sd.SavePoint_AdminLabelName(Me._SaveNo) = New String(.AdminLabelName.Length - 1) {}
            sd.SavePoint_AdminLabelFlag(Me._SaveNo) = New Boolean(.AdminLabelFlag.Length - 1) {}
            For i As Integer = 0 To sd.SavePoint_AdminLabelName(Me._SaveNo).Length - 1
                sd.SavePoint_AdminLabelName(Me._SaveNo)(i) = .AdminLabelName(i)
                sd.SavePoint_AdminLabelFlag(Me._SaveNo)(i) = .AdminLabelFlag(i)
            Next

            ' Only this slot's text is rebuilt from the newly stored script line; the other rows
            ' keep their text from Load.
            Str = MakeSaveStr(Me._SaveNo)
            If Me._SaveNo <= 8 Then
                SaveStr(Me._SaveNo) = "0" & (Me._SaveNo + 1) & ". " & sd.SavePoint_DateTime(Me._SaveNo) & " " & Str
            Else
                SaveStr(Me._SaveNo) = (Me._SaveNo + 1) & ". " & sd.SavePoint_DateTime(Me._SaveNo) & " " & Str
            End If

            '描画
            DrawSaveStr()

            '更新情報書き込み
            WriteSaveData()

        End With

    End Sub

    'セーブデータ書き込み処理
    Private Sub WriteSaveData()

        With MainForm
            ' The whole SaveData, every slot included, is serialized to Save.dat in the temp
            ' folder. Crypto.Encryption receives only the file name and the key, and the plain
            ' file is deleted once it returns.
            XmlSerialize.S_Serialize(.TempFolderPath & "\Save.dat", sd)
            Crypto.Encryption("Save.dat", .CryptoKey)
            My.Computer.FileSystem.DeleteFile(.TempFolderPath & "\Save.dat")
        End With

    End Sub

    'ロード処理
    Private Sub LoadGameData()

        ' Loading an empty slot does nothing at all, and the form stays open.
        If sd.SavePoint_DateTime(Me._SaveNo) <> "--/--/-- --:--" Then

            Dim LabelLineCount, HitLineNo, i, j As Integer
            Dim HitFlg As Boolean

            With MainForm
                HitFlg = False

                ' The first line that exactly equals "<label name>" for the saved label is used,
                ' and any later match is ignored.
                For i = 0 To .ExeEventScript.Items.Count - 1
                    If "<label " & sd.SavePoint_ExeLabelName(Me._SaveNo) & ">" = CStr(.ExeEventScript.Items(i)) Then
                        HitFlg = True
                        HitLineNo = i
                        Exit For
                    End If
                Next

                If HitFlg Then
                    ' The count covers only the lines strictly between the opening and closing
                    ' tags: with the opening tag at 10 and the closing tag at 16, it ends at 5.
                    ' With no closing tag, it counts every line to the end of the script.
                    LabelLineCount = 0
                    For j = HitLineNo + 1 To .ExeEventScript.Items.Count - 1
                        LabelLineCount = LabelLineCount + 1
                        If "</label " & sd.SavePoint_ExeLabelName(Me._SaveNo) & ">" = CStr(.ExeEventScript.Items(j)) Then
                            LabelLineCount = LabelLineCount - 1
                            Exit For
                        End If
                    Next

                    'セーブ時のラベル内の行数とロード時のラベル内の行数を比較
                    If sd.SavePoint_LineNo(Me._SaveNo) < LabelLineCount Then

                        'ロードのためにセーブポイント時のサイズがあるかどうか
                        i = HitLineNo + sd.SavePoint_LineNo(Me._SaveNo)
                        If sd.SavePoint_Script(Me._SaveNo) = CStr(.ExeEventScript.Items(i)) Then

                            'そのままリスタート
                            Me._ReStartLineNo = i
                            ' The restart line and the offset move together, so ReStartLineNo
                            ' always equals the label's line plus ReStartLabelLineNo.
                            Me._ReStartLabelLineNo = sd.SavePoint_LineNo(Me._SaveNo)
                            Me.Close()
                        Else
                            'サイズを確認し調整してスタート
                            Dim TopSep, BottomSep, k, l As Integer
                            Dim TopFlg, BottomFlg As Boolean

                            TopSep = 0 : BottomSep = 0
                            TopFlg = False : BottomFlg = False

                            ' Searches upward from the line just above the expected one to the
                            ' first line inside the label, with TopSep counting the distance to a
                            ' match.
                            For k = i - 1 To HitLineNo + 1 Step -1
                                TopSep = TopSep + 1
                                If sd.SavePoint_Script(Me._SaveNo) = CStr(.ExeEventScript.Items(k)) Then
                                    TopFlg = True
                                    Exit For
                                End If
                            Next

                            ' Searches downward to the last line inside the label, with BottomSep
                            ' counting the distance to a match.
                            For l = i + 1 To HitLineNo + LabelLineCount - 1
                                BottomSep = BottomSep + 1
                                If sd.SavePoint_Script(Me._SaveNo) = CStr(.ExeEventScript.Items(l)) Then
                                    BottomFlg = True
                                    Exit For
                                End If
                            Next

                            ' The nearest line that equals the saved one wins, whichever side it
                            ' is on.
                            If TopFlg And BottomFlg = False Then

                                Me._ReStartLineNo = i - TopSep
                                Me._ReStartLabelLineNo = sd.SavePoint_LineNo(Me._SaveNo) - TopSep

                            ElseIf TopFlg = False And BottomFlg Then

                                Me._ReStartLineNo = i + BottomSep
                                Me._ReStartLabelLineNo = sd.SavePoint_LineNo(Me._SaveNo) + BottomSep

                            ElseIf TopFlg And BottomFlg Then

                                ' A tie goes upward: with matches 2 above and 2 below, the restart
                                ' moves up 2; with 3 above and 2 below, it moves down 2.
                                If TopSep <= BottomSep Then
                                    Me._ReStartLineNo = i - TopSep
                                    Me._ReStartLabelLineNo = sd.SavePoint_LineNo(Me._SaveNo) - TopSep
                                Else
                                    Me._ReStartLineNo = i + BottomSep
                                    Me._ReStartLabelLineNo = sd.SavePoint_LineNo(Me._SaveNo) + BottomSep
                                End If

                            Else

                                ' When no line inside the label matches, the restart falls back to
                                ' the expected line even though its text differs.
                                Me._ReStartLineNo = i
                                Me._ReStartLabelLineNo = sd.SavePoint_LineNo(Me._SaveNo)

                            End If

                            Me.Close()
                        End If
                    Else
                        ' Shown when the saved offset lies at or beyond the end of the label's
                        ' current body.
                        MessageBox.Show("セーブポイントが見つかりません", _
                        "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    ' Shown when the saved label's opening tag is no longer in the script.
                    MessageBox.Show("セーブポイントが見つかりません", _
                    "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            End With

        End If

    End Sub

    'フォームが表示されていない間は必ず閉じる
    Private Sub ShownFormCheckTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShownFormCheckTimer.Tick

        ' Checked on every tick: whenever MainForm.ShownForm differs from 1, the dialog closes
        ' without a restart position.
        If MainForm.ShownForm <> 1 Then
            Me.Close()
        End If

    End Sub

End Class
