' Plays an event script as a preview in its own window. On load it sizes its controls from the
' project resolution and the main form's layout, splits the project's script on "$$" into the
' ExeEventScript list, finds the requested label and calls ScriptProcessing. ScriptProcessing runs
' "command//argument" lines from LinePointer until a click-wait, a choice, a stop or the end.
' LinePointer is left in place so the next Enter or left click resumes from there. A choice sets
' SelectFlag, which sends key and mouse input to moving the highlight; confirming runs the
' SelectEffectTimer blink and then jumps to the chosen label. Standing pictures are layered over a
' saved copy of the background in TempMainPic, in the order held by StandPic_ZOrder.
Imports System.Threading

Public Class EventPrevForm

    '==================================================================
    '　変数定義
    '==================================================================
    Dim ps As ProjectSetting
    ''' <summary>
    ''' Sound player created in Load and shared by the BGM, voice and click-sound commands and by
    ''' FormClosing.
    ''' </summary>
    Dim ms As MciSound
    ''' <summary>
    ''' Key auto-repeat keeps raising KeyDown while a key is held; this flag is set on the first
    ''' KeyDown and cleared on KeyUp, so each physical press acts only once.
    ''' </summary>
    Dim PressKey As Boolean = False
    Dim md_MsgWnd As MsgDraw
    ''' <summary>
    ''' Layer rank of each standing-picture slot (0 centre, 1 left, 2 right), from 0 at the bottom
    ''' to 2 on top; ChangeStand_ZOrder keeps the three ranks a permutation of 0..2.
    ''' </summary>
    Dim TempStandPic_ZOrder(2) As Integer
    ''' <summary>
    ''' Inverse of TempStandPic_ZOrder: entry i holds the slot drawn i-th, so ReDrawStandPic paints
    ''' entry 0 first (bottom) and entry 2 last (top).
    ''' </summary>
    Dim StandPic_ZOrder(2) As Integer
    ''' <summary>
    ''' True while a slot shows a picture; a slot that goes from empty to shown is raised to the top
    ''' layer.
    ''' </summary>
    Dim StandPicFlag(2) As Boolean
    ''' <summary>
    ''' Index into ExeEventScript of the next line to run; it keeps its value between
    ''' ScriptProcessing calls so execution can resume after a pause.
    ''' </summary>
    Dim LinePointer As Integer
    ''' <summary>
    ''' True once the script itself has ended the preview, so FormClosing closes without asking for
    ''' confirmation.
    ''' </summary>
    Dim EventExitFlag As Boolean
    Dim MsgWndDrawFlag As Boolean
    ''' <summary>
    ''' Set when a click-wait is directly followed by a line starting with "&lt;/label ", and reset
    ''' right after the loop, so that pass stops quietly and the ending is handled on the next
    ''' click.
    ''' </summary>
    Dim WaitToExitFlag As Boolean
    Dim ExeLabelName As String
    ''' <summary>
    ''' Argument of the last BGM command; the literal "Nothing" marks that none has been requested
    ''' yet.
    ''' </summary>
    Dim EventBGM As String
    ''' <summary>
    ''' One row per choice: column 0 is the text shown and column 1 is the label name to jump to.
    ''' </summary>
    Dim SelectStr(,) As String
    ''' <summary>
    ''' Choice sizes and positions in MsgWndPic coordinates, used for both the highlight drawing and
    ''' the mouse hit-test.
    ''' </summary>
    Dim SelectStrSize() As Size
    Dim SelectStrPoint() As Point
    Dim ChoiceSelectNo As Short
    Dim SelectFlag As Boolean
    ''' <summary>
    ''' Whether the highlight rectangle is drawn; SelectEffectTimer toggles it to make the confirmed
    ''' choice blink.
    ''' </summary>
    Dim SelectBlink As Boolean
    ''' <summary>
    ''' Counts the blink steps from 3 down to -1; the jump to the chosen label happens on the tick
    ''' that finds it below 0.
    ''' </summary>
    Dim BlinkCount As Short
    Dim MW_RectColor As Color

    ''' <summary>
    ''' The three standing-picture boxes, indexed by the slot numbers the script uses; filled in
    ''' Load.
    ''' </summary>
    Public StandPic() As PictureBox

    '==================================================================
    '　コンストラクタ
    '    EventPrev.show()の前に呼び出しが必要
    '==================================================================
    ''' <summary>
    ''' イベントのプレビューフォームを生成します
    ''' </summary>
    ''' <param name="_ExeLabelName">実行するラベル名</param>
    ''' <param name="_ps">プロジェクトの設定を定義するプロジェクト設定クラス</param>
    ''' <remarks>このコンストラクタは、EventPrevForm.show()で表示する前に呼び出す必要があります</remarks>
    Public Sub New(ByVal _ExeLabelName As String, ByVal _ps As ProjectSetting)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.ExeLabelName = _ExeLabelName
        Me.ps = _ps

    End Sub

    '==================================================================
    '　フォーム初期化処理
    '==================================================================
    Private Sub EventPrevForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ListCount As Integer
        Dim TempScript As String, ModifyFlag As Boolean
        Dim FoundIndex As Integer

        '初期化
        If ps.GameTittle <> "" Then
            Me.Text = ps.GameTittle
        End If

        ' The literal "Nothing" means no icon is set; a file that cannot be loaded as an icon is
        ' reported and the default icon is kept.
        If ps.IconImg <> "Nothing" And My.Computer.FileSystem.FileExists(ps.IconImg) Then
            Try
                Me.Icon = New Icon(ps.IconImg)
            Catch ex As Exception
                MessageBox.Show(ThumbnailSetForm.GetFileName(ps.IconImg, True) & " はアイコンとして使用できるピクチャではありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End Try
        End If

        ' Every flag starts in the "running, message window shown, no choice" state before the
        ' first ScriptProcessing call.
        EventExitFlag = False
        MsgWndDrawFlag = True
        WaitToExitFlag = False
        SelectFlag = False
        EventBGM = "Nothing"

        ' This order fixes the slot numbers the script uses: 0 centre, 1 left, 2 right.
        StandPic = {CenterStandPic, LeftStandPic, RightStandPic}

        ' Face and message-window placement is copied from the main form so the preview matches
        ' the editor's layout.
        Dim MF As MainForm = MainForm

        'ダミーオープン メモリーを確保し、WindowsGUIの初期化処理のラグを減らす
        md_MsgWnd = New MsgDraw(MsgWndPic, MainForm.MW_FramePic)

        'プレビュー フォームのサイズをセット
        Me.Size = New Size(ps.Resol_Width + 6, ps.Resol_Height + 27)

        '画面コントロールの初期化
        FacePic.Location = New Point(MF.FacePic.Left, MF.FacePic.Top)
        FacePic.Size = New Size(MF.FacePic.Width, MF.FacePic.Height)
        ' The centre slot is centred horizontally and bottom-aligned; for example, at 800x600 with
        ' 400x600 pictures, centre X = 400 - 200 = 200 and Y = 600 - 600 = 0.
        StandPic(0).Location = New Point(ps.Resol_Width / 2 - ps.StandImg_Size.Width / 2, ps.Resol_Height - ps.StandImg_Size.Height)
        ' The left slot is centred on the left quarter line and shares the centre's Y; with the
        ' same numbers X = 200 - 200 = 0.
        StandPic(1).Location = New Point(ps.Resol_Width / 2 / 2 - ps.StandImg_Size.Width / 2, StandPic(0).Location.Y)
        ' The right slot is centred on the three-quarter line; with the same numbers X = 400 + 200
        ' - 200 = 400.
        StandPic(2).Location = New Point(ps.Resol_Width / 2 + ps.Resol_Width / 2 / 2 - ps.StandImg_Size.Width / 2, StandPic(0).Location.Y)

        For i As Integer = 0 To 2
            StandPic(i).Size = New Size(ps.StandImg_Size.Width, ps.StandImg_Size.Height)
        Next
        Me.MsgWndPic.Location = New Point(MF.MsgWndPic.Left, MF.MsgWndPic.Top)
        Me.MsgWndPic.Size = New Size(MF.MsgWndPic.Width, MF.MsgWndPic.Height)
        Me.MsgWndPic.BackColor = MF.MsgWndPic.BackColor

        'ステージサイズ（解像度）でフォントの大きさを決める、フォント・色関係の設定
        MainForm.SetMsgDrawStyle(md_MsgWnd, ps)
        ' Colour of the rectangle drawn behind the highlighted choice.
        MW_RectColor = Color.FromArgb(ps.MW_RectColor_A, ps.MW_RectColor_R, ps.MW_RectColor_G, ps.MW_RectColor_B)

        ' Starts with an empty message window.
        md_MsgWnd.DrawMsgStr("")

        'キャラクタデータ領域の初期化
        TempScript = ps.EventScript
        ModifyFlag = False
        ExeEventScript.Items.Clear()

        'イベントスクリプトの展開処理
        '行ごとに情報を展開する
        '行区切り文字（簡易）としてはスクリプト中の「$$」を使用！
        Do Until ModifyFlag = True
            ' Each "$$" ends one line; text after the last "$$" is never added. For example,
            ' "a$$b$$" gives "a" and "b", while "a$$b" gives only "a".
            FoundIndex = TempScript.IndexOf("$$")

            If FoundIndex > -1 Then
                ExeEventScript.Items.Add(TempScript.Remove(FoundIndex))
                TempScript = TempScript.Substring(FoundIndex + 2)
            ElseIf FoundIndex = -1 Then
                ModifyFlag = True
            End If
        Loop

        ' The face box is shown only when the project has not disabled it; MsgWndDraw follows the
        ' same rule.
        If ps.FacePic_UnEnabled = False Then
            FacePic.Visible = True
        End If

        ' Each slot starts with rank equal to its index, so the right slot is on top. Each box
        ' also gets a blank bitmap, so ReDrawStandPic can draw all three before any picture is
        ' loaded.
        For i As Integer = 0 To 2
            TempStandPic_ZOrder(i) = i
            StandPic_ZOrder(i) = i
            StandPicFlag(i) = False
            PictureBoxImgFormat(StandPic(i))
        Next
        ' TempMainPic keeps the background without standing pictures; ReDrawStandPic rebuilds
        ' MainPic from it.
        PictureBoxImgFormat(TempMainPic)

        'プレビュー用ピクチャボックスにパーツを登録
        MainPic.Controls.Add(FacePic)
        ' Both boxes become children of MainPic, so they sit above the composited scene, and their
        ' copied locations now count from MainPic's corner.
        MainPic.Controls.Add(MsgWndPic)

        ms = New MciSound(ps)

        'イベントの開始場所の探知
        Dim LabelMissingFlag As Boolean = False
        ' Execution starts on the line after <label name>. LabelMissingFlag is set only when the last
        ' line is reached with no match.
        For ListCount = 0 To ExeEventScript.Items.Count - 1
            ' The label line must match "<label name>" exactly. With an empty list this loop never
            ' runs, so LabelMissingFlag stays False and ScriptProcessing is called with nothing to
            ' run.
            If "<label " & ExeLabelName & ">" = CStr(ExeEventScript.Items(ListCount)) Then
                LinePointer = ListCount + 1
                Exit For
            End If
            If ListCount = ExeEventScript.Items.Count - 1 Then
                LabelMissingFlag = True
            End If
        Next

        If ps.EventStartPos = 2 Then
            LinePointer += MF.ScriptList.SelectedIndex
        End If

        If LabelMissingFlag = False Then
            ScriptProcessing()
        Else
            MessageBox.Show("ラベル（" & ExeLabelName & ") が存在しないため、イベントを実行出来ません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("プレビュー終了", "インフォメーション", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The flag is set before Close so FormClosing skips its confirmation dialog.
            EventExitFlag = True
            Me.Close()
        End If

        MF = Nothing
    End Sub

    '==================================================================
    '　プレビュー用ピクチャボックスのフォーマット
    '==================================================================
    Private Sub PictureBoxImgFormat(ByVal PBox As PictureBox)
        ' 使用していたイメージを削除する
        PBox.Refresh()
        ' Bitmapのインスタンスを作成する
        '（このBitmapインスタンスをPictureBoxにコピーするため表示される部分より大きく作成）
        PBox.Image = New Bitmap(PBox.Width, PBox.Height)
        ' ImageオブジェクトのGraphicsオブジェクトを作成する
        Dim g As Graphics = Graphics.FromImage(PBox.Image)
        ' The Graphics is disposed without drawing, so the box is left holding a blank, fully
        ' transparent bitmap of its own size; empty slots therefore add nothing when layered.
        g.Dispose()
    End Sub

    '==================================================================
    '　ImageCopy
    '==================================================================
    Private Sub ImageCopy(ByVal p1 As PictureBox, ByVal p2 As PictureBox)
        ' 使用していたイメージを削除する
        p2.Refresh()
        ' Bitmapのインスタンスを作成する
        '（このBitmapインスタンスをPictureBoxにコピーするため表示される部分より大きく作成）
        p2.Image = New Bitmap(p2.Width, p2.Height)
        ' ImageオブジェクトのGraphicsオブジェクトを作成する
        Dim g As Graphics = Graphics.FromImage(p2.Image)
        ' p1's image is scaled to p2's size; it is used to snapshot the newly loaded background
        ' into TempMainPic.
        g.DrawImage(p1.Image, 0, 0, p2.Width, p2.Height)
        g.Dispose()
    End Sub

    '====================================================
    '　プレビュー終了処理
    '====================================================
    Private Sub EventPrevForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a close the user starts asks for confirmation; a close after the script ends has
        ' EventExitFlag set and passes straight through.
        If EventExitFlag = False Then
            Dim Result As DialogResult = MessageBox.Show("プレビューを中断しますか？", "中断", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

            If Result = Windows.Forms.DialogResult.OK Then
                ms.BGM_Stop()
                ms.Voice_Stop()
                ' Both timers are stopped so neither draws into the form after it closes.
                md_MsgWnd.DrawMsgTimer.Enabled = False
                SelectEffectTimer.Enabled = False
            ElseIf Result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If

        End If
    End Sub

    '====================================================
    '　キーの押下処理
    '====================================================
    Private Sub EventPrevForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape is checked before PressKey is set, so it closes the preview even though it is
        ' never blocked by the one-press rule.
        If PressKey = False Then
            If e.KeyCode = Keys.Escape Then
                Me.Close()
                Exit Sub
            End If

            '全てのキーは、一度離さないと効かないようにする
            PressKey = True

            ' During a choice, Up and Down move the highlight and Enter confirms it; all three are
            ' ignored while the confirmation blink is running.
            If SelectFlag Then
                If SelectEffectTimer.Enabled = False Then
                    If e.KeyCode = Keys.Down Then
                        ' Movement stops at the first and last choice and does not wrap around.
                        If ChoiceSelectNo + 1 <= SelectStr.GetLength(0) - 1 Then
                            ChoiceSelectNo += 1
                            DrawSelectStrRect()
                        End If

                    ElseIf e.KeyCode = Keys.Up Then
                        If ChoiceSelectNo - 1 >= 0 Then
                            ChoiceSelectNo -= 1
                            DrawSelectStrRect()
                        End If

                    ElseIf e.KeyCode = Keys.Enter Then
                        If ChoiceSelectNo > -1 Then
                            ms.SE_Play(ps.ClickSE)
                            BlinkCount = 3

                            SelectEffectTimer.Enabled = True
                        End If
                    End If
                End If
            Else
                ' The first Enter finishes a message that is still being drawn; a later one stops
                ' the voice and runs the script onward.
                If e.KeyCode = Keys.Enter Then
                    If md_MsgWnd.MW_Drawing Then
                        md_MsgWnd.MW_Cancel = True
                    Else
                        ms.Voice_Stop()
                        ScriptProcessing()
                    End If
                End If
            End If
        End If
    End Sub

    '====================================================
    '　キーの離し処理
    '====================================================
    Private Sub EventPrevForm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If PressKey = True Then
            PressKey = False
        End If
    End Sub

    '====================================================
    '　スクリプト解釈処理
    '====================================================
    Private Sub ScriptProcessing()
        Dim tempstr As String
        Dim modestr As String
        Dim FoundIndex As Integer
        ' Runs until a command pauses or ends the event; if the list simply runs out, neither flag
        ' is set, so the preview stays open and further clicks do nothing.
        Do Until LinePointer > ExeEventScript.Items.Count - 1

            tempstr = ExeEventScript.Items(LinePointer)
            ' Each line is split at its first "//"; for example "【テキスト表示】//Hello" gives the
            ' command "【テキスト表示】" and the argument "Hello".
            FoundIndex = tempstr.IndexOf("//")

            If FoundIndex > -1 Then
                modestr = tempstr.Remove(FoundIndex)
                tempstr = tempstr.Substring(FoundIndex + 2)
                '==================================================================
                ' 【グラフィック表示】
                '  フォーマット
                ' <【グラフィック表示】tempstr>
                '==================================================================
                If modestr = "【グラフィック表示】" Then
                    ' The background is loaded into MainPic and snapshotted to TempMainPic, then
                    ' the standing pictures are layered back over it.
                    PictureDraw.PrevLoadPicture(MainPic, tempstr)
                    ImageCopy(MainPic, TempMainPic)
                    ReDrawStandPic()

                    '==================================================================
                    ' 【フェイス表示】
                    ' フォーマット：<【フェイス表示】tempstr>
                    '==================================================================
                ElseIf modestr = "【フェイス表示】" Then
                    If ps.FacePic_UnEnabled = False Then
                        PictureDraw.PrevLoadPicture(FacePic, tempstr)
                    End If

                    '==================================================================
                    ' 【テキスト表示】
                    '   フォーマット
                    ' <【テキスト表示】tempstr>
                    '==================================================================
                ElseIf modestr = "【テキスト表示】" Then
                    ' Drawing the text does not stop the loop; only a following click-wait makes
                    ' the preview pause on it.
                    md_MsgWnd.DrawMsgChar(tempstr)

                    '==================================================================
                    ' 【BGM再生】
                    ' フォーマット　： <【BGM再生】tempstr>
                    '==================================================================
                ElseIf modestr = "【BGM再生】" Then
                    ' Asking again for the BGM already playing does not restart it.
                    If ms.BGMPlaying = True And EventBGM = tempstr Then
                        '何もしない
                    Else
                        EventBGM = tempstr
                        ms.BGM_Play(tempstr, True)
                    End If

                    '==================================================================
                    ' 【音声再生】
                    ' フォーマット　： <【音声再生】tempstr>
                    '==================================================================
                ElseIf modestr = "【音声再生】" Then
                    ms.Voice_Play(tempstr)

                    '==================================================================
                    ' 【クリック待ち】
                    '   フォーマット
                    ' <【クリック待ち】>
                    '==================================================================
                ElseIf modestr = "【クリック待ち】" Then
                    ' The pointer moves past the click-wait so the next pass starts on the
                    ' following line, and that line is checked here.
                    LinePointer += 1
                    If LinePointer > ExeEventScript.Items.Count - 1 Then Exit Do
                    ' An index of 0 means the next line starts with "</label ".
                    FoundIndex = CStr(ExeEventScript.Items(LinePointer)).IndexOf("</label ")
                    If FoundIndex = 0 Then
                        WaitToExitFlag = True
                        Exit Do
                    Else
                        Exit Do
                    End If

                    '==================================================================
                    ' 【立ち絵表示】
                    '  フォーマット
                    ' <【立ち絵表示】tempstr>
                    '  立ち絵の位置　0(中央), 1(左), 2(右)
                    '    位置の指定は、表示する画像の後ろに,位置番号 を記載する
                    '    例：yuzu_12(普段着)_png,0
                    '   の場合、中央に「yuzu_12(普段着).png」が表示される
                    '==================================================================
                ElseIf modestr = "【立ち絵表示】" Then
                    DrawStandPic(tempstr)

                    '==================================================================
                    ' 【立ち絵削除】
                    '  フォーマット
                    ' <【立ち絵削除】tempstr>
                    '==================================================================
                ElseIf modestr = "【立ち絵削除】" Then
                    ' The argument is the slot number 0-2 and is converted to Integer for
                    ' DeleteStandPic.
                    DeleteStandPic(tempstr)

                    '==================================================================
                    ' 【選択肢表示】
                    '  フォーマット
                    ' <【選択肢表示】<"選択肢1文字列":選択肢1実行ラベル_ID>,<"選択肢2文字列":選択肢2実行ラベル_ID>...>
                    '==================================================================
                ElseIf modestr = "【選択肢表示】" Then

                    Dim SelectCount As Integer = 0
                    Dim ModifyFlag As Boolean = False
                    Dim ChoiceStr As String = tempstr, IndexNo As Integer

                    'まず選択肢の数を取得する
                    Do Until ModifyFlag = True

                        ' The choice count is the number of >,<" separators plus one; for example,
                        ' <"Yes":A>,<"No":B> has one separator and gives 2.
                        IndexNo = ChoiceStr.IndexOf(">,<""")
                        If IndexNo > -1 Then

                            SelectCount += 1
                            ChoiceStr = ChoiceStr.Substring(IndexNo + 4)

                        Else

                            SelectCount += 1
                            ModifyFlag = True

                        End If

                    Loop

                    ReDim SelectStr(SelectCount - 1, 1)

                    '先頭の「<"」及び終端の「>」を削除
                    tempstr = tempstr.Substring(2)
                    tempstr = tempstr.Remove(tempstr.Length - 1)

                    'データを格納していく
                    For i As Integer = 0 To SelectCount - 1
                        ' For that string, the first pass cuts at the separator, giving Yes":A and
                        ' leaving No":B; each part is then split at ": into text and label, giving
                        ' ("Yes","A") and ("No","B").
                        IndexNo = tempstr.IndexOf(">,<""")

                        If IndexNo > -1 Then

                            ChoiceStr = tempstr.Remove(IndexNo)
                            tempstr = tempstr.Substring(IndexNo + 4)

                            IndexNo = ChoiceStr.IndexOf(""":")
                            SelectStr(i, 0) = ChoiceStr.Remove(IndexNo)
                            SelectStr(i, 1) = ChoiceStr.Substring(IndexNo + 2)

                        Else

                            IndexNo = tempstr.IndexOf(""":")
                            SelectStr(i, 0) = tempstr.Remove(IndexNo)
                            SelectStr(i, 1) = tempstr.Substring(IndexNo + 2)

                        End If
                    Next

                    'まず音声をストップする
                    ms.Voice_Stop()

                    ' SelectFlag sends input to choice handling, and Exit Do leaves LinePointer on
                    ' the choice line; the jump itself is made in SelectEffectTimer_Tick.
                    SelectFlag = True
                    ChoiceSelectNo = 0
                    SelectBlink = True

                    DrawSelectStr()
                    Exit Do

                    '==================================================================
                    ' 【処理停止】 Selleza LightPro限定機能 ・ おまけ的な物
                    '   フォーマット
                    ' <【処理停止】>
                    '==================================================================
                ElseIf modestr = "【処理停止 ※おまけ用】" Then
                    ' The stop command ends the event only when EventExitPos is 1; otherwise it is
                    ' passed over and the next line runs.
                    If ps.EventExitPos = 1 Then
                        EventExitFlag = True
                        Exit Do
                    End If
                End If
            Else
                ' A line without "//", such as a "</label ...>" line, ends the event.
                EventExitFlag = True
                Exit Do
            End If

            LinePointer += 1
        Loop

        ' When neither flag is set the loop only paused, so the preview waits for the next Enter
        ' or click.
        If WaitToExitFlag Then
            WaitToExitFlag = False
        ElseIf EventExitFlag And WaitToExitFlag = False Then
            ms.BGM_Stop()
            ms.Voice_Stop()

            MessageBox.Show("プレビュー終了", "インフォメーション", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If

    End Sub

    '====================================================
    '　立ち絵表示関連
    '  フォーマット
    ' <【立ち絵表示】LoadFilePath>
    '  立ち絵の位置　0(中央), 1(左), 2(右)
    '    位置の指定は、LoadFilePathの後ろに,位置番号 を記載する
    '    例：yuzu_12(普段着)_png,0
    '   の場合、中央に「yuzu_12(普段着).png」が表示される
    '====================================================

    Private Sub DrawStandPic(ByVal FilePath As String)
        ' The argument is "path,slot", split at the last comma so a path may contain commas; for
        ' example "a,b_png,1" shows "a,b_png" on the left. Without a comma nothing happens.
        Dim CommaIndex As Integer = FilePath.LastIndexOf(",")

        If CommaIndex > -1 Then
            Dim StandLoc As Integer = CInt(FilePath.Substring(CommaIndex + 1))
            FilePath = FilePath.Remove(CommaIndex)

            'ピクチャボックスのプレビュー
            If StandPicFlag(StandLoc) = False Then
                ChangeStand_ZOrder(StandLoc)
            End If

            StandPicFlag(StandLoc) = True

            PictureDraw.PrevLoadPicture(StandPic(StandLoc), FilePath)
            ReDrawStandPic()

        End If

    End Sub

    Private Sub ChangeStand_ZOrder(ByVal StandPos As Integer)
        ' Example: ranks [0,1,2] with the centre raised become [2,0,1], because the raised slot
        ' takes 2 and every other rank above 0 drops by one. A slot already at 2 is left as it is.
        If TempStandPic_ZOrder(StandPos) < 2 Then
            For i As Integer = 0 To 2
                If i = StandPos Then
                    TempStandPic_ZOrder(i) = 2
                    Continue For
                End If

                If TempStandPic_ZOrder(i) > 0 Then
                    TempStandPic_ZOrder(i) -= 1
                End If
            Next
        End If

        ' This inverts the ranks: [2,0,1] gives StandPic_ZOrder [1,2,0], so the left slot is drawn
        ' first, then the right, then the centre on top.
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                If TempStandPic_ZOrder(j) = i Then
                    StandPic_ZOrder(i) = j
                    Exit For
                End If
            Next
        Next

    End Sub

    Private Sub DeleteStandPic(ByVal StandPos As Integer)
        ' Clearing the flag makes the next picture shown in this slot rise to the top again; the
        ' slot's layer rank itself is not changed here.
        StandPicFlag(StandPos) = False

        PictureBoxImgFormat(StandPic(StandPos))
        ReDrawStandPic()

    End Sub

    Private Sub ReDrawStandPic()
        With MainPic
            '使用していたイメージを削除する
            .Refresh()

            'Bitmapのインスタンスを作成する
            '（このBitmapインスタンスをPictureBoxにコピーするため表示される部分より大きく作成）
            .Image = New Bitmap(.Width, .Height)

            'ImageオブジェクトのGraphicsオブジェクトを作成する
            Dim g As Graphics = Graphics.FromImage(.Image)

            ' The scene is rebuilt from the clean background and then the three slots from bottom
            ' to top. The face and message boxes are child controls, not part of this image, so
            ' they stay above it.
            g.DrawImage(TempMainPic.Image, 0, 0, .Width, .Height)
            For i As Integer = 0 To 2
                With StandPic(StandPic_ZOrder(i))
                    g.DrawImage(StandPic(StandPic_ZOrder(i)).Image, .Left, .Top, .Width, .Height)
                End With
            Next

            g.Dispose()
        End With

    End Sub

    Private Sub DrawShadowText(ByVal g As Graphics, ByVal s As String, ByVal fnt As Font, ByVal DrawPoint As Point, ByVal ShadowOpt As Boolean, ByVal ShadowColor As Color)
        ' Only the shadow pass is drawn here, and only when shadows are on; the caller draws the
        ' main text afterwards.
        If ShadowOpt Then
            'Shadow Option is Choiced, Draw shadow string
            TextRenderer.DrawText(g, s, fnt, DrawPoint, ShadowColor, TextFormatFlags.NoPrefix)
        End If
    End Sub

    Private Sub MsgWndPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MsgWndPic.MouseMove
        Dim MouseLoc As Point

        If SelectFlag Then
            If SelectEffectTimer.Enabled = False Then

                '選択肢上でマウスを動かしたら、中にいるかどうか確認してからする
                MouseLoc = MsgWndPic.PointToClient(Cursor.Position)

                ' Hit-testing covers up to three choices, edges included; with more than three,
                ' moving the mouse does not change the highlight.
                Select Case SelectStr.GetLength(0)
                    Case 1
                        If MouseLoc.X >= SelectStrPoint(0).X And MouseLoc.X <= SelectStrPoint(0).X + SelectStrSize(0).Width And
                            MouseLoc.Y >= SelectStrPoint(0).Y And MouseLoc.Y <= SelectStrPoint(0).Y + SelectStrSize(0).Height Then

                            ChoiceSelectNo = 0
                            DrawSelectStrRect()
                        End If

                    Case 2
                        If MouseLoc.X >= SelectStrPoint(0).X And MouseLoc.X <= SelectStrPoint(0).X + SelectStrSize(0).Width And
                            MouseLoc.Y >= SelectStrPoint(0).Y And MouseLoc.Y <= SelectStrPoint(0).Y + SelectStrSize(0).Height Then

                            ChoiceSelectNo = 0
                            DrawSelectStrRect()
                        ElseIf MouseLoc.X >= SelectStrPoint(1).X And MouseLoc.X <= SelectStrPoint(1).X + SelectStrSize(1).Width And
                            MouseLoc.Y >= SelectStrPoint(1).Y And MouseLoc.Y <= SelectStrPoint(1).Y + SelectStrSize(1).Height Then

                            ChoiceSelectNo = 1
                            DrawSelectStrRect()
                        End If

                    Case 3
                        If MouseLoc.X >= SelectStrPoint(0).X And MouseLoc.X <= SelectStrPoint(0).X + SelectStrSize(0).Width And
                            MouseLoc.Y >= SelectStrPoint(0).Y And MouseLoc.Y <= SelectStrPoint(0).Y + SelectStrSize(0).Height Then

                            ChoiceSelectNo = 0
                            DrawSelectStrRect()
                        ElseIf MouseLoc.X >= SelectStrPoint(1).X And MouseLoc.X <= SelectStrPoint(1).X + SelectStrSize(1).Width And
                        MouseLoc.Y >= SelectStrPoint(1).Y And MouseLoc.Y <= SelectStrPoint(1).Y + SelectStrSize(1).Height Then

                            ChoiceSelectNo = 1
                            DrawSelectStrRect()
                        ElseIf MouseLoc.X >= SelectStrPoint(2).X And MouseLoc.X <= SelectStrPoint(2).X + SelectStrSize(2).Width And
                            MouseLoc.Y >= SelectStrPoint(2).Y And MouseLoc.Y <= SelectStrPoint(2).Y + SelectStrSize(2).Height Then

                            ChoiceSelectNo = 2
                            DrawSelectStrRect()
                        End If

                    Case Else

                End Select

            End If
        End If
    End Sub

    ''' <summary>
    ''' 選択肢をメッセージウィンドウに描画する（並べ方は MsgDraw.LayoutSelectStr）
    ''' </summary>
    Private Sub DrawSelectStr()
        ' After this call the code reads SelectStrPoint and SelectStrSize as each choice's
        ' position and size, so it must run before any highlight drawing or mouse hit-test.
        md_MsgWnd.LayoutSelectStr(SelectStr, SelectStrPoint, SelectStrSize)
        DrawSelectStrRect()
    End Sub

    Private Sub DrawSelectStrRect()
        With MsgWndPic
            '使用していたイメージを削除する
            .Refresh()

            'Bitmapのインスタンスを作成する
            '（このBitmapインスタンスをPictureBoxにコピーするため表示される部分より大きく作成）
            .Image = New Bitmap(.Size.Width, .Size.Height)

            'ImageオブジェクトのGraphicsオブジェクトを作成する
            Dim g As Graphics = Graphics.FromImage(.Image)

            ' The whole window is rebuilt from the frame image on each call, so the choices
            ' replace whatever message text was showing.
            g.DrawImage(MainForm.MW_FramePic.Image, 0, 0, .Width, .Height)

            For i As Integer = 0 To SelectStr.GetLength(0) - 1
                If ChoiceSelectNo = i And SelectBlink Then
                    Using RectBrush As New SolidBrush(MW_RectColor)
                        g.FillRectangle(RectBrush, SelectStrPoint(i).X, SelectStrPoint(i).Y, SelectStrSize(i).Width, SelectStrSize(i).Height)
                    End Using
                End If

                ' The shadow is drawn 1 pixel right and down before the main text, so the text
                ' sits on top of it.
                DrawShadowText(g, SelectStr(i, 0), md_MsgWnd.fnt, New Point(SelectStrPoint(i).X + 1, SelectStrPoint(i).Y + 1), md_MsgWnd.ShadowOpt, md_MsgWnd.ShadowColor)
                TextRenderer.DrawText(g, SelectStr(i, 0), md_MsgWnd.fnt, SelectStrPoint(i), md_MsgWnd.FontColor, TextFormatFlags.NoPrefix)

            Next

            g.Dispose()
        End With

    End Sub

    Private Sub SelectEffectTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectEffectTimer.Tick
        ' The sequence runs 3 off, 2 on, 1 off, 0 on: four ticks of blinking, then the next tick
        ' makes the jump.
        If BlinkCount >= 0 Then
            Select Case BlinkCount
                Case 3
                    SelectBlink = False
                Case 2
                    SelectBlink = True
                Case 1
                    SelectBlink = False
                Case 0
                    SelectBlink = True
            End Select

            DrawSelectStrRect()

            BlinkCount -= 1
        Else
            ' The timer is stopped and SelectFlag cleared before jumping, so input and ticks no
            ' longer act on the old choice.
            SelectEffectTimer.Enabled = False
            SelectFlag = False

            For j As Integer = 0 To ExeEventScript.Items.Count - 1
                If "<label " & SelectStr(ChoiceSelectNo, 1) & ">" = CStr(ExeEventScript.Items(j)) Then
                    ' The 500 ms pause blocks the UI thread so the final highlight stays visible
                    ' before the window is cleared.
                    Thread.Sleep(500)

                    md_MsgWnd.DrawMsgStr("")

                    LinePointer = j + 1
                    ScriptProcessing()
                    Exit For
                End If

                ' The error is shown only after the last line is checked with no match; a match
                ' leaves the loop first.
                If j = ExeEventScript.Items.Count - 1 Then

                    MessageBox.Show("ラベル（" & SelectStr(ChoiceSelectNo, 1) & ") が存在しないため、イベントを実行出来ません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ms.BGM_Stop()
                    ms.Voice_Stop()

                    MessageBox.Show("プレビュー終了", "インフォメーション", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    EventExitFlag = True
                    Me.Close()
                End If

            Next
        End If
    End Sub

    Private Sub MsgWndPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MsgWndPic.MouseUp
        ' A left click does what Enter does: it confirms the choice currently highlighted (mouse
        ' movement chooses it), finishes drawing text, or advances the script.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If SelectFlag Then
                If SelectEffectTimer.Enabled = False Then
                    ms.SE_Play(ps.ClickSE)
                    BlinkCount = 3

                    SelectEffectTimer.Enabled = True
                End If
            Else
                If md_MsgWnd.MW_Drawing = True Then
                    md_MsgWnd.MW_Cancel = True
                Else
                    ms.Voice_Stop()
                    ScriptProcessing()
                End If
            End If
        End If
    End Sub

    Private Sub MainPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainPic.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Each left click on the scene toggles the message window, letting the background be
            ' seen without it.
            If MsgWndDrawFlag Then
                MsgWndDraw(False)
            Else
                MsgWndDraw(True)
            End If
        End If
    End Sub

    Private Sub MsgWndDraw(ByVal DrawFlag As Boolean)
        MsgWndPic.Visible = DrawFlag
        If ps.FacePic_UnEnabled = False Then
            FacePic.Visible = DrawFlag
        End If

        MsgWndDrawFlag = DrawFlag
    End Sub

    Private Sub ResourceCheckTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResourceCheckTimer.Tick
        ' On each tick the window title is replaced with the available physical and virtual
        ' memory, overwriting the game title set in Load.
        Me.Text = "物理メモリ：" & My.Computer.Info.AvailablePhysicalMemory & ", " &
                "仮想メモリ：" & My.Computer.Info.AvailableVirtualMemory

    End Sub


End Class
