Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新規作成NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.開くOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.上書き保存SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.名前を付けて保存AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ビルドBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ビルド開始UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.デバッグDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.デバッグ開始SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.オンラインヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebページへWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.バージョン情報AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.新規作成NToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.開くOToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.上書き保存SToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ビルド開始UToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.デバッグ開始SToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.オンラインヘルプHToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DesignTab = New System.Windows.Forms.TabControl()
        Me.TittleFormPage = New System.Windows.Forms.TabPage()
        Me.T_SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.T_ImageField = New System.Windows.Forms.GroupBox()
        Me.T_ImgFieldPanel = New System.Windows.Forms.Panel()
        Me.T_ImagePanel = New System.Windows.Forms.Panel()
        Me.TempTittlePic = New System.Windows.Forms.PictureBox()
        Me.ExtraPic = New System.Windows.Forms.PictureBox()
        Me.ExitPic = New System.Windows.Forms.PictureBox()
        Me.StartPic = New System.Windows.Forms.PictureBox()
        Me.ExtraBtnPic = New System.Windows.Forms.PictureBox()
        Me.ExitBtnPic = New System.Windows.Forms.PictureBox()
        Me.StartBtnPic = New System.Windows.Forms.PictureBox()
        Me.TittlePic = New System.Windows.Forms.PictureBox()
        Me.TempTittleBtnPic = New System.Windows.Forms.PictureBox()
        Me.T_PropertyField = New System.Windows.Forms.GroupBox()
        Me.T_PropertyPanel = New System.Windows.Forms.Panel()
        Me.MsgSpeedField = New System.Windows.Forms.GroupBox()
        Me.T_DummyField3 = New System.Windows.Forms.GroupBox()
        Me.LowLabel = New System.Windows.Forms.Label()
        Me.HighLabel = New System.Windows.Forms.Label()
        Me.MsgSpeedControl = New System.Windows.Forms.TrackBar()
        Me.ExtraBtnField = New System.Windows.Forms.GroupBox()
        Me.ExtraBtnSizeField = New System.Windows.Forms.GroupBox()
        Me.T_InfoLabel2 = New System.Windows.Forms.Label()
        Me.ExtraBtnPosField = New System.Windows.Forms.GroupBox()
        Me.ExtraBtnTopTxt = New System.Windows.Forms.NumericUpDown()
        Me.ExtraBtnLeftTxt = New System.Windows.Forms.NumericUpDown()
        Me.ExtraBtnTopLabel = New System.Windows.Forms.Label()
        Me.ExtraBtnLeftLabel = New System.Windows.Forms.Label()
        Me.Ro_ExtraBtnImgSetBtn = New System.Windows.Forms.Button()
        Me.Ro_ExtraBtnImgTxt = New System.Windows.Forms.TextBox()
        Me.Ro_ExtraBtnImgLabel = New System.Windows.Forms.Label()
        Me.ExtraBtnImgSetBtn = New System.Windows.Forms.Button()
        Me.ExtraBtnImgTxt = New System.Windows.Forms.TextBox()
        Me.ExtraBtnImgLabel = New System.Windows.Forms.Label()
        Me.ScreenSettingField = New System.Windows.Forms.GroupBox()
        Me.ScreenSizeField = New System.Windows.Forms.GroupBox()
        Me.ScreenSize3 = New System.Windows.Forms.RadioButton()
        Me.ScreenSize2 = New System.Windows.Forms.RadioButton()
        Me.ScreenSize1 = New System.Windows.Forms.RadioButton()
        Me.ScreenRatioField = New System.Windows.Forms.GroupBox()
        Me.ScreenRatio2 = New System.Windows.Forms.RadioButton()
        Me.ScreenRatio1 = New System.Windows.Forms.RadioButton()
        Me.SoundVolumeField = New System.Windows.Forms.GroupBox()
        Me.VoiceOptCheck = New System.Windows.Forms.CheckBox()
        Me.T_DummyField2 = New System.Windows.Forms.GroupBox()
        Me.Voice_VolControlField = New System.Windows.Forms.GroupBox()
        Me.T_PlusLabel3 = New System.Windows.Forms.Label()
        Me.T_MinusLabel3 = New System.Windows.Forms.Label()
        Me.Voice_VolControl = New System.Windows.Forms.TrackBar()
        Me.SE_VolControlField = New System.Windows.Forms.GroupBox()
        Me.T_PlusLabel2 = New System.Windows.Forms.Label()
        Me.T_MinusLabel2 = New System.Windows.Forms.Label()
        Me.SE_VolControl = New System.Windows.Forms.TrackBar()
        Me.BGM_VolControlField = New System.Windows.Forms.GroupBox()
        Me.T_PlusLabel1 = New System.Windows.Forms.Label()
        Me.T_MinusLabel1 = New System.Windows.Forms.Label()
        Me.BGM_VolControl = New System.Windows.Forms.TrackBar()
        Me.ExitBtnField = New System.Windows.Forms.GroupBox()
        Me.ExitBtnSizeField = New System.Windows.Forms.GroupBox()
        Me.T_InfoLabel1 = New System.Windows.Forms.Label()
        Me.ExitBtnPosField = New System.Windows.Forms.GroupBox()
        Me.ExitBtnTopTxt = New System.Windows.Forms.NumericUpDown()
        Me.ExitBtnLeftTxt = New System.Windows.Forms.NumericUpDown()
        Me.ExitBtnTopLabel = New System.Windows.Forms.Label()
        Me.ExitBtnLeftLabel = New System.Windows.Forms.Label()
        Me.Ro_ExitBtnImgSetBtn = New System.Windows.Forms.Button()
        Me.Ro_ExitBtnImgTxt = New System.Windows.Forms.TextBox()
        Me.Ro_ExitBtnImgLabel = New System.Windows.Forms.Label()
        Me.ExitBtnImgSetBtn = New System.Windows.Forms.Button()
        Me.ExitBtnImgTxt = New System.Windows.Forms.TextBox()
        Me.ExitBtnImgLabel = New System.Windows.Forms.Label()
        Me.StartBtnField = New System.Windows.Forms.GroupBox()
        Me.StartBtnSizeField = New System.Windows.Forms.GroupBox()
        Me.T_BtnHeightTxt = New System.Windows.Forms.NumericUpDown()
        Me.T_BtnWidthTxt = New System.Windows.Forms.NumericUpDown()
        Me.T_BtnHeightLabel = New System.Windows.Forms.Label()
        Me.T_BtnWidthLabel = New System.Windows.Forms.Label()
        Me.StartBtnPosField = New System.Windows.Forms.GroupBox()
        Me.StartBtnLeftTxt = New System.Windows.Forms.NumericUpDown()
        Me.StartBtnTopTxt = New System.Windows.Forms.NumericUpDown()
        Me.StartBtnTopLabel = New System.Windows.Forms.Label()
        Me.StartBtnLeftLabel = New System.Windows.Forms.Label()
        Me.Ro_StartBtnImgSetBtn = New System.Windows.Forms.Button()
        Me.Ro_StartBtnImgTxt = New System.Windows.Forms.TextBox()
        Me.Ro_StartBtnImgLabel = New System.Windows.Forms.Label()
        Me.StartBtnImgSetBtn = New System.Windows.Forms.Button()
        Me.StartBtnImgTxt = New System.Windows.Forms.TextBox()
        Me.StartBtnImgLabel = New System.Windows.Forms.Label()
        Me.T_BasicInfoField = New System.Windows.Forms.GroupBox()
        Me.ExtraModeField = New System.Windows.Forms.GroupBox()
        Me.ExtraMode3 = New System.Windows.Forms.RadioButton()
        Me.ExtraMode2 = New System.Windows.Forms.RadioButton()
        Me.ExtraMode1 = New System.Windows.Forms.RadioButton()
        Me.PRImgSetBtn = New System.Windows.Forms.Button()
        Me.PRImgTxt = New System.Windows.Forms.TextBox()
        Me.PRImgLabel = New System.Windows.Forms.Label()
        Me.TittleSESetBtn = New System.Windows.Forms.Button()
        Me.TittleSETxt = New System.Windows.Forms.TextBox()
        Me.TittleSELabel = New System.Windows.Forms.Label()
        Me.TittleBGMSetBtn = New System.Windows.Forms.Button()
        Me.TittleBGMTxt = New System.Windows.Forms.TextBox()
        Me.TittleBGMLabel = New System.Windows.Forms.Label()
        Me.TittleImgSetBtn = New System.Windows.Forms.Button()
        Me.TittleImgTxt = New System.Windows.Forms.TextBox()
        Me.TittleImgLabel = New System.Windows.Forms.Label()
        Me.T_DummyField1 = New System.Windows.Forms.GroupBox()
        Me.IconField = New System.Windows.Forms.GroupBox()
        Me.IconPic = New System.Windows.Forms.PictureBox()
        Me.IconSetBtn = New System.Windows.Forms.Button()
        Me.GameTittleTxt = New System.Windows.Forms.TextBox()
        Me.GameTittleLabel = New System.Windows.Forms.Label()
        Me.MainFormPage = New System.Windows.Forms.TabPage()
        Me.MC_SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.MC_ImageField = New System.Windows.Forms.GroupBox()
        Me.MC_ImgFieldPanel = New System.Windows.Forms.Panel()
        Me.MC_ImagePanel = New System.Windows.Forms.Panel()
        Me.MsgWndPic = New System.Windows.Forms.PictureBox()
        Me.MW_FramePic = New System.Windows.Forms.PictureBox()
        Me.FacePic = New System.Windows.Forms.PictureBox()
        Me.MainPic = New System.Windows.Forms.PictureBox()
        Me.MC_PropertyField = New System.Windows.Forms.GroupBox()
        Me.MC_PropertyPanel = New System.Windows.Forms.Panel()
        Me.MC_SEField = New System.Windows.Forms.GroupBox()
        Me.ClickSESetBtn = New System.Windows.Forms.Button()
        Me.ClickSETxt = New System.Windows.Forms.TextBox()
        Me.ClickSELabel = New System.Windows.Forms.Label()
        Me.MC_DummyField3 = New System.Windows.Forms.GroupBox()
        Me.StandImgSizeField = New System.Windows.Forms.GroupBox()
        Me.StandImgHeightTxt = New System.Windows.Forms.NumericUpDown()
        Me.StandImgWidthTxt = New System.Windows.Forms.NumericUpDown()
        Me.StandImgHeightLabel = New System.Windows.Forms.Label()
        Me.StandImgWidthLabel = New System.Windows.Forms.Label()
        Me.MC_OptionField = New System.Windows.Forms.GroupBox()
        Me.FacePic_UnEnabledCheck = New System.Windows.Forms.CheckBox()
        Me.MsgWndField = New System.Windows.Forms.GroupBox()
        Me.MC_DummyField2 = New System.Windows.Forms.GroupBox()
        Me.MC_DummyField1 = New System.Windows.Forms.GroupBox()
        Me.MW_RectColorField = New System.Windows.Forms.GroupBox()
        Me.MW_RectColorSetBtn = New System.Windows.Forms.Button()
        Me.MW_RectColorLabel = New System.Windows.Forms.Label()
        Me.MW_FontField = New System.Windows.Forms.GroupBox()
        Me.MW_ShadowOptCheck = New System.Windows.Forms.CheckBox()
        Me.MW_ShadowColorField = New System.Windows.Forms.GroupBox()
        Me.MW_ShadowColorSetBtn = New System.Windows.Forms.Button()
        Me.MW_ShadowColorLabel = New System.Windows.Forms.Label()
        Me.MW_FontStyleField = New System.Windows.Forms.GroupBox()
        Me.MW_FontStyleCmb = New System.Windows.Forms.ComboBox()
        Me.MW_FontColorField = New System.Windows.Forms.GroupBox()
        Me.MW_FontColorSetBtn = New System.Windows.Forms.Button()
        Me.MW_FontColorLabel = New System.Windows.Forms.Label()
        Me.MW_BgColorField = New System.Windows.Forms.GroupBox()
        Me.MW_BgColorOptCheck = New System.Windows.Forms.CheckBox()
        Me.MW_BgColorSetBtn = New System.Windows.Forms.Button()
        Me.MW_BgColorTransparentSetBtn = New System.Windows.Forms.Button()
        Me.MW_BgColorLabel = New System.Windows.Forms.Label()
        Me.MW_FrameImgSetBtn = New System.Windows.Forms.Button()
        Me.MW_FrameImgTxt = New System.Windows.Forms.TextBox()
        Me.MW_FrameImgLabel = New System.Windows.Forms.Label()
        Me.ExtraFormPage = New System.Windows.Forms.TabPage()
        Me.EX_SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.EX_ImageField = New System.Windows.Forms.GroupBox()
        Me.EX_ImgFieldPanel = New System.Windows.Forms.Panel()
        Me.EX_ImagePanel = New System.Windows.Forms.Panel()
        Me.NextPageLinkLabel = New System.Windows.Forms.Label()
        Me.PrevPageLinkLabel = New System.Windows.Forms.Label()
        Me.MonoBlindPic = New System.Windows.Forms.PictureBox()
        Me.ThumbnailPic9 = New System.Windows.Forms.PictureBox()
        Me.ThumbnailPic8 = New System.Windows.Forms.PictureBox()
        Me.ThumbnailPic7 = New System.Windows.Forms.PictureBox()
        Me.ThumbnailPic6 = New System.Windows.Forms.PictureBox()
        Me.ThumbnailPic5 = New System.Windows.Forms.PictureBox()
        Me.ThumbnailPic4 = New System.Windows.Forms.PictureBox()
        Me.ThumbnailPic3 = New System.Windows.Forms.PictureBox()
        Me.ThumbnailPic2 = New System.Windows.Forms.PictureBox()
        Me.ThumbnailPic1 = New System.Windows.Forms.PictureBox()
        Me.BlindPic = New System.Windows.Forms.PictureBox()
        Me.TempExtraBgPic = New System.Windows.Forms.PictureBox()
        Me.SelectPageLabel = New System.Windows.Forms.Label()
        Me.ExtraBgPic = New System.Windows.Forms.PictureBox()
        Me.EX_PropertyField = New System.Windows.Forms.GroupBox()
        Me.EX_PropertyPanel = New System.Windows.Forms.Panel()
        Me.ExtraPrevField = New System.Windows.Forms.GroupBox()
        Me.EX_InfoLabel = New System.Windows.Forms.Label()
        Me.ExtraPrevBtn = New System.Windows.Forms.Button()
        Me.ExtraSoundField = New System.Windows.Forms.GroupBox()
        Me.ExtraSESetBtn = New System.Windows.Forms.Button()
        Me.ExtraSETxt = New System.Windows.Forms.TextBox()
        Me.ExtraSELabel = New System.Windows.Forms.Label()
        Me.ExtraBGMSetBtn = New System.Windows.Forms.Button()
        Me.ExtraBGMTxt = New System.Windows.Forms.TextBox()
        Me.ExtraBGMLabel = New System.Windows.Forms.Label()
        Me.ExtraFontField = New System.Windows.Forms.GroupBox()
        Me.ExtraFontColorField = New System.Windows.Forms.GroupBox()
        Me.EX_DummyField2 = New System.Windows.Forms.GroupBox()
        Me.SelectPageColorField = New System.Windows.Forms.GroupBox()
        Me.SelectPageColorSetBtn = New System.Windows.Forms.Button()
        Me.SelectPageColorLabel = New System.Windows.Forms.Label()
        Me.LinkColorField = New System.Windows.Forms.GroupBox()
        Me.LinkColorSetBtn = New System.Windows.Forms.Button()
        Me.LinkColorLabel = New System.Windows.Forms.Label()
        Me.ThumbnailField = New System.Windows.Forms.GroupBox()
        Me.ThumbnailMoveField = New System.Windows.Forms.GroupBox()
        Me.ThumbnailDownBtn = New System.Windows.Forms.Button()
        Me.ThumbnailUpBtn = New System.Windows.Forms.Button()
        Me.ThumbnailDelBtn = New System.Windows.Forms.Button()
        Me.ThumbnailEditBtn = New System.Windows.Forms.Button()
        Me.ThumbnailAddBtn = New System.Windows.Forms.Button()
        Me.ThumbnailList = New System.Windows.Forms.DataGridView()
        Me.ThumbnailList_Img = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ThumbnailList_Img_FileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ThumbnailList_LabelName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ThumbnailList_LineNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BlindImgSetBtn = New System.Windows.Forms.Button()
        Me.BlindImgTxt = New System.Windows.Forms.TextBox()
        Me.BlindImgLabel = New System.Windows.Forms.Label()
        Me.ExtraBackGroundField = New System.Windows.Forms.GroupBox()
        Me.EX_DummyField1 = New System.Windows.Forms.GroupBox()
        Me.ExtraBgImgSetBtn = New System.Windows.Forms.Button()
        Me.ExtraBgImgTxt = New System.Windows.Forms.TextBox()
        Me.ExtraBgImgLabel = New System.Windows.Forms.Label()
        Me.ExtraBgColorField = New System.Windows.Forms.GroupBox()
        Me.ExtraBgColorSetBtn = New System.Windows.Forms.Button()
        Me.ExtraBgColorTransparentSetBtn = New System.Windows.Forms.Button()
        Me.ExtraBgColorLabel = New System.Windows.Forms.Label()
        Me.ExtraOptionField = New System.Windows.Forms.GroupBox()
        Me.Thumbnail_MonoEffectCheck = New System.Windows.Forms.CheckBox()
        Me.EventEditPage = New System.Windows.Forms.TabPage()
        Me.ScriptField = New System.Windows.Forms.GroupBox()
        Me.EventPrevField = New System.Windows.Forms.GroupBox()
        Me.EventExitPosField = New System.Windows.Forms.GroupBox()
        Me.EventExitPos2 = New System.Windows.Forms.RadioButton()
        Me.EventExitPos1 = New System.Windows.Forms.RadioButton()
        Me.EventStartPosField = New System.Windows.Forms.GroupBox()
        Me.EventStartPos3 = New System.Windows.Forms.RadioButton()
        Me.EventStartPos2 = New System.Windows.Forms.RadioButton()
        Me.EventStartPos1 = New System.Windows.Forms.RadioButton()
        Me.EventPrevBtn = New System.Windows.Forms.Button()
        Me.ScriptSubList = New System.Windows.Forms.ListBox()
        Me.ScriptEditField = New System.Windows.Forms.GroupBox()
        Me.ScriptAllDelBtn = New System.Windows.Forms.Button()
        Me.ScriptMoveField = New System.Windows.Forms.GroupBox()
        Me.ScriptDownBtn = New System.Windows.Forms.Button()
        Me.ScriptUpBtn = New System.Windows.Forms.Button()
        Me.ScriptEditBtn = New System.Windows.Forms.Button()
        Me.ScriptDelBtn = New System.Windows.Forms.Button()
        Me.ScriptAddField = New System.Windows.Forms.GroupBox()
        Me.ScriptAddBtn = New System.Windows.Forms.Button()
        Me.ScriptAddCmb = New System.Windows.Forms.ComboBox()
        Me.ScriptList = New System.Windows.Forms.ListBox()
        Me.LabelField = New System.Windows.Forms.GroupBox()
        Me.LabelEditBtn = New System.Windows.Forms.Button()
        Me.LabelMoveField = New System.Windows.Forms.GroupBox()
        Me.LabelDownBtn = New System.Windows.Forms.Button()
        Me.LabelUpBtn = New System.Windows.Forms.Button()
        Me.LabelDelBtn = New System.Windows.Forms.Button()
        Me.LabelAddBtn = New System.Windows.Forms.Button()
        Me.LabelList = New System.Windows.Forms.ListBox()
        Me.StaffrollPage = New System.Windows.Forms.TabPage()
        Me.SR_EditField = New System.Windows.Forms.GroupBox()
        Me.StaffrollSettingField = New System.Windows.Forms.GroupBox()
        Me.StaffrollPrevBtn = New System.Windows.Forms.Button()
        Me.SR_FormFeedInsBtn = New System.Windows.Forms.Button()
        Me.StaffrollEditTxt = New System.Windows.Forms.TextBox()
        Me.SR_PropertyField = New System.Windows.Forms.GroupBox()
        Me.StaffrollPrevImgField = New System.Windows.Forms.GroupBox()
        Me.StaffrollPrevImgSetBtn = New System.Windows.Forms.Button()
        Me.StaffrollPrevImgTxt = New System.Windows.Forms.TextBox()
        Me.StaffrollBGMField = New System.Windows.Forms.GroupBox()
        Me.StaffrollBGMSetBtn = New System.Windows.Forms.Button()
        Me.StaffrollBGMTxt = New System.Windows.Forms.TextBox()
        Me.StaffrollModeField = New System.Windows.Forms.GroupBox()
        Me.StaffrollMode2 = New System.Windows.Forms.RadioButton()
        Me.StaffrollMode1 = New System.Windows.Forms.RadioButton()
        Me.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.最前面へ移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.最背面へ移動ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.SaveProjectFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenProjectFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ResourceCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.DesignTab.SuspendLayout()
        Me.TittleFormPage.SuspendLayout()
        Me.T_SplitContainer.Panel1.SuspendLayout()
        Me.T_SplitContainer.Panel2.SuspendLayout()
        Me.T_SplitContainer.SuspendLayout()
        Me.T_ImageField.SuspendLayout()
        Me.T_ImgFieldPanel.SuspendLayout()
        Me.T_ImagePanel.SuspendLayout()
        CType(Me.TempTittlePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TittlePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TempTittleBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.T_PropertyField.SuspendLayout()
        Me.T_PropertyPanel.SuspendLayout()
        Me.MsgSpeedField.SuspendLayout()
        CType(Me.MsgSpeedControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExtraBtnField.SuspendLayout()
        Me.ExtraBtnSizeField.SuspendLayout()
        Me.ExtraBtnPosField.SuspendLayout()
        CType(Me.ExtraBtnTopTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraBtnLeftTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScreenSettingField.SuspendLayout()
        Me.ScreenSizeField.SuspendLayout()
        Me.ScreenRatioField.SuspendLayout()
        Me.SoundVolumeField.SuspendLayout()
        Me.Voice_VolControlField.SuspendLayout()
        CType(Me.Voice_VolControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SE_VolControlField.SuspendLayout()
        CType(Me.SE_VolControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BGM_VolControlField.SuspendLayout()
        CType(Me.BGM_VolControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExitBtnField.SuspendLayout()
        Me.ExitBtnSizeField.SuspendLayout()
        Me.ExitBtnPosField.SuspendLayout()
        CType(Me.ExitBtnTopTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitBtnLeftTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StartBtnField.SuspendLayout()
        Me.StartBtnSizeField.SuspendLayout()
        CType(Me.T_BtnHeightTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T_BtnWidthTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StartBtnPosField.SuspendLayout()
        CType(Me.StartBtnLeftTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartBtnTopTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.T_BasicInfoField.SuspendLayout()
        Me.ExtraModeField.SuspendLayout()
        Me.IconField.SuspendLayout()
        CType(Me.IconPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainFormPage.SuspendLayout()
        Me.MC_SplitContainer.Panel1.SuspendLayout()
        Me.MC_SplitContainer.Panel2.SuspendLayout()
        Me.MC_SplitContainer.SuspendLayout()
        Me.MC_ImageField.SuspendLayout()
        Me.MC_ImgFieldPanel.SuspendLayout()
        Me.MC_ImagePanel.SuspendLayout()
        CType(Me.MsgWndPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MW_FramePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FacePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MC_PropertyField.SuspendLayout()
        Me.MC_PropertyPanel.SuspendLayout()
        Me.MC_SEField.SuspendLayout()
        Me.StandImgSizeField.SuspendLayout()
        CType(Me.StandImgHeightTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StandImgWidthTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MC_OptionField.SuspendLayout()
        Me.MsgWndField.SuspendLayout()
        Me.MW_RectColorField.SuspendLayout()
        Me.MW_FontField.SuspendLayout()
        Me.MW_ShadowColorField.SuspendLayout()
        Me.MW_FontStyleField.SuspendLayout()
        Me.MW_FontColorField.SuspendLayout()
        Me.MW_BgColorField.SuspendLayout()
        Me.ExtraFormPage.SuspendLayout()
        Me.EX_SplitContainer.Panel1.SuspendLayout()
        Me.EX_SplitContainer.Panel2.SuspendLayout()
        Me.EX_SplitContainer.SuspendLayout()
        Me.EX_ImageField.SuspendLayout()
        Me.EX_ImgFieldPanel.SuspendLayout()
        Me.EX_ImagePanel.SuspendLayout()
        CType(Me.MonoBlindPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailPic9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailPic8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailPic7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailPic6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailPic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailPic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailPic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailPic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailPic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BlindPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TempExtraBgPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraBgPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EX_PropertyField.SuspendLayout()
        Me.EX_PropertyPanel.SuspendLayout()
        Me.ExtraPrevField.SuspendLayout()
        Me.ExtraSoundField.SuspendLayout()
        Me.ExtraFontField.SuspendLayout()
        Me.ExtraFontColorField.SuspendLayout()
        Me.SelectPageColorField.SuspendLayout()
        Me.LinkColorField.SuspendLayout()
        Me.ThumbnailField.SuspendLayout()
        Me.ThumbnailMoveField.SuspendLayout()
        CType(Me.ThumbnailList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExtraBackGroundField.SuspendLayout()
        Me.ExtraBgColorField.SuspendLayout()
        Me.ExtraOptionField.SuspendLayout()
        Me.EventEditPage.SuspendLayout()
        Me.ScriptField.SuspendLayout()
        Me.EventPrevField.SuspendLayout()
        Me.EventExitPosField.SuspendLayout()
        Me.EventStartPosField.SuspendLayout()
        Me.ScriptEditField.SuspendLayout()
        Me.ScriptMoveField.SuspendLayout()
        Me.ScriptAddField.SuspendLayout()
        Me.LabelField.SuspendLayout()
        Me.LabelMoveField.SuspendLayout()
        Me.StaffrollPage.SuspendLayout()
        Me.SR_EditField.SuspendLayout()
        Me.StaffrollSettingField.SuspendLayout()
        Me.SR_PropertyField.SuspendLayout()
        Me.StaffrollPrevImgField.SuspendLayout()
        Me.StaffrollBGMField.SuspendLayout()
        Me.StaffrollModeField.SuspendLayout()
        Me.ContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.ビルドBToolStripMenuItem, Me.デバッグDToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(804, 26)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成NToolStripMenuItem, Me.開くOToolStripMenuItem, Me.toolStripSeparator, Me.上書き保存SToolStripMenuItem, Me.名前を付けて保存AToolStripMenuItem, Me.toolStripSeparator1, Me.終了XToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        '新規作成NToolStripMenuItem
        '
        Me.新規作成NToolStripMenuItem.Image = CType(resources.GetObject("新規作成NToolStripMenuItem.Image"), System.Drawing.Image)
        Me.新規作成NToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.新規作成NToolStripMenuItem.Name = "新規作成NToolStripMenuItem"
        Me.新規作成NToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.新規作成NToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.新規作成NToolStripMenuItem.Text = "新規作成(&N)"
        '
        '開くOToolStripMenuItem
        '
        Me.開くOToolStripMenuItem.Image = CType(resources.GetObject("開くOToolStripMenuItem.Image"), System.Drawing.Image)
        Me.開くOToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.開くOToolStripMenuItem.Name = "開くOToolStripMenuItem"
        Me.開くOToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.開くOToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.開くOToolStripMenuItem.Text = "開く(&O)"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(198, 6)
        '
        '上書き保存SToolStripMenuItem
        '
        Me.上書き保存SToolStripMenuItem.Image = CType(resources.GetObject("上書き保存SToolStripMenuItem.Image"), System.Drawing.Image)
        Me.上書き保存SToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.上書き保存SToolStripMenuItem.Name = "上書き保存SToolStripMenuItem"
        Me.上書き保存SToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.上書き保存SToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.上書き保存SToolStripMenuItem.Text = "上書き保存(&S)"
        '
        '名前を付けて保存AToolStripMenuItem
        '
        Me.名前を付けて保存AToolStripMenuItem.Name = "名前を付けて保存AToolStripMenuItem"
        Me.名前を付けて保存AToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.名前を付けて保存AToolStripMenuItem.Text = "名前を付けて保存(&A)"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        '
        '終了XToolStripMenuItem
        '
        Me.終了XToolStripMenuItem.Name = "終了XToolStripMenuItem"
        Me.終了XToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.終了XToolStripMenuItem.Text = "終了(&X)"
        '
        'ビルドBToolStripMenuItem
        '
        Me.ビルドBToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ビルド開始UToolStripMenuItem})
        Me.ビルドBToolStripMenuItem.Name = "ビルドBToolStripMenuItem"
        Me.ビルドBToolStripMenuItem.Size = New System.Drawing.Size(74, 22)
        Me.ビルドBToolStripMenuItem.Text = "ビルド(&B)"
        '
        'ビルド開始UToolStripMenuItem
        '
        Me.ビルド開始UToolStripMenuItem.Name = "ビルド開始UToolStripMenuItem"
        Me.ビルド開始UToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ビルド開始UToolStripMenuItem.Text = "ビルド開始(&U)"
        '
        'デバッグDToolStripMenuItem
        '
        Me.デバッグDToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.デバッグ開始SToolStripMenuItem})
        Me.デバッグDToolStripMenuItem.Name = "デバッグDToolStripMenuItem"
        Me.デバッグDToolStripMenuItem.Size = New System.Drawing.Size(87, 22)
        Me.デバッグDToolStripMenuItem.Text = "デバッグ(&D)"
        '
        'デバッグ開始SToolStripMenuItem
        '
        Me.デバッグ開始SToolStripMenuItem.Name = "デバッグ開始SToolStripMenuItem"
        Me.デバッグ開始SToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.デバッグ開始SToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.デバッグ開始SToolStripMenuItem.Text = "デバッグ開始(&S)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.オンラインヘルプHToolStripMenuItem, Me.WebページへWToolStripMenuItem, Me.toolStripSeparator2, Me.バージョン情報AToolStripMenuItem})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(75, 22)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'オンラインヘルプHToolStripMenuItem
        '
        Me.オンラインヘルプHToolStripMenuItem.Name = "オンラインヘルプHToolStripMenuItem"
        Me.オンラインヘルプHToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.オンラインヘルプHToolStripMenuItem.Text = "オンラインヘルプ(&H)"
        '
        'WebページへWToolStripMenuItem
        '
        Me.WebページへWToolStripMenuItem.Name = "WebページへWToolStripMenuItem"
        Me.WebページへWToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.WebページへWToolStripMenuItem.Text = "Webページへ(&W)"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(188, 6)
        '
        'バージョン情報AToolStripMenuItem
        '
        Me.バージョン情報AToolStripMenuItem.Name = "バージョン情報AToolStripMenuItem"
        Me.バージョン情報AToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.バージョン情報AToolStripMenuItem.Text = "バージョン情報(&A)..."
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成NToolStripButton, Me.開くOToolStripButton, Me.上書き保存SToolStripButton, Me.toolStripSeparator3, Me.ビルド開始UToolStripButton, Me.toolStripSeparator4, Me.デバッグ開始SToolStripButton, Me.ToolStripSeparator5, Me.オンラインヘルプHToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 26)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(804, 25)
        Me.ToolStrip.TabIndex = 1
        Me.ToolStrip.Text = "ToolStrip"
        '
        '新規作成NToolStripButton
        '
        Me.新規作成NToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.新規作成NToolStripButton.Image = CType(resources.GetObject("新規作成NToolStripButton.Image"), System.Drawing.Image)
        Me.新規作成NToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.新規作成NToolStripButton.Name = "新規作成NToolStripButton"
        Me.新規作成NToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.新規作成NToolStripButton.Text = "新規作成(&N)"
        '
        '開くOToolStripButton
        '
        Me.開くOToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.開くOToolStripButton.Image = CType(resources.GetObject("開くOToolStripButton.Image"), System.Drawing.Image)
        Me.開くOToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.開くOToolStripButton.Name = "開くOToolStripButton"
        Me.開くOToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.開くOToolStripButton.Text = "開く(&O)"
        '
        '上書き保存SToolStripButton
        '
        Me.上書き保存SToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.上書き保存SToolStripButton.Image = CType(resources.GetObject("上書き保存SToolStripButton.Image"), System.Drawing.Image)
        Me.上書き保存SToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.上書き保存SToolStripButton.Name = "上書き保存SToolStripButton"
        Me.上書き保存SToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.上書き保存SToolStripButton.Text = "上書き保存(&S)"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ビルド開始UToolStripButton
        '
        Me.ビルド開始UToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ビルド開始UToolStripButton.Image = CType(resources.GetObject("ビルド開始UToolStripButton.Image"), System.Drawing.Image)
        Me.ビルド開始UToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ビルド開始UToolStripButton.Name = "ビルド開始UToolStripButton"
        Me.ビルド開始UToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ビルド開始UToolStripButton.Text = "ビルド開始(&U)"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'デバッグ開始SToolStripButton
        '
        Me.デバッグ開始SToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.デバッグ開始SToolStripButton.Image = CType(resources.GetObject("デバッグ開始SToolStripButton.Image"), System.Drawing.Image)
        Me.デバッグ開始SToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.デバッグ開始SToolStripButton.Name = "デバッグ開始SToolStripButton"
        Me.デバッグ開始SToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.デバッグ開始SToolStripButton.Text = "デバッグ開始(&S)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'オンラインヘルプHToolStripButton
        '
        Me.オンラインヘルプHToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.オンラインヘルプHToolStripButton.Image = CType(resources.GetObject("オンラインヘルプHToolStripButton.Image"), System.Drawing.Image)
        Me.オンラインヘルプHToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.オンラインヘルプHToolStripButton.Name = "オンラインヘルプHToolStripButton"
        Me.オンラインヘルプHToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.オンラインヘルプHToolStripButton.Text = "オンラインヘルプ(&H)"
        '
        'DesignTab
        '
        Me.DesignTab.Controls.Add(Me.TittleFormPage)
        Me.DesignTab.Controls.Add(Me.MainFormPage)
        Me.DesignTab.Controls.Add(Me.ExtraFormPage)
        Me.DesignTab.Controls.Add(Me.EventEditPage)
        Me.DesignTab.Controls.Add(Me.StaffrollPage)
        Me.DesignTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DesignTab.Location = New System.Drawing.Point(0, 51)
        Me.DesignTab.Name = "DesignTab"
        Me.DesignTab.SelectedIndex = 0
        Me.DesignTab.Size = New System.Drawing.Size(804, 562)
        Me.DesignTab.TabIndex = 2
        '
        'TittleFormPage
        '
        Me.TittleFormPage.Controls.Add(Me.T_SplitContainer)
        Me.TittleFormPage.Location = New System.Drawing.Point(4, 22)
        Me.TittleFormPage.Name = "TittleFormPage"
        Me.TittleFormPage.Size = New System.Drawing.Size(796, 536)
        Me.TittleFormPage.TabIndex = 5
        Me.TittleFormPage.Text = "タイトル画面"
        Me.TittleFormPage.UseVisualStyleBackColor = True
        '
        'T_SplitContainer
        '
        Me.T_SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.T_SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.T_SplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.T_SplitContainer.Name = "T_SplitContainer"
        '
        'T_SplitContainer.Panel1
        '
        Me.T_SplitContainer.Panel1.Controls.Add(Me.T_ImageField)
        '
        'T_SplitContainer.Panel2
        '
        Me.T_SplitContainer.Panel2.Controls.Add(Me.T_PropertyField)
        Me.T_SplitContainer.Size = New System.Drawing.Size(796, 536)
        Me.T_SplitContainer.SplitterDistance = 506
        Me.T_SplitContainer.TabIndex = 0
        '
        'T_ImageField
        '
        Me.T_ImageField.Controls.Add(Me.T_ImgFieldPanel)
        Me.T_ImageField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.T_ImageField.Location = New System.Drawing.Point(0, 0)
        Me.T_ImageField.Name = "T_ImageField"
        Me.T_ImageField.Size = New System.Drawing.Size(506, 536)
        Me.T_ImageField.TabIndex = 0
        Me.T_ImageField.TabStop = False
        Me.T_ImageField.Text = "イメージ"
        '
        'T_ImgFieldPanel
        '
        Me.T_ImgFieldPanel.AutoScroll = True
        Me.T_ImgFieldPanel.Controls.Add(Me.T_ImagePanel)
        Me.T_ImgFieldPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.T_ImgFieldPanel.Location = New System.Drawing.Point(3, 15)
        Me.T_ImgFieldPanel.Name = "T_ImgFieldPanel"
        Me.T_ImgFieldPanel.Size = New System.Drawing.Size(500, 518)
        Me.T_ImgFieldPanel.TabIndex = 0
        '
        'T_ImagePanel
        '
        Me.T_ImagePanel.BackColor = System.Drawing.SystemColors.Control
        Me.T_ImagePanel.Controls.Add(Me.TempTittlePic)
        Me.T_ImagePanel.Controls.Add(Me.ExtraPic)
        Me.T_ImagePanel.Controls.Add(Me.ExitPic)
        Me.T_ImagePanel.Controls.Add(Me.StartPic)
        Me.T_ImagePanel.Controls.Add(Me.ExtraBtnPic)
        Me.T_ImagePanel.Controls.Add(Me.ExitBtnPic)
        Me.T_ImagePanel.Controls.Add(Me.StartBtnPic)
        Me.T_ImagePanel.Controls.Add(Me.TittlePic)
        Me.T_ImagePanel.Controls.Add(Me.TempTittleBtnPic)
        Me.T_ImagePanel.Location = New System.Drawing.Point(10, 6)
        Me.T_ImagePanel.Name = "T_ImagePanel"
        Me.T_ImagePanel.Size = New System.Drawing.Size(480, 480)
        Me.T_ImagePanel.TabIndex = 0
        '
        'TempTittlePic
        '
        Me.TempTittlePic.BackColor = System.Drawing.Color.Transparent
        Me.TempTittlePic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TempTittlePic.Location = New System.Drawing.Point(3, 3)
        Me.TempTittlePic.Name = "TempTittlePic"
        Me.TempTittlePic.Size = New System.Drawing.Size(30, 30)
        Me.TempTittlePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TempTittlePic.TabIndex = 19
        Me.TempTittlePic.TabStop = False
        Me.TempTittlePic.Visible = False
        '
        'ExtraPic
        '
        Me.ExtraPic.BackColor = System.Drawing.Color.Transparent
        Me.ExtraPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExtraPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraPic.Location = New System.Drawing.Point(349, 400)
        Me.ExtraPic.Name = "ExtraPic"
        Me.ExtraPic.Size = New System.Drawing.Size(100, 35)
        Me.ExtraPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExtraPic.TabIndex = 18
        Me.ExtraPic.TabStop = False
        Me.ExtraPic.Tag = ""
        Me.ExtraPic.Visible = False
        '
        'ExitPic
        '
        Me.ExitPic.BackColor = System.Drawing.Color.Transparent
        Me.ExitPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExitPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExitPic.Location = New System.Drawing.Point(349, 340)
        Me.ExitPic.Name = "ExitPic"
        Me.ExitPic.Size = New System.Drawing.Size(100, 35)
        Me.ExitPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExitPic.TabIndex = 17
        Me.ExitPic.TabStop = False
        Me.ExitPic.Tag = ""
        Me.ExitPic.Visible = False
        '
        'StartPic
        '
        Me.StartPic.BackColor = System.Drawing.Color.Transparent
        Me.StartPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartPic.Location = New System.Drawing.Point(349, 280)
        Me.StartPic.Name = "StartPic"
        Me.StartPic.Size = New System.Drawing.Size(100, 35)
        Me.StartPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StartPic.TabIndex = 16
        Me.StartPic.TabStop = False
        Me.StartPic.Tag = ""
        Me.StartPic.Visible = False
        '
        'ExtraBtnPic
        '
        Me.ExtraBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.ExtraBtnPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExtraBtnPic.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.ExtraBtnPic.Location = New System.Drawing.Point(349, 400)
        Me.ExtraBtnPic.Name = "ExtraBtnPic"
        Me.ExtraBtnPic.Size = New System.Drawing.Size(100, 35)
        Me.ExtraBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExtraBtnPic.TabIndex = 15
        Me.ExtraBtnPic.TabStop = False
        Me.ExtraBtnPic.Tag = ""
        Me.ExtraBtnPic.Visible = False
        '
        'ExitBtnPic
        '
        Me.ExitBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.ExitBtnPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExitBtnPic.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.ExitBtnPic.Location = New System.Drawing.Point(349, 340)
        Me.ExitBtnPic.Name = "ExitBtnPic"
        Me.ExitBtnPic.Size = New System.Drawing.Size(100, 35)
        Me.ExitBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExitBtnPic.TabIndex = 12
        Me.ExitBtnPic.TabStop = False
        Me.ExitBtnPic.Tag = ""
        '
        'StartBtnPic
        '
        Me.StartBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.StartBtnPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartBtnPic.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.StartBtnPic.Location = New System.Drawing.Point(349, 280)
        Me.StartBtnPic.Name = "StartBtnPic"
        Me.StartBtnPic.Size = New System.Drawing.Size(100, 35)
        Me.StartBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StartBtnPic.TabIndex = 10
        Me.StartBtnPic.TabStop = False
        Me.StartBtnPic.Tag = ""
        '
        'TittlePic
        '
        Me.TittlePic.BackColor = System.Drawing.Color.Transparent
        Me.TittlePic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TittlePic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TittlePic.Location = New System.Drawing.Point(0, 0)
        Me.TittlePic.Name = "TittlePic"
        Me.TittlePic.Size = New System.Drawing.Size(480, 480)
        Me.TittlePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TittlePic.TabIndex = 14
        Me.TittlePic.TabStop = False
        '
        'TempTittleBtnPic
        '
        Me.TempTittleBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.TempTittleBtnPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TempTittleBtnPic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TempTittleBtnPic.Location = New System.Drawing.Point(0, 0)
        Me.TempTittleBtnPic.Name = "TempTittleBtnPic"
        Me.TempTittleBtnPic.Size = New System.Drawing.Size(480, 480)
        Me.TempTittleBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TempTittleBtnPic.TabIndex = 20
        Me.TempTittleBtnPic.TabStop = False
        Me.TempTittleBtnPic.Visible = False
        '
        'T_PropertyField
        '
        Me.T_PropertyField.Controls.Add(Me.T_PropertyPanel)
        Me.T_PropertyField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.T_PropertyField.Location = New System.Drawing.Point(0, 0)
        Me.T_PropertyField.Name = "T_PropertyField"
        Me.T_PropertyField.Size = New System.Drawing.Size(286, 536)
        Me.T_PropertyField.TabIndex = 0
        Me.T_PropertyField.TabStop = False
        Me.T_PropertyField.Text = "プロパティ"
        '
        'T_PropertyPanel
        '
        Me.T_PropertyPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.T_PropertyPanel.AutoScroll = True
        Me.T_PropertyPanel.Controls.Add(Me.MsgSpeedField)
        Me.T_PropertyPanel.Controls.Add(Me.ExtraBtnField)
        Me.T_PropertyPanel.Controls.Add(Me.ScreenSettingField)
        Me.T_PropertyPanel.Controls.Add(Me.SoundVolumeField)
        Me.T_PropertyPanel.Controls.Add(Me.ExitBtnField)
        Me.T_PropertyPanel.Controls.Add(Me.StartBtnField)
        Me.T_PropertyPanel.Controls.Add(Me.T_BasicInfoField)
        Me.T_PropertyPanel.Location = New System.Drawing.Point(3, 15)
        Me.T_PropertyPanel.Name = "T_PropertyPanel"
        Me.T_PropertyPanel.Size = New System.Drawing.Size(280, 518)
        Me.T_PropertyPanel.TabIndex = 0
        '
        'MsgSpeedField
        '
        Me.MsgSpeedField.Controls.Add(Me.T_DummyField3)
        Me.MsgSpeedField.Controls.Add(Me.LowLabel)
        Me.MsgSpeedField.Controls.Add(Me.HighLabel)
        Me.MsgSpeedField.Controls.Add(Me.MsgSpeedControl)
        Me.MsgSpeedField.Location = New System.Drawing.Point(9, 934)
        Me.MsgSpeedField.Name = "MsgSpeedField"
        Me.MsgSpeedField.Size = New System.Drawing.Size(244, 74)
        Me.MsgSpeedField.TabIndex = 5
        Me.MsgSpeedField.TabStop = False
        Me.MsgSpeedField.Text = "メッセージ表示速度 （初期値）"
        '
        'T_DummyField3
        '
        Me.T_DummyField3.Location = New System.Drawing.Point(151, 11)
        Me.T_DummyField3.Name = "T_DummyField3"
        Me.T_DummyField3.Size = New System.Drawing.Size(86, 56)
        Me.T_DummyField3.TabIndex = 3
        Me.T_DummyField3.TabStop = False
        '
        'LowLabel
        '
        Me.LowLabel.AutoSize = True
        Me.LowLabel.BackColor = System.Drawing.Color.Transparent
        Me.LowLabel.Location = New System.Drawing.Point(118, 40)
        Me.LowLabel.Name = "LowLabel"
        Me.LowLabel.Size = New System.Drawing.Size(27, 12)
        Me.LowLabel.TabIndex = 2
        Me.LowLabel.Text = "遅い"
        '
        'HighLabel
        '
        Me.HighLabel.AutoSize = True
        Me.HighLabel.BackColor = System.Drawing.Color.Transparent
        Me.HighLabel.Location = New System.Drawing.Point(7, 40)
        Me.HighLabel.Name = "HighLabel"
        Me.HighLabel.Size = New System.Drawing.Size(27, 12)
        Me.HighLabel.TabIndex = 0
        Me.HighLabel.Text = "速い"
        '
        'MsgSpeedControl
        '
        Me.MsgSpeedControl.BackColor = System.Drawing.Color.White
        Me.MsgSpeedControl.LargeChange = 1
        Me.MsgSpeedControl.Location = New System.Drawing.Point(16, 18)
        Me.MsgSpeedControl.Name = "MsgSpeedControl"
        Me.MsgSpeedControl.Size = New System.Drawing.Size(107, 45)
        Me.MsgSpeedControl.TabIndex = 1
        '
        'ExtraBtnField
        '
        Me.ExtraBtnField.Controls.Add(Me.ExtraBtnSizeField)
        Me.ExtraBtnField.Controls.Add(Me.ExtraBtnPosField)
        Me.ExtraBtnField.Controls.Add(Me.Ro_ExtraBtnImgSetBtn)
        Me.ExtraBtnField.Controls.Add(Me.Ro_ExtraBtnImgTxt)
        Me.ExtraBtnField.Controls.Add(Me.Ro_ExtraBtnImgLabel)
        Me.ExtraBtnField.Controls.Add(Me.ExtraBtnImgSetBtn)
        Me.ExtraBtnField.Controls.Add(Me.ExtraBtnImgTxt)
        Me.ExtraBtnField.Controls.Add(Me.ExtraBtnImgLabel)
        Me.ExtraBtnField.Enabled = False
        Me.ExtraBtnField.Location = New System.Drawing.Point(9, 625)
        Me.ExtraBtnField.Name = "ExtraBtnField"
        Me.ExtraBtnField.Size = New System.Drawing.Size(244, 141)
        Me.ExtraBtnField.TabIndex = 3
        Me.ExtraBtnField.TabStop = False
        Me.ExtraBtnField.Text = "おまけ（アルバム）ボタン"
        '
        'ExtraBtnSizeField
        '
        Me.ExtraBtnSizeField.Controls.Add(Me.T_InfoLabel2)
        Me.ExtraBtnSizeField.Location = New System.Drawing.Point(118, 66)
        Me.ExtraBtnSizeField.Name = "ExtraBtnSizeField"
        Me.ExtraBtnSizeField.Size = New System.Drawing.Size(119, 68)
        Me.ExtraBtnSizeField.TabIndex = 7
        Me.ExtraBtnSizeField.TabStop = False
        Me.ExtraBtnSizeField.Text = "表示サイズ"
        '
        'T_InfoLabel2
        '
        Me.T_InfoLabel2.BackColor = System.Drawing.Color.Transparent
        Me.T_InfoLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.T_InfoLabel2.Location = New System.Drawing.Point(8, 21)
        Me.T_InfoLabel2.Name = "T_InfoLabel2"
        Me.T_InfoLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me.T_InfoLabel2.Size = New System.Drawing.Size(105, 34)
        Me.T_InfoLabel2.TabIndex = 0
        Me.T_InfoLabel2.Text = "ゲーム開始ボタンと共通"
        '
        'ExtraBtnPosField
        '
        Me.ExtraBtnPosField.Controls.Add(Me.ExtraBtnTopTxt)
        Me.ExtraBtnPosField.Controls.Add(Me.ExtraBtnLeftTxt)
        Me.ExtraBtnPosField.Controls.Add(Me.ExtraBtnTopLabel)
        Me.ExtraBtnPosField.Controls.Add(Me.ExtraBtnLeftLabel)
        Me.ExtraBtnPosField.Location = New System.Drawing.Point(7, 66)
        Me.ExtraBtnPosField.Name = "ExtraBtnPosField"
        Me.ExtraBtnPosField.Size = New System.Drawing.Size(105, 68)
        Me.ExtraBtnPosField.TabIndex = 6
        Me.ExtraBtnPosField.TabStop = False
        Me.ExtraBtnPosField.Text = "表示位置"
        '
        'ExtraBtnTopTxt
        '
        Me.ExtraBtnTopTxt.Location = New System.Drawing.Point(47, 41)
        Me.ExtraBtnTopTxt.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.ExtraBtnTopTxt.Name = "ExtraBtnTopTxt"
        Me.ExtraBtnTopTxt.Size = New System.Drawing.Size(48, 19)
        Me.ExtraBtnTopTxt.TabIndex = 3
        '
        'ExtraBtnLeftTxt
        '
        Me.ExtraBtnLeftTxt.Location = New System.Drawing.Point(47, 18)
        Me.ExtraBtnLeftTxt.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.ExtraBtnLeftTxt.Name = "ExtraBtnLeftTxt"
        Me.ExtraBtnLeftTxt.Size = New System.Drawing.Size(48, 19)
        Me.ExtraBtnLeftTxt.TabIndex = 1
        '
        'ExtraBtnTopLabel
        '
        Me.ExtraBtnTopLabel.AutoSize = True
        Me.ExtraBtnTopLabel.Location = New System.Drawing.Point(6, 43)
        Me.ExtraBtnTopLabel.Name = "ExtraBtnTopLabel"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub
End Class
