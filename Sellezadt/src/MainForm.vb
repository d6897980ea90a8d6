''' <summary>
''' アプリケーションのメインフォームに関する処理を記述しています。
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control below is declared WithEvents, so Visual Basic can bind event handlers to it
    ''' through Handles clauses. Assigning a new control to one of these fields moves those handlers
    ''' onto the new instance. Friend access lets other code in the same assembly reach the controls
    ''' directly.
    ''' </summary>
    Friend WithEvents ExtraBackGroundField As System.Windows.Forms.GroupBox
    Friend WithEvents EX_DummyField1 As System.Windows.Forms.GroupBox
    Friend WithEvents ExtraBgImgSetBtn As System.Windows.Forms.Button
    Friend WithEvents ExtraBgImgTxt As System.Windows.Forms.TextBox
    Friend WithEvents ExtraBgImgLabel As System.Windows.Forms.Label
    Friend WithEvents ExtraBgColorField As System.Windows.Forms.GroupBox
    Friend WithEvents ExtraBgColorSetBtn As System.Windows.Forms.Button
    Friend WithEvents ExtraBgColorTransparentSetBtn As System.Windows.Forms.Button
    Friend WithEvents ExtraBgColorLabel As System.Windows.Forms.Label
    Friend WithEvents ThumbnailField As System.Windows.Forms.GroupBox
    Friend WithEvents ExtraFontField As System.Windows.Forms.GroupBox
    Friend WithEvents ExtraFontColorField As System.Windows.Forms.GroupBox
    Friend WithEvents EX_DummyField2 As System.Windows.Forms.GroupBox
    Friend WithEvents SelectPageColorField As System.Windows.Forms.GroupBox
    Friend WithEvents SelectPageColorSetBtn As System.Windows.Forms.Button
    Friend WithEvents SelectPageColorLabel As System.Windows.Forms.Label
    Friend WithEvents LinkColorField As System.Windows.Forms.GroupBox
    Friend WithEvents LinkColorSetBtn As System.Windows.Forms.Button
    Friend WithEvents LinkColorLabel As System.Windows.Forms.Label
    Friend WithEvents BlindImgSetBtn As System.Windows.Forms.Button
    Friend WithEvents BlindImgTxt As System.Windows.Forms.TextBox
    Friend WithEvents BlindImgLabel As System.Windows.Forms.Label
    Friend WithEvents ExtraSoundField As System.Windows.Forms.GroupBox
    Friend WithEvents ExtraSESetBtn As System.Windows.Forms.Button
    Friend WithEvents ExtraSETxt As System.Windows.Forms.TextBox
    Friend WithEvents ExtraSELabel As System.Windows.Forms.Label
    Friend WithEvents ExtraBGMSetBtn As System.Windows.Forms.Button
    Friend WithEvents ExtraBGMTxt As System.Windows.Forms.TextBox
    Friend WithEvents ExtraBGMLabel As System.Windows.Forms.Label
    Friend WithEvents BlindPic As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The nine numbered thumbnail boxes are separate fields. Code that wants to loop over them
    ''' needs the ThumbnailPic array declared further down, and that array stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Friend WithEvents ThumbnailPic9 As System.Windows.Forms.PictureBox
    Friend WithEvents ThumbnailPic8 As System.Windows.Forms.PictureBox
    Friend WithEvents ThumbnailPic7 As System.Windows.Forms.PictureBox
    Friend WithEvents ThumbnailPic6 As System.Windows.Forms.PictureBox
    Friend WithEvents ThumbnailPic5 As System.Windows.Forms.PictureBox
    Friend WithEvents ThumbnailPic4 As System.Windows.Forms.PictureBox
    Friend WithEvents ThumbnailPic3 As System.Windows.Forms.PictureBox
    Friend WithEvents ThumbnailPic2 As System.Windows.Forms.PictureBox
    Friend WithEvents ThumbnailPic1 As System.Windows.Forms.PictureBox
    Friend WithEvents SelectPageLabel As System.Windows.Forms.Label
    Friend WithEvents ExtraPrevField As System.Windows.Forms.GroupBox
    Friend WithEvents EX_InfoLabel As System.Windows.Forms.Label
    Friend WithEvents ExtraPrevBtn As System.Windows.Forms.Button
    Friend WithEvents MonoBlindPic As System.Windows.Forms.PictureBox
    Friend WithEvents PrevPageLinkLabel As System.Windows.Forms.Label
    Friend WithEvents NextPageLinkLabel As System.Windows.Forms.Label
    Friend WithEvents TempTittlePic As System.Windows.Forms.PictureBox
    Friend WithEvents TempTittleBtnPic As System.Windows.Forms.PictureBox
    Friend WithEvents MW_FramePic As System.Windows.Forms.PictureBox
    Friend WithEvents ScriptField As System.Windows.Forms.GroupBox
    Friend WithEvents ScriptSubList As System.Windows.Forms.ListBox
    Friend WithEvents EventPrevBtn As System.Windows.Forms.Button
    Friend WithEvents ScriptEditField As System.Windows.Forms.GroupBox
    Friend WithEvents ScriptAllDelBtn As System.Windows.Forms.Button
    Friend WithEvents ScriptMoveField As System.Windows.Forms.GroupBox
    Friend WithEvents ScriptDownBtn As System.Windows.Forms.Button
    Friend WithEvents ScriptUpBtn As System.Windows.Forms.Button
    Friend WithEvents ScriptEditBtn As System.Windows.Forms.Button
    Friend WithEvents ScriptDelBtn As System.Windows.Forms.Button
    Friend WithEvents ScriptAddField As System.Windows.Forms.GroupBox
    Friend WithEvents ScriptAddBtn As System.Windows.Forms.Button
    Friend WithEvents ScriptAddCmb As System.Windows.Forms.ComboBox
    Friend WithEvents ScriptList As System.Windows.Forms.ListBox
    Friend WithEvents ThumbnailMoveField As System.Windows.Forms.GroupBox
    Friend WithEvents ThumbnailDownBtn As System.Windows.Forms.Button
    Friend WithEvents ThumbnailUpBtn As System.Windows.Forms.Button
    Friend WithEvents ThumbnailDelBtn As System.Windows.Forms.Button
    Friend WithEvents ThumbnailEditBtn As System.Windows.Forms.Button
    Friend WithEvents ThumbnailAddBtn As System.Windows.Forms.Button
    ''' <summary>
    ''' ThumbnailList is a DataGridView whose four columns are declared below as
    ''' DataGridViewTextBoxColumn fields, and each such column displays and edits its cells as text.
    ''' </summary>
    Friend WithEvents ThumbnailList As System.Windows.Forms.DataGridView
    Friend WithEvents MC_SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents EventPrevField As System.Windows.Forms.GroupBox
    Friend WithEvents EventStartPosField As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons are mutually exclusive only among siblings in the same container.
    ''' EventStartPos1 to 3 and EventExitPos1 and 2 therefore form two independent choices only as
    ''' long as they sit in their own group boxes.
    ''' </summary>
    Friend WithEvents EventStartPos2 As System.Windows.Forms.RadioButton
    Friend WithEvents EventExitPosField As System.Windows.Forms.GroupBox
    Friend WithEvents EventExitPos2 As System.Windows.Forms.RadioButton
    Friend WithEvents EventExitPos1 As System.Windows.Forms.RadioButton
    Friend WithEvents EventStartPos3 As System.Windows.Forms.RadioButton
    Friend WithEvents EventStartPos1 As System.Windows.Forms.RadioButton
    Friend WithEvents ThumbnailList_Img As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThumbnailList_Img_FileName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThumbnailList_LabelName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThumbnailList_LineNo As System.Windows.Forms.DataGridViewTextBoxColumn

    '//////////////////////////////////////////////////////////////////////////////////////////////
    ' フォームレベル変数宣言
    '//////////////////////////////////////////////////////////////////////////////////////////////
    Public ThumbnailPic As PictureBox()
    ''' <summary>
    ''' md_MsgWnd is a reference to a MsgDraw and is Nothing until assigned. Any member accessed
    ''' through it before then raises a NullReferenceException.
    ''' </summary>
    Private md_MsgWnd As MsgDraw    '/ メッセージウィンドウ描画を担当するオブジェクト
    ''' <summary>
    ''' ActivationFlag starts False, the Boolean default. Being Public, any other class can read or
    ''' set it, so nothing here limits it to changing only once.
    ''' </summary>
    Public ActivationFlag As Boolean    '/ メインフォームの初期化処理が完了したか否かを示すフラグ
    ''' <summary>
    ''' Until assigned, ProjectFilePath and DefaultData hold Nothing rather than any path or text,
    ''' and members such as Length called on them would throw.
    ''' </summary>
    Private ProjectFilePath As String   '/ プロジェクトファイルパスを保持する文字列
    Private DefaultData As String   '/ データのデフォルト値を保持する文字列
    ''' <summary>
    ''' CopyErrorFlag and IOExceptionFlag both start False. As plain fields they keep a True value
    ''' until some code resets them, so a later check sees an earlier failure unless the flag is
    ''' cleared first.
    ''' </summary>
    Public CopyErrorFlag As Boolean '/ データのコピー時に例外が発生したか否かを示すフラグ
    Private IOExceptionFlag As Boolean  '/ プロジェクトファイル読み込み、保存時に例外が発生したか否かを示すフラグ
    Private CryptoKey As String '/ データ暗号化で使用する秘密のキー
    ''' <summary>
    ''' IsDragging and DiffPoint are meant to be read together. DiffPoint is a value-type Point that
    ''' starts at (0,0), so it already holds a usable coordinate before any drag. It is also copied,
    ''' not shared, whenever it is read into another variable.
    ''' </summary>
    Private IsDragging As Boolean   '/ イメージ位置調整のためにマウスをドラッグ中か否かを示すフラグ
    Private DiffPoint As Point  '/ イメージ位置調整のためにマウスをドラッグ中の座標更新差を示す座標変数
    ''' <summary>
    ''' ScreenScale is a Double that defaults to 0.0. Multiplying a size by it before it is set
    ''' gives zero, and dividing by it gives Infinity or NaN rather than an exception, because
    ''' Double division by zero does not throw.
    ''' </summary>
    Private ScreenScale As Double   '/ プレビュー表示時のスケール
    Private ScriptBeforeBody As String   '/ 選択ラベルの本体より前のスクリプト文字列（開始タグまで）
    Private ScriptAfterBody As String    '/ 選択ラベルの本体より後のスクリプト文字列（終了タグから）
    ''' <summary>
    ''' SelectedLabelIndex defaults to 0, which is also the first valid list index. The default
    ''' therefore cannot be told apart from a real selection of the first label without some other
    ''' check.
    ''' </summary>
    Private SelectedLabelIndex As Integer   '/ 選択されたラベルインデックス
    Private ScriptReSelectionFlag As Boolean    '/ スクリプトの再選択を行う瞬間のみTrueになるフラグ
    ''' <summary>
    ''' _FontSize is an Integer, so a fractional size cannot be stored here. It defaults to 0 until
    ''' assigned.
    ''' </summary>
    Private _FontSize As Integer    '/ このフォームで使用するフォントのフォントファミリーサイズ　※フォームが閉じる時に完全に消す
End Class
