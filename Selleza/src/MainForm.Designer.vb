<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows Form デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Ro_ExitBtnPic = New System.Windows.Forms.PictureBox
        Me.ExitBtnPic = New System.Windows.Forms.PictureBox
        Me.Ro_StartBtnPic = New System.Windows.Forms.PictureBox
        Me.StartBtnPic = New System.Windows.Forms.PictureBox
        Me.TittlePic = New System.Windows.Forms.PictureBox
        Me.ExitTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PlayStartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Ro_ExtraBtnPic = New System.Windows.Forms.PictureBox
        Me.ExtraBtnPic = New System.Windows.Forms.PictureBox
        Me.PRPic = New System.Windows.Forms.PictureBox
        Me.PR_FadeOutTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ResourceCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FreeLicenseLinkLabel = New System.Windows.Forms.LinkLabel
        Me.MainPic = New System.Windows.Forms.PictureBox
        Me.MsgWndPic = New System.Windows.Forms.PictureBox
        Me.FacePic = New System.Windows.Forms.PictureBox
        Me.StaffrollPic = New System.Windows.Forms.PictureBox
        Me.TempStaffrollPic = New System.Windows.Forms.PictureBox
        Me.MW_FramePic = New System.Windows.Forms.PictureBox
        Me.StaffrollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CenterStandPic = New System.Windows.Forms.PictureBox
        Me.LeftStandPic = New System.Windows.Forms.PictureBox
        Me.RightStandPic = New System.Windows.Forms.PictureBox
        Me.SelectEffectTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ExeEventScript = New System.Windows.Forms.ListBox
        Me.ExtraTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TempMainPic = New System.Windows.Forms.PictureBox
        Me.TempMsgWndPic = New System.Windows.Forms.PictureBox
        Me.BlindPic = New System.Windows.Forms.PictureBox
        Me.ExtraEventStartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TempTittleBtnPic = New System.Windows.Forms.PictureBox
        Me.ExitPic = New System.Windows.Forms.PictureBox
        Me.ExtraPic = New System.Windows.Forms.PictureBox
        Me.Ro_ExtraPic = New System.Windows.Forms.PictureBox
        Me.Ro_ExitPic = New System.Windows.Forms.PictureBox
        Me.StartPic = New System.Windows.Forms.PictureBox
        Me.Ro_StartPic = New System.Windows.Forms.PictureBox
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.セーブToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ロードToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.Ro_ExitBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ro_StartBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TittlePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ro_ExtraBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PRPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MsgWndPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FacePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StaffrollPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TempStaffrollPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MW_FramePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CenterStandPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftStandPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightStandPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TempMainPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TempMsgWndPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BlindPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TempTittleBtnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ro_ExtraPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ro_ExitPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ro_StartPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Ro_ExitBtnPic
        '
        Me.Ro_ExitBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.Ro_ExitBtnPic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ro_ExitBtnPic.Location = New System.Drawing.Point(252, 36)
        Me.Ro_ExitBtnPic.Name = "Ro_ExitBtnPic"
        Me.Ro_ExitBtnPic.Size = New System.Drawing.Size(30, 30)
        Me.Ro_ExitBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ro_ExitBtnPic.TabIndex = 8
        Me.Ro_ExitBtnPic.TabStop = False
        Me.Ro_ExitBtnPic.Tag = "1"
        Me.Ro_ExitBtnPic.Visible = False
        '
        'ExitBtnPic
        '
        Me.ExitBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.ExitBtnPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExitBtnPic.Location = New System.Drawing.Point(144, 36)
        Me.ExitBtnPic.Name = "ExitBtnPic"
        Me.ExitBtnPic.Size = New System.Drawing.Size(30, 30)
        Me.ExitBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExitBtnPic.TabIndex = 7
        Me.ExitBtnPic.TabStop = False
        Me.ExitBtnPic.Tag = "1"
        Me.ExitBtnPic.Visible = False
        '
        'Ro_StartBtnPic
        '
        Me.Ro_StartBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.Ro_StartBtnPic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ro_StartBtnPic.Location = New System.Drawing.Point(216, 36)
        Me.Ro_StartBtnPic.Name = "Ro_StartBtnPic"
        Me.Ro_StartBtnPic.Size = New System.Drawing.Size(30, 30)
        Me.Ro_StartBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ro_StartBtnPic.TabIndex = 6
        Me.Ro_StartBtnPic.TabStop = False
        Me.Ro_StartBtnPic.Tag = "0"
        Me.Ro_StartBtnPic.Visible = False
        '
        'StartBtnPic
        '
        Me.StartBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.StartBtnPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartBtnPic.Location = New System.Drawing.Point(108, 36)
        Me.StartBtnPic.Name = "StartBtnPic"
        Me.StartBtnPic.Size = New System.Drawing.Size(30, 30)
        Me.StartBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StartBtnPic.TabIndex = 5
        Me.StartBtnPic.TabStop = False
        Me.StartBtnPic.Tag = "0"
        Me.StartBtnPic.Visible = False
        '
        'TittlePic
        '
        Me.TittlePic.BackColor = System.Drawing.Color.Transparent
        Me.TittlePic.Location = New System.Drawing.Point(0, 36)
        Me.TittlePic.Name = "TittlePic"
        Me.TittlePic.Size = New System.Drawing.Size(30, 30)
        Me.TittlePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TittlePic.TabIndex = 9
        Me.TittlePic.TabStop = False
        Me.TittlePic.Visible = False
        '
        'ExitTimer
        '
        Me.ExitTimer.Interval = 1000
        '
        'PlayStartTimer
        '
        Me.PlayStartTimer.Interval = 10
        '
        'Ro_ExtraBtnPic
        '
        Me.Ro_ExtraBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.Ro_ExtraBtnPic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ro_ExtraBtnPic.Location = New System.Drawing.Point(288, 36)
        Me.Ro_ExtraBtnPic.Name = "Ro_ExtraBtnPic"
        Me.Ro_ExtraBtnPic.Size = New System.Drawing.Size(30, 30)
        Me.Ro_ExtraBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ro_ExtraBtnPic.TabIndex = 11
        Me.Ro_ExtraBtnPic.TabStop = False
        Me.Ro_ExtraBtnPic.Tag = "2"
        Me.Ro_ExtraBtnPic.Visible = False
        '
        'ExtraBtnPic
        '
        Me.ExtraBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.ExtraBtnPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraBtnPic.Location = New System.Drawing.Point(180, 36)
        Me.ExtraBtnPic.Name = "ExtraBtnPic"
        Me.ExtraBtnPic.Size = New System.Drawing.Size(30, 30)
        Me.ExtraBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExtraBtnPic.TabIndex = 10
        Me.ExtraBtnPic.TabStop = False
        Me.ExtraBtnPic.Tag = "2"
        Me.ExtraBtnPic.Visible = False
        '
        'PRPic
        '
        Me.PRPic.BackColor = System.Drawing.Color.Transparent
        Me.PRPic.Location = New System.Drawing.Point(36, 36)
        Me.PRPic.Name = "PRPic"
        Me.PRPic.Size = New System.Drawing.Size(30, 30)
        Me.PRPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PRPic.TabIndex = 12
        Me.PRPic.TabStop = False
        Me.PRPic.Visible = False
        '
        'PR_FadeOutTimer
        '
        Me.PR_FadeOutTimer.Interval = 3000
        '
        'ResourceCheckTimer
        '
        '
        'FreeLicenseLinkLabel
        '
        Me.FreeLicenseLinkLabel.AutoSize = True
        Me.FreeLicenseLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.FreeLicenseLinkLabel.LinkVisited = True
        Me.FreeLicenseLinkLabel.Location = New System.Drawing.Point(324, 0)
        Me.FreeLicenseLinkLabel.Name = "FreeLicenseLinkLabel"
        Me.FreeLicenseLinkLabel.Size = New System.Drawing.Size(167, 12)
        Me.FreeLicenseLinkLabel.TabIndex = 1
        Me.FreeLicenseLinkLabel.TabStop = True
        Me.FreeLicenseLinkLabel.Text = "Powered by ツクって たいぴんぐっ!!"
        Me.FreeLicenseLinkLabel.Visible = False
        '
        'MainPic
        '
        Me.MainPic.BackColor = System.Drawing.Color.Transparent
        Me.MainPic.Location = New System.Drawing.Point(0, 216)
        Me.MainPic.Name = "MainPic"
        Me.MainPic.Size = New System.Drawing.Size(30, 30)
        Me.MainPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MainPic.TabIndex = 89
        Me.MainPic.TabStop = False
        Me.MainPic.Visible = False
        '
        'MsgWndPic
        '
        Me.MsgWndPic.BackColor = System.Drawing.Color.Transparent
        Me.MsgWndPic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MsgWndPic.Location = New System.Drawing.Point(108, 216)
        Me.MsgWndPic.Name = "MsgWndPic"
        Me.MsgWndPic.Size = New System.Drawing.Size(30, 30)
        Me.MsgWndPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MsgWndPic.TabIndex = 93
        Me.MsgWndPic.TabStop = False
        Me.MsgWndPic.Visible = False
        '
        'FacePic
        '
        Me.FacePic.BackColor = System.Drawing.Color.Transparent
        Me.FacePic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FacePic.Location = New System.Drawing.Point(288, 216)
        Me.FacePic.Name = "FacePic"
        Me.FacePic.Size = New System.Drawing.Size(30, 30)
        Me.FacePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FacePic.TabIndex = 94
        Me.FacePic.TabStop = False
        Me.FacePic.Visible = False
        '
        'StaffrollPic
        '
        Me.StaffrollPic.BackColor = System.Drawing.Color.Transparent
        Me.StaffrollPic.Location = New System.Drawing.Point(216, 216)
        Me.StaffrollPic.Name = "StaffrollPic"
        Me.StaffrollPic.Size = New System.Drawing.Size(30, 30)
        Me.StaffrollPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StaffrollPic.TabIndex = 124
        Me.StaffrollPic.TabStop = False
        Me.StaffrollPic.Visible = False
        '
        'TempStaffrollPic
        '
        Me.TempStaffrollPic.BackColor = System.Drawing.Color.Transparent
        Me.TempStaffrollPic.Location = New System.Drawing.Point(252, 216)
        Me.TempStaffrollPic.Name = "TempStaffrollPic"
        Me.TempStaffrollPic.Size = New System.Drawing.Size(30, 30)
        Me.TempStaffrollPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TempStaffrollPic.TabIndex = 125
        Me.TempStaffrollPic.TabStop = False
        Me.TempStaffrollPic.Visible = False
        '
        'MW_FramePic
        '
        Me.MW_FramePic.BackColor = System.Drawing.Color.Transparent
        Me.MW_FramePic.Location = New System.Drawing.Point(180, 216)
        Me.MW_FramePic.Name = "MW_FramePic"
        Me.MW_FramePic.Size = New System.Drawing.Size(30, 30)
        Me.MW_FramePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MW_FramePic.TabIndex = 126
        Me.MW_FramePic.TabStop = False
        Me.MW_FramePic.Visible = False
        '
        'StaffrollTimer
        '
        Me.StaffrollTimer.Interval = 5000
        '
        'CenterStandPic
        '
        Me.CenterStandPic.BackColor = System.Drawing.Color.Transparent
        Me.CenterStandPic.Location = New System.Drawing.Point(108, 252)
        Me.CenterStandPic.Name = "CenterStandPic"
        Me.CenterStandPic.Size = New System.Drawing.Size(30, 30)
        Me.CenterStandPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CenterStandPic.TabIndex = 137
        Me.CenterStandPic.TabStop = False
        Me.CenterStandPic.Visible = False
        '
        'LeftStandPic
        '
        Me.LeftStandPic.BackColor = System.Drawing.Color.Transparent
        Me.LeftStandPic.Location = New System.Drawing.Point(144, 252)
        Me.LeftStandPic.Name = "LeftStandPic"
        Me.LeftStandPic.Size = New System.Drawing.Size(30, 30)
        Me.LeftStandPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LeftStandPic.TabIndex = 138
        Me.LeftStandPic.TabStop = False
        Me.LeftStandPic.Visible = False
        '
        'RightStandPic
        '
        Me.RightStandPic.BackColor = System.Drawing.Color.Transparent
        Me.RightStandPic.Location = New System.Drawing.Point(180, 252)
        Me.RightStandPic.Name = "RightStandPic"
        Me.RightStandPic.Size = New System.Drawing.Size(30, 30)
        Me.RightStandPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.RightStandPic.TabIndex = 139
        Me.RightStandPic.TabStop = False
        Me.RightStandPic.Visible = False
        '
        'SelectEffectTimer
        '
        '
        'ExeEventScript
        '
        Me.ExeEventScript.FormattingEnabled = True
        Me.ExeEventScript.ItemHeight = 12
        Me.ExeEventScript.Location = New System.Drawing.Point(108, 288)
        Me.ExeEventScript.Name = "ExeEventScript"
        Me.ExeEventScript.Size = New System.Drawing.Size(67, 16)
        Me.ExeEventScript.TabIndex = 2
        Me.ExeEventScript.Visible = False
        '
        'ExtraTimer
        '
        Me.ExtraTimer.Interval = 10
        '
        'TempMainPic
        '
        Me.TempMainPic.BackColor = System.Drawing.Color.Transparent
        Me.TempMainPic.Location = New System.Drawing.Point(36, 216)
        Me.TempMainPic.Name = "TempMainPic"
        Me.TempMainPic.Size = New System.Drawing.Size(30, 30)
        Me.TempMainPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TempMainPic.TabIndex = 90
        Me.TempMainPic.TabStop = False
        Me.TempMainPic.Visible = False
        '
        'TempMsgWndPic
        '
        Me.TempMsgWndPic.BackColor = System.Drawing.Color.Transparent
        Me.TempMsgWndPic.Location = New System.Drawing.Point(144, 216)
        Me.TempMsgWndPic.Name = "TempMsgWndPic"
        Me.TempMsgWndPic.Size = New System.Drawing.Size(30, 30)
        Me.TempMsgWndPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TempMsgWndPic.TabIndex = 92
        Me.TempMsgWndPic.TabStop = False
        Me.TempMsgWndPic.Visible = False
        '
        'BlindPic
        '
        Me.BlindPic.BackColor = System.Drawing.Color.Transparent
        Me.BlindPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.BlindPic.Location = New System.Drawing.Point(108, 393)
        Me.BlindPic.Name = "BlindPic"
        Me.BlindPic.Size = New System.Drawing.Size(30, 30)
        Me.BlindPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BlindPic.TabIndex = 172
        Me.BlindPic.TabStop = False
        Me.BlindPic.Tag = ""
        Me.BlindPic.Visible = False
        '
        'ExtraEventStartTimer
        '
        Me.ExtraEventStartTimer.Interval = 10
        '
        'TempTittleBtnPic
        '
        Me.TempTittleBtnPic.BackColor = System.Drawing.Color.Transparent
        Me.TempTittleBtnPic.Location = New System.Drawing.Point(0, 72)
        Me.TempTittleBtnPic.Name = "TempTittleBtnPic"
        Me.TempTittleBtnPic.Size = New System.Drawing.Size(30, 30)
        Me.TempTittleBtnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TempTittleBtnPic.TabIndex = 173
        Me.TempTittleBtnPic.TabStop = False
        Me.TempTittleBtnPic.Visible = False
        '
        'ExitPic
        '
        Me.ExitPic.BackColor = System.Drawing.Color.Transparent
        Me.ExitPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExitPic.Location = New System.Drawing.Point(144, 72)
        Me.ExitPic.Name = "ExitPic"
        Me.ExitPic.Size = New System.Drawing.Size(30, 30)
        Me.ExitPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExitPic.TabIndex = 175
        Me.ExitPic.TabStop = False
        Me.ExitPic.Tag = "0"
        Me.ExitPic.Visible = False
        '
        'ExtraPic
        '
        Me.ExtraPic.BackColor = System.Drawing.Color.Transparent
        Me.ExtraPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraPic.Location = New System.Drawing.Point(180, 72)
        Me.ExtraPic.Name = "ExtraPic"
        Me.ExtraPic.Size = New System.Drawing.Size(30, 30)
        Me.ExtraPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExtraPic.TabIndex = 176
        Me.ExtraPic.TabStop = False
        Me.ExtraPic.Tag = "2"
        Me.ExtraPic.Visible = False
        '
        'Ro_ExtraPic
        '
        Me.Ro_ExtraPic.BackColor = System.Drawing.Color.Transparent
        Me.Ro_ExtraPic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ro_ExtraPic.Location = New System.Drawing.Point(288, 72)
        Me.Ro_ExtraPic.Name = "Ro_ExtraPic"
        Me.Ro_ExtraPic.Size = New System.Drawing.Size(30, 30)
        Me.Ro_ExtraPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ro_ExtraPic.TabIndex = 179
        Me.Ro_ExtraPic.TabStop = False
        Me.Ro_ExtraPic.Tag = "2"
        Me.Ro_ExtraPic.Visible = False
        '
        'Ro_ExitPic
        '
        Me.Ro_ExitPic.BackColor = System.Drawing.Color.Transparent
        Me.Ro_ExitPic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ro_ExitPic.Location = New System.Drawing.Point(252, 72)
        Me.Ro_ExitPic.Name = "Ro_ExitPic"
        Me.Ro_ExitPic.Size = New System.Drawing.Size(30, 30)
        Me.Ro_ExitPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ro_ExitPic.TabIndex = 178
        Me.Ro_ExitPic.TabStop = False
        Me.Ro_ExitPic.Tag = "1"
        Me.Ro_ExitPic.Visible = False
        '
        'StartPic
        '
        Me.StartPic.BackColor = System.Drawing.Color.Transparent
        Me.StartPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartPic.Location = New System.Drawing.Point(108, 72)
        Me.StartPic.Name = "StartPic"
        Me.StartPic.Size = New System.Drawing.Size(30, 30)
        Me.StartPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StartPic.TabIndex = 174
        Me.StartPic.TabStop = False
        Me.StartPic.Tag = "0"
        Me.StartPic.Visible = False
        '
        'Ro_StartPic
        '
        Me.Ro_StartPic.BackColor = System.Drawing.Color.Transparent
        Me.Ro_StartPic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ro_StartPic.Location = New System.Drawing.Point(216, 72)
        Me.Ro_StartPic.Name = "Ro_StartPic"
        Me.Ro_StartPic.Size = New System.Drawing.Size(30, 30)
        Me.Ro_StartPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ro_StartPic.TabIndex = 177
        Me.Ro_StartPic.TabStop = False
        Me.Ro_StartPic.Tag = "0"
        Me.Ro_StartPic.Visible = False
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.セーブToolStripMenuItem, Me.ロードToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(480, 26)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip"
        Me.MenuStrip.Visible = False
        '
        'セーブToolStripMenuItem
        '
        Me.セーブToolStripMenuItem.Name = "セーブToolStripMenuItem"
        Me.セーブToolStripMenuItem.Size = New System.Drawing.Size(56, 22)
        Me.セーブToolStripMenuItem.Text = "セーブ"
        '
        'ロードToolStripMenuItem
        '
        Me.ロードToolStripMenuItem.Name = "ロードToolStripMenuItem"
        Me.ロードToolStripMenuItem.Size = New System.Drawing.Size(56, 22)
        Me.ロードToolStripMenuItem.Text = "ロード"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(480, 480)
        Me.Controls.Add(Me.Ro_ExtraPic)
        Me.Controls.Add(Me.Ro_ExitPic)
        Me.Controls.Add(Me.Ro_StartPic)
        Me.Controls.Add(Me.ExtraPic)
        Me.Controls.Add(Me.ExitPic)
        Me.Controls.Add(Me.StartPic)
        Me.Controls.Add(Me.TempTittleBtnPic)
        Me.Controls.Add(Me.BlindPic)
        Me.Controls.Add(Me.FacePic)
        Me.Controls.Add(Me.MsgWndPic)
        Me.Controls.Add(Me.ExeEventScript)
        Me.Controls.Add(Me.RightStandPic)
        Me.Controls.Add(Me.LeftStandPic)
        Me.Controls.Add(Me.CenterStandPic)
        Me.Controls.Add(Me.PRPic)
        Me.Controls.Add(Me.Ro_ExtraBtnPic)
        Me.Controls.Add(Me.Ro_ExitBtnPic)
        Me.Controls.Add(Me.Ro_StartBtnPic)
        Me.Controls.Add(Me.MW_FramePic)
        Me.Controls.Add(Me.StaffrollPic)
        Me.Controls.Add(Me.TempStaffrollPic)
        Me.Controls.Add(Me.TempMsgWndPic)
        Me.Controls.Add(Me.TempMainPic)
        Me.Controls.Add(Me.MainPic)
        Me.Controls.Add(Me.FreeLicenseLinkLabel)
        Me.Controls.Add(Me.ExtraBtnPic)
        Me.Controls.Add(Me.ExitBtnPic)
        Me.Controls.Add(Me.StartBtnPic)
        Me.Controls.Add(Me.TittlePic)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "無題"
        CType(Me.Ro_ExitBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ro_StartBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TittlePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ro_ExtraBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PRPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MsgWndPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FacePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StaffrollPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TempStaffrollPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MW_FramePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CenterStandPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftStandPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightStandPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TempMainPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TempMsgWndPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BlindPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TempTittleBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ro_ExtraPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ro_ExitPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ro_StartPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Ro_ExitBtnPic As System.Windows.Forms.PictureBox
    Friend WithEvents ExitBtnPic As System.Windows.Forms.PictureBox
    Friend WithEvents Ro_StartBtnPic As System.Windows.Forms.PictureBox
    Friend WithEvents StartBtnPic As System.Windows.Forms.PictureBox
    Friend WithEvents TittlePic As System.Windows.Forms.PictureBox
    Friend WithEvents ExitTimer As System.Windows.Forms.Timer
    Friend WithEvents PlayStartTimer As System.Windows.Forms.Timer
    Friend WithEvents Ro_ExtraBtnPic As System.Windows.Forms.PictureBox
    Friend WithEvents ExtraBtnPic As System.Windows.Forms.PictureBox
    Friend WithEvents PRPic As System.Windows.Forms.PictureBox
    Friend WithEvents PR_FadeOutTimer As System.Windows.Forms.Timer
    Friend WithEvents ResourceCheckTimer As System.Windows.Forms.Timer
    Friend WithEvents FreeLicenseLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents MainPic As System.Windows.Forms.PictureBox
    Friend WithEvents MsgWndPic As System.Windows.Forms.PictureBox
    Friend WithEvents FacePic As System.Windows.Forms.PictureBox
    Friend WithEvents StaffrollPic As System.Windows.Forms.PictureBox
    Friend WithEvents TempStaffrollPic As System.Windows.Forms.PictureBox
    Friend WithEvents MW_FramePic As System.Windows.Forms.PictureBox
    Friend WithEvents StaffrollTimer As System.Windows.Forms.Timer
    Friend WithEvents CenterStandPic As System.Windows.Forms.PictureBox
    Friend WithEvents LeftStandPic As System.Windows.Forms.PictureBox
    Friend WithEvents RightStandPic As System.Windows.Forms.PictureBox
    Friend WithEvents SelectEffectTimer As System.Windows.Forms.Timer
    Friend WithEvents ExeEventScript As System.Windows.Forms.ListBox
    Friend WithEvents ExtraTimer As System.Windows.Forms.Timer
    Friend WithEvents TempMainPic As System.Windows.Forms.PictureBox
    Friend WithEvents TempMsgWndPic As System.Windows.Forms.PictureBox
    Friend WithEvents BlindPic As System.Windows.Forms.PictureBox
    Friend WithEvents ExtraEventStartTimer As System.Windows.Forms.Timer
    Friend WithEvents TempTittleBtnPic As System.Windows.Forms.PictureBox
    Friend WithEvents ExitPic As System.Windows.Forms.PictureBox
    Friend WithEvents ExtraPic As System.Windows.Forms.PictureBox
    Friend WithEvents Ro_ExtraPic As System.Windows.Forms.PictureBox
    Friend WithEvents Ro_ExitPic As System.Windows.Forms.PictureBox
    Friend WithEvents StartPic As System.Windows.Forms.PictureBox
    Friend WithEvents Ro_StartPic As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents セーブToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ロードToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
