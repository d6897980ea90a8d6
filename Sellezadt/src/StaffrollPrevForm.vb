' Previews a staff roll on a form sized to the project's resolution. Load scales the layout,
' splits the message into pages at "<p>" and checks the preview image; Shown then turns the
' background monotone and starts the timer and BGM. Each timer tick draws the page at MsgPointer
' into StaffRollPic, with "<br>" expanded to line breaks, and advances the pointer. After the last
' page the tick fades out, stops the music, sets EventExitFlag and closes. EventExitFlag and
' ErrorFlag decide in FormClosing whether to ask about interrupting, report completion or close
' silently.
Imports System.Threading
Imports System.Drawing.Drawing2D

Public Class StaffrollPrevForm
    '============================
    ' イベント処理&ロード
    '============================
    '■フィールド
    Private ps As ProjectSetting            '設定データ格納先
    Private ms As MciSound
    ''' <summary>
    ''' Set only when the tick has passed every page, so FormClosing reports completion instead of
    ''' asking to interrupt.
    ''' </summary>
    Private EventExitFlag As Boolean
    ''' <summary>
    ''' Set when the preview image is unset or missing; FormClosing then shows no dialog at all.
    ''' </summary>
    Private ErrorFlag As Boolean
    ''' <summary>
    ''' Index of the next page to draw; reset to 0 on each load.
    ''' </summary>
    Private MsgPointer As Integer

    '■プロパティ
    Dim StaffRollMsg() As String
    ''' <summary>
    ''' Layout scale relative to a 480-pixel height: 480 gives 1, 600 gives 1.25, any other height
    ''' gives 1.6.
    ''' </summary>
    Dim Ratio As Double

    '■コンストラクタ
    Public Sub New(ByVal pSetting As ProjectSetting)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ps = pSetting
    End Sub

    '■フォームロード
    Private Sub StaffrollPrevForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim TempArray() As String

        'タイトルを表示
        If ps.GameTittle <> "" Then
            Me.Text = ps.GameTittle
        End If

        ' "Nothing" is the stored value for no image; a bad icon file only shows a message and
        ' loading continues.
        If ps.IconImg <> "Nothing" And My.Computer.FileSystem.FileExists(ps.IconImg) Then
            Try
                Me.Icon = New Icon(ps.IconImg)
            Catch ex As Exception
                MessageBox.Show(ThumbnailSetForm.GetFileName(ps.IconImg, True) + " はアイコンとして使用できるピクチャではありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        Me.EventExitFlag = False
        Me.ErrorFlag = False
        Me.MsgPointer = 0

        '解像度による倍率を設定
        If ps.Resol_Height = 480 Then
            Me.Ratio = 1
        ElseIf ps.Resol_Height = 600 Then
            Me.Ratio = 1.25
        Else
            Me.Ratio = 1.6
        End If

        'フォームの大きさを設定
        Me.Size = New Size(ps.Resol_Width + 6, ps.Resol_Height + 27)

        'スタッフロールの場所と大きさを設定
        Me.StaffRollPic.Location = New Point(49 * Me.Ratio, 59 * Me.Ratio)
        ' At 800x600 (Ratio 1.25), the location becomes (61, 74) and the size becomes 800-131.25 →
        ' 669 by 450 once converted to integers.
        Me.StaffRollPic.Size = New Size(ps.Resol_Width - 105 * Me.Ratio, 360 * Me.Ratio)
        'スタッフプレビュー用の上に出力するピクチャをフォーム上に乗せる
        Me.MainPic.Controls.Add(Me.StaffRollPic)

        Me.ms = New MciSound(ps)

        ReDim TempArray(0)
        ' MsgPreservation fills TempArray and returns its last index; the array sized here is then
        ' replaced by the clone. A null message becomes "" and yields one empty page.
        ReDim Me.StaffRollMsg(MsgPreservation(If(ps.StaffrollMsg, ""), TempArray))
        Me.StaffRollMsg = TempArray.Clone

        '一応確認
        If ps.StaffrollPrevImg <> "Nothing" Then
            ' The image is loaded before the existence check; when the file is missing, Load sets
            ' ErrorFlag and closes the form.
            PictureDraw.PrevLoadPicture(Me.MainPic, ps.StaffrollPrevImg)
            If Not My.Computer.FileSystem.FileExists(ps.StaffrollPrevImg) Then
                Me.ErrorFlag = True
                Me.Close()
            End If
        Else
            MessageBox.Show("プレビュー用イメージを設定して下さい", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.ErrorFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub StaffrollPrevForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Repeats the Load check so that DrawStaffRoll does not run when Load has already closed
        ' the form.
        If ps.StaffrollPrevImg <> "Nothing" And My.Computer.FileSystem.FileExists(ps.StaffrollPrevImg) Then
            DrawStaffRoll()
        End If
    End Sub

    '【改行コードが混じっていた場合、MsgPreservation()を使い
    '事前にMsgを配列に格納しなければならない】
    Private Function MsgPreservation(ByVal MsgLine As String, ByRef TempArray() As String) As Integer
        Dim flag As Boolean = False
        Dim PageIndex As Integer = 0
        Dim Pointer As Integer

        ReDim TempArray(PageIndex)
        While Not flag
            ' Example: for "A<p>B", Pointer is 1, page 0 is "A" and the remainder "B" becomes page
            ' 1, so the function returns 1. A trailing "<p>" leaves a final empty page.
            Pointer = MsgLine.IndexOf("<p>")
            If Pointer > -1 Then
                TempArray(PageIndex) = MsgLine.Remove(Pointer)
                MsgLine = MsgLine.Substring(Pointer + 3)
                PageIndex += 1
                ReDim Preserve TempArray(PageIndex)
            ElseIf Pointer = -1 Then
                TempArray(PageIndex) = MsgLine
                flag = True
            End If
        End While
        Return PageIndex
    End Function

    '該当箇所を改行コードに展開する
    Private Function LineFeedConv(ByVal MsgLine As String) As String
        Dim flag As Boolean = False
        Dim Pointer As Integer

        While Not flag
            Pointer = MsgLine.IndexOf("<br>")
            If Pointer > -1 Then
                ' Each pass replaces the first "<br>" with CrLf and searches again from the start,
                ' until none remains.
                MsgLine = MsgLine.Remove(Pointer) + ControlChars.CrLf + MsgLine.Substring(Pointer + 4)
            ElseIf Pointer = -1 Then
                flag = True
            End If
        End While
        Return MsgLine
    End Function

    Private Sub StaffrollPrevForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim dr As DialogResult

        ' On a user close, OK stops BGM and timer while Cancel keeps the form open. After
        ' completion only an information box appears, and after an error nothing appears.
        If Not Me.EventExitFlag And Not Me.ErrorFlag Then
            dr = MessageBox.Show("プレビューを中断しますか？", "中断", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If dr = Windows.Forms.DialogResult.OK Then
                Me.ms.BGM_Stop()
                If Me.StaffRollTimer.Enabled Then Me.StaffRollTimer.Enabled = False
            ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        ElseIf Me.EventExitFlag And Not Me.ErrorFlag Then
            MessageBox.Show("プレビュー終了", "インフォメーション", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub StaffrollPrevForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub DrawStaffRoll()
        '背景パターン一覧用参照
        ' 1:スタッフロールBGMが流れながら動くスタッフロール
        ' 2:画面が切り替わりながら、文字だけが動いているスタッフロール

        '背景をモノクロデータのみとする
        Me.TempMainPic.Image = PictureDraw.MonotoneEffect(Me.MainPic.Image, 1)
        ' The monotone copy is taken before the fade, because the fade works on MainPic's current
        ' image.
        PictureDraw.FadeOut(Me.MainPic, Me.MainPic.Image, 0)
        Me.MainPic.Image = Me.TempMainPic.Image

        '動く,動かないスタッフロール共に1度目の背景を変えた所から始まるため最初にタイマーを設定する必要がある
        If ps.StaffrollMode = 0 Then
            Me.StaffRollPic.Visible = True
            Me.StaffRollTimer.Enabled = True
            Me.ms.BGM_Play(ps.StaffrollBGM, False)
        Else
            Me.StaffRollTimer.Enabled = True
            Thread.Sleep(2000)
            Me.ms.BGM_Play(ps.StaffrollBGM, False)
            PictureDraw.FadeOut(Me.MainPic, Me.MainPic.Image, 1)
            PictureDraw.DrawBackColor(Me.MainPic)
            Me.StaffRollPic.Visible = True
        End If
    End Sub

    Private Sub StaffRollTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffRollTimer.Tick
        ' One page per tick, so n pages end on tick n+1.
        If Me.MsgPointer < Me.StaffRollMsg.Length Then
            DrawString()
            Me.MsgPointer += 1
        Else
            Me.StaffRollPic.Visible = False
            PictureDraw.FadeOut(Me.MainPic, Me.MainPic.Image, 1)
            PictureDraw.DrawBackColor(Me.MainPic)
            Thread.Sleep(2000)
            ' Set before Close so that FormClosing treats this as a finished preview.
            Me.EventExitFlag = True
            Me.ms.BGM_Stop()
            Me.StaffRollTimer.Enabled = False
            Me.Close()
        End If
    End Sub

    '縁取り用テキストメソッド
    Private Sub DrawString()
        Dim g As Graphics
        Dim Main As PictureBox
        Dim myPath As GraphicsPath
        Dim myRectF As RectangleF

        '背景に文字を描画
        Main = Me.StaffRollPic
        Main.Refresh()
        ' The previous page's bitmap is released and replaced, so each page is drawn on a blank
        ' image.
        If Main.Image IsNot Nothing Then Main.Image.Dispose()
        Main.Image = New Bitmap(Main.Width, Main.Height)
        g = Graphics.FromImage(Main.Image)

        '描画方式 0:エフェクト,1:白黒
        If ps.StaffrollMode = 0 Then

            ' Mode 0 draws an outlined path at 20*Ratio; other modes draw plain wrapped text at
            ' 14*Ratio, so at Ratio 1.6 the sizes are 32 and 22.
            myPath = New GraphicsPath()
            Dim myFamily As New FontFamily("ＭＳ ゴシック")
            'テキスト描画方式
            myPath.AddString( _
                LineFeedConv(Me.StaffRollMsg(Me.MsgPointer)), _
                myFamily, _
                System.Drawing.FontStyle.Bold, _
                CInt(20 * Me.Ratio), _
                New Point(0, 0), _
                StringFormat.GenericDefault)
            'テキストを塗り潰す
            g.FillPath(Brushes.White, myPath)
            '縁取り
            g.DrawPath(Pens.DarkSlateGray, myPath)
            myPath.Dispose()
            myFamily.Dispose()
        Else
            '描画範囲を指定
            myRectF = New RectangleF(0, 0, Main.Width, Main.Height)
            '背景をもとの画像で塗り潰す
            g.FillRectangle(Brushes.Transparent, myRectF)
            '文字描画
            Dim myFont As New Font("ＭＳ ゴシック", CInt(14 * Me.Ratio), FontStyle.Bold)
            g.DrawString(LineFeedConv(Me.StaffRollMsg(Me.MsgPointer)), _
                            myFont, _
                            Brushes.White, _
                            myRectF)
            myFont.Dispose()

        End If

        ' The Graphics is released; the bitmap stays as StaffRollPic.Image until the next page.
        g.Dispose()
        Main = Nothing
    End Sub
End Class
