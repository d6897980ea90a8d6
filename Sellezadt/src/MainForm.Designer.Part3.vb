Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'StandImgWidthTxt
        '
        Me.StandImgWidthTxt.TabIndex = 1
        Me.StandImgWidthTxt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'StandImgHeightLabel
        '
        Me.StandImgHeightLabel.AutoSize = True
        Me.StandImgHeightLabel.Location = New System.Drawing.Point(100, 23)
        Me.StandImgHeightLabel.Name = "StandImgHeightLabel"
        Me.StandImgHeightLabel.Size = New System.Drawing.Size(31, 12)
        Me.StandImgHeightLabel.TabIndex = 2
        Me.StandImgHeightLabel.Text = "高さ："
        '
        'StandImgWidthLabel
        '
        Me.StandImgWidthLabel.AutoSize = True
        Me.StandImgWidthLabel.Location = New System.Drawing.Point(8, 23)
        Me.StandImgWidthLabel.Name = "StandImgWidthLabel"
        Me.StandImgWidthLabel.Size = New System.Drawing.Size(35, 12)
        Me.StandImgWidthLabel.TabIndex = 0
        Me.StandImgWidthLabel.Text = "横幅："
        '
        'MC_OptionField
        '
        Me.MC_OptionField.Controls.Add(Me.FacePic_UnEnabledCheck)
        Me.MC_OptionField.Location = New System.Drawing.Point(9, 3)
        Me.MC_OptionField.Name = "MC_OptionField"
        Me.MC_OptionField.Size = New System.Drawing.Size(244, 50)
        Me.MC_OptionField.TabIndex = 0
        Me.MC_OptionField.TabStop = False
        Me.MC_OptionField.Text = "オプション"
        '
        'FacePic_UnEnabledCheck
        '
        Me.FacePic_UnEnabledCheck.AutoSize = True
        Me.FacePic_UnEnabledCheck.Location = New System.Drawing.Point(10, 21)
        Me.FacePic_UnEnabledCheck.Name = "FacePic_UnEnabledCheck"
        Me.FacePic_UnEnabledCheck.Size = New System.Drawing.Size(154, 16)
        Me.FacePic_UnEnabledCheck.TabIndex = 0
        Me.FacePic_UnEnabledCheck.Text = "フェイス画像を非表示にする"
        Me.FacePic_UnEnabledCheck.UseVisualStyleBackColor = True
        '
        'MsgWndField
        '
        Me.MsgWndField.Controls.Add(Me.MC_DummyField2)
        Me.MsgWndField.Controls.Add(Me.MC_DummyField1)
        Me.MsgWndField.Controls.Add(Me.MW_RectColorField)
        Me.MsgWndField.Controls.Add(Me.MW_FontField)
        Me.MsgWndField.Controls.Add(Me.MW_BgColorField)
        Me.MsgWndField.Controls.Add(Me.MW_FrameImgSetBtn)
        Me.MsgWndField.Controls.Add(Me.MW_FrameImgTxt)
        Me.MsgWndField.Controls.Add(Me.MW_FrameImgLabel)
        Me.MsgWndField.Location = New System.Drawing.Point(9, 59)
        Me.MsgWndField.Name = "MsgWndField"
        Me.MsgWndField.Size = New System.Drawing.Size(244, 299)
        Me.MsgWndField.TabIndex = 1
        Me.MsgWndField.TabStop = False
        Me.MsgWndField.Text = "メッセージウィンドウ"
        '
        'MC_DummyField2
        '
        Me.MC_DummyField2.Location = New System.Drawing.Point(152, 246)
        Me.MC_DummyField2.Name = "MC_DummyField2"
        Me.MC_DummyField2.Size = New System.Drawing.Size(85, 47)
        Me.MC_DummyField2.TabIndex = 7
        Me.MC_DummyField2.TabStop = False
        '
        'MC_DummyField1
        '
        Me.MC_DummyField1.Location = New System.Drawing.Point(190, 41)
        Me.MC_DummyField1.Name = "MC_DummyField1"
        Me.MC_DummyField1.Size = New System.Drawing.Size(47, 65)
        Me.MC_DummyField1.TabIndex = 4
        Me.MC_DummyField1.TabStop = False
        '
        'MW_RectColorField
        '
        Me.MW_RectColorField.Controls.Add(Me.MW_RectColorSetBtn)
        Me.MW_RectColorField.Controls.Add(Me.MW_RectColorLabel)
        Me.MW_RectColorField.Location = New System.Drawing.Point(7, 246)
        Me.MW_RectColorField.Name = "MW_RectColorField"
        Me.MW_RectColorField.Size = New System.Drawing.Size(139, 47)
        Me.MW_RectColorField.TabIndex = 6
        Me.MW_RectColorField.TabStop = False
        Me.MW_RectColorField.Text = "選択肢文字列の周辺色"
        '
        'MW_RectColorSetBtn
        '
        Me.MW_RectColorSetBtn.Location = New System.Drawing.Point(68, 16)
        Me.MW_RectColorSetBtn.Name = "MW_RectColorSetBtn"
        Me.MW_RectColorSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.MW_RectColorSetBtn.TabIndex = 1
        Me.MW_RectColorSetBtn.Text = "変更..."
        Me.MW_RectColorSetBtn.UseVisualStyleBackColor = True
        '
        'MW_RectColorLabel
        '
        Me.MW_RectColorLabel.BackColor = System.Drawing.Color.Transparent
        Me.MW_RectColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MW_RectColorLabel.Location = New System.Drawing.Point(12, 20)
        Me.MW_RectColorLabel.Name = "MW_RectColorLabel"
        Me.MW_RectColorLabel.Size = New System.Drawing.Size(50, 16)
        Me.MW_RectColorLabel.TabIndex = 0
        '
        'MW_FontField
        '
        Me.MW_FontField.Controls.Add(Me.MW_ShadowOptCheck)
        Me.MW_FontField.Controls.Add(Me.MW_ShadowColorField)
        Me.MW_FontField.Controls.Add(Me.MW_FontStyleField)
        Me.MW_FontField.Controls.Add(Me.MW_FontColorField)
        Me.MW_FontField.Location = New System.Drawing.Point(7, 112)
        Me.MW_FontField.Name = "MW_FontField"
        Me.MW_FontField.Size = New System.Drawing.Size(230, 128)
        Me.MW_FontField.TabIndex = 5
        Me.MW_FontField.TabStop = False
        Me.MW_FontField.Text = "フォント"
        '
        'MW_ShadowOptCheck
        '
        Me.MW_ShadowOptCheck.AutoSize = True
        Me.MW_ShadowOptCheck.Location = New System.Drawing.Point(138, 82)
        Me.MW_ShadowOptCheck.Name = "MW_ShadowOptCheck"
        Me.MW_ShadowOptCheck.Size = New System.Drawing.Size(84, 16)
        Me.MW_ShadowOptCheck.TabIndex = 3
        Me.MW_ShadowOptCheck.Text = "影文字設定"
        Me.MW_ShadowOptCheck.UseVisualStyleBackColor = True
        '
        'MW_ShadowColorField
        '
        Me.MW_ShadowColorField.Controls.Add(Me.MW_ShadowColorSetBtn)
        Me.MW_ShadowColorField.Controls.Add(Me.MW_ShadowColorLabel)
        Me.MW_ShadowColorField.Location = New System.Drawing.Point(7, 73)
        Me.MW_ShadowColorField.Name = "MW_ShadowColorField"
        Me.MW_ShadowColorField.Size = New System.Drawing.Size(125, 49)
        Me.MW_ShadowColorField.TabIndex = 2
        Me.MW_ShadowColorField.TabStop = False
        Me.MW_ShadowColorField.Text = "影文字色"
        '
        'MW_ShadowColorSetBtn
        '
        Me.MW_ShadowColorSetBtn.Location = New System.Drawing.Point(68, 16)
        Me.MW_ShadowColorSetBtn.Name = "MW_ShadowColorSetBtn"
        Me.MW_ShadowColorSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.MW_ShadowColorSetBtn.TabIndex = 1
        Me.MW_ShadowColorSetBtn.Text = "変更..."
        Me.MW_ShadowColorSetBtn.UseVisualStyleBackColor = True
        '
        'MW_ShadowColorLabel
        '
        Me.MW_ShadowColorLabel.BackColor = System.Drawing.Color.Transparent
        Me.MW_ShadowColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MW_ShadowColorLabel.Location = New System.Drawing.Point(12, 20)
        Me.MW_ShadowColorLabel.Name = "MW_ShadowColorLabel"
        Me.MW_ShadowColorLabel.Size = New System.Drawing.Size(50, 16)
        Me.MW_ShadowColorLabel.TabIndex = 0
        '
        'MW_FontStyleField
        '
        Me.MW_FontStyleField.Controls.Add(Me.MW_FontStyleCmb)
        Me.MW_FontStyleField.Location = New System.Drawing.Point(138, 18)
        Me.MW_FontStyleField.Name = "MW_FontStyleField"
        Me.MW_FontStyleField.Size = New System.Drawing.Size(85, 49)
        Me.MW_FontStyleField.TabIndex = 1
        Me.MW_FontStyleField.TabStop = False
        Me.MW_FontStyleField.Text = "文字スタイル"
        '
        'MW_FontStyleCmb
        '
        Me.MW_FontStyleCmb.FormattingEnabled = True
        Me.MW_FontStyleCmb.Items.AddRange(New Object() {"標準", "太字"})
        Me.MW_FontStyleCmb.Location = New System.Drawing.Point(9, 18)
        Me.MW_FontStyleCmb.Name = "MW_FontStyleCmb"
        Me.MW_FontStyleCmb.Size = New System.Drawing.Size(66, 20)
        Me.MW_FontStyleCmb.TabIndex = 0
        '
        'MW_FontColorField
        '
        Me.MW_FontColorField.Controls.Add(Me.MW_FontColorSetBtn)
        Me.MW_FontColorField.Controls.Add(Me.MW_FontColorLabel)
        Me.MW_FontColorField.Location = New System.Drawing.Point(7, 18)
        Me.MW_FontColorField.Name = "MW_FontColorField"
        Me.MW_FontColorField.Size = New System.Drawing.Size(125, 49)
        Me.MW_FontColorField.TabIndex = 0
        Me.MW_FontColorField.TabStop = False
        Me.MW_FontColorField.Text = "文字色"
        '
        'MW_FontColorSetBtn
        '
        Me.MW_FontColorSetBtn.Location = New System.Drawing.Point(68, 16)
        Me.MW_FontColorSetBtn.Name = "MW_FontColorSetBtn"
        Me.MW_FontColorSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.MW_FontColorSetBtn.TabIndex = 1
        Me.MW_FontColorSetBtn.Text = "変更..."
        Me.MW_FontColorSetBtn.UseVisualStyleBackColor = True
        '
        'MW_FontColorLabel
        '
        Me.MW_FontColorLabel.BackColor = System.Drawing.Color.Transparent
        Me.MW_FontColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MW_FontColorLabel.Location = New System.Drawing.Point(12, 20)
        Me.MW_FontColorLabel.Name = "MW_FontColorLabel"
        Me.MW_FontColorLabel.Size = New System.Drawing.Size(50, 16)
        Me.MW_FontColorLabel.TabIndex = 0
        '
        'MW_BgColorField
        '
        Me.MW_BgColorField.Controls.Add(Me.MW_BgColorOptCheck)
        Me.MW_BgColorField.Controls.Add(Me.MW_BgColorSetBtn)
        Me.MW_BgColorField.Controls.Add(Me.MW_BgColorTransparentSetBtn)
        Me.MW_BgColorField.Controls.Add(Me.MW_BgColorLabel)
        Me.MW_BgColorField.Location = New System.Drawing.Point(7, 41)
        Me.MW_BgColorField.Name = "MW_BgColorField"
        Me.MW_BgColorField.Size = New System.Drawing.Size(177, 65)
        Me.MW_BgColorField.TabIndex = 3
        Me.MW_BgColorField.TabStop = False
        Me.MW_BgColorField.Text = "背景色"
        '
        'MW_BgColorOptCheck
        '
        Me.MW_BgColorOptCheck.AutoSize = True
        Me.MW_BgColorOptCheck.Location = New System.Drawing.Point(22, 42)
        Me.MW_BgColorOptCheck.Name = "MW_BgColorOptCheck"
        Me.MW_BgColorOptCheck.Size = New System.Drawing.Size(113, 16)
        Me.MW_BgColorOptCheck.TabIndex = 3
        Me.MW_BgColorOptCheck.Text = "半透明で表示する"
        Me.MW_BgColorOptCheck.UseVisualStyleBackColor = True
        '
        'MW_BgColorSetBtn
        '
        Me.MW_BgColorSetBtn.Location = New System.Drawing.Point(68, 13)
        Me.MW_BgColorSetBtn.Name = "MW_BgColorSetBtn"
        Me.MW_BgColorSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.MW_BgColorSetBtn.TabIndex = 1
        Me.MW_BgColorSetBtn.Text = "変更..."
        Me.MW_BgColorSetBtn.UseVisualStyleBackColor = True
        '
        'MW_BgColorTransparentSetBtn
        '
        Me.MW_BgColorTransparentSetBtn.Location = New System.Drawing.Point(118, 13)
        Me.MW_BgColorTransparentSetBtn.Name = "MW_BgColorTransparentSetBtn"
        Me.MW_BgColorTransparentSetBtn.Size = New System.Drawing.Size(50, 23)
        Me.MW_BgColorTransparentSetBtn.TabIndex = 2
        Me.MW_BgColorTransparentSetBtn.Text = "透過色"
        Me.MW_BgColorTransparentSetBtn.UseVisualStyleBackColor = True
        '
        'MW_BgColorLabel
        '
        Me.MW_BgColorLabel.BackColor = System.Drawing.Color.Transparent
        Me.MW_BgColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MW_BgColorLabel.Location = New System.Drawing.Point(12, 17)
        Me.MW_BgColorLabel.Name = "MW_BgColorLabel"
        Me.MW_BgColorLabel.Size = New System.Drawing.Size(50, 16)
        Me.MW_BgColorLabel.TabIndex = 0
        '
        'MW_FrameImgSetBtn
        '
        Me.MW_FrameImgSetBtn.Location = New System.Drawing.Point(184, 14)
        Me.MW_FrameImgSetBtn.Name = "MW_FrameImgSetBtn"
        Me.MW_FrameImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.MW_FrameImgSetBtn.TabIndex = 2
        Me.MW_FrameImgSetBtn.Text = "設定..."
        Me.MW_FrameImgSetBtn.UseVisualStyleBackColor = True
        '
        'MW_FrameImgTxt
        '
        Me.MW_FrameImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.MW_FrameImgTxt.Location = New System.Drawing.Point(97, 16)
        Me.MW_FrameImgTxt.Name = "MW_FrameImgTxt"
        Me.MW_FrameImgTxt.ReadOnly = True
        Me.MW_FrameImgTxt.Size = New System.Drawing.Size(81, 19)
        Me.MW_FrameImgTxt.TabIndex = 1
        '
        'MW_FrameImgLabel
        '
        Me.MW_FrameImgLabel.AutoSize = True
        Me.MW_FrameImgLabel.Location = New System.Drawing.Point(10, 19)
        Me.MW_FrameImgLabel.Name = "MW_FrameImgLabel"
        Me.MW_FrameImgLabel.Size = New System.Drawing.Size(85, 12)
        Me.MW_FrameImgLabel.TabIndex = 0
        Me.MW_FrameImgLabel.Text = "フレームイメージ："
        '
        'ExtraFormPage
        '
        Me.ExtraFormPage.Controls.Add(Me.EX_SplitContainer)
        Me.ExtraFormPage.Location = New System.Drawing.Point(4, 22)
        Me.ExtraFormPage.Name = "ExtraFormPage"
        Me.ExtraFormPage.Size = New System.Drawing.Size(796, 536)
        Me.ExtraFormPage.TabIndex = 13
        Me.ExtraFormPage.Text = "おまけ（アルバム）画面"
        Me.ExtraFormPage.UseVisualStyleBackColor = True
        '
        'EX_SplitContainer
        '
        Me.EX_SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EX_SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.EX_SplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.EX_SplitContainer.Name = "EX_SplitContainer"
        '
        'EX_SplitContainer.Panel1
        '
        Me.EX_SplitContainer.Panel1.Controls.Add(Me.EX_ImageField)
        '
        'EX_SplitContainer.Panel2
        '
        Me.EX_SplitContainer.Panel2.Controls.Add(Me.EX_PropertyField)
        Me.EX_SplitContainer.Size = New System.Drawing.Size(796, 536)
        Me.EX_SplitContainer.SplitterDistance = 506
        Me.EX_SplitContainer.TabIndex = 0
        '
        'EX_ImageField
        '
        Me.EX_ImageField.Controls.Add(Me.EX_ImgFieldPanel)
        Me.EX_ImageField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EX_ImageField.Location = New System.Drawing.Point(0, 0)
        Me.EX_ImageField.Name = "EX_ImageField"
        Me.EX_ImageField.Size = New System.Drawing.Size(506, 536)
        Me.EX_ImageField.TabIndex = 0
        Me.EX_ImageField.TabStop = False
        Me.EX_ImageField.Text = "イメージ"
        '
        'EX_ImgFieldPanel
        '
        Me.EX_ImgFieldPanel.AutoScroll = True
        Me.EX_ImgFieldPanel.Controls.Add(Me.EX_ImagePanel)
        Me.EX_ImgFieldPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EX_ImgFieldPanel.Location = New System.Drawing.Point(3, 15)
        Me.EX_ImgFieldPanel.Name = "EX_ImgFieldPanel"
        Me.EX_ImgFieldPanel.Size = New System.Drawing.Size(500, 518)
        Me.EX_ImgFieldPanel.TabIndex = 0
        '
        'EX_ImagePanel
        '
        Me.EX_ImagePanel.AutoScroll = True
        Me.EX_ImagePanel.BackColor = System.Drawing.SystemColors.Control
        Me.EX_ImagePanel.Controls.Add(Me.NextPageLinkLabel)
        Me.EX_ImagePanel.Controls.Add(Me.PrevPageLinkLabel)
        Me.EX_ImagePanel.Controls.Add(Me.MonoBlindPic)
        Me.EX_ImagePanel.Controls.Add(Me.ThumbnailPic9)
        Me.EX_ImagePanel.Controls.Add(Me.ThumbnailPic8)
        Me.EX_ImagePanel.Controls.Add(Me.ThumbnailPic7)
        Me.EX_ImagePanel.Controls.Add(Me.ThumbnailPic6)
        Me.EX_ImagePanel.Controls.Add(Me.ThumbnailPic5)
        Me.EX_ImagePanel.Controls.Add(Me.ThumbnailPic4)
        Me.EX_ImagePanel.Controls.Add(Me.ThumbnailPic3)
        Me.EX_ImagePanel.Controls.Add(Me.ThumbnailPic2)
        Me.EX_ImagePanel.Controls.Add(Me.ThumbnailPic1)
        Me.EX_ImagePanel.Controls.Add(Me.BlindPic)
        Me.EX_ImagePanel.Controls.Add(Me.TempExtraBgPic)
        Me.EX_ImagePanel.Controls.Add(Me.SelectPageLabel)
        Me.EX_ImagePanel.Controls.Add(Me.ExtraBgPic)
        Me.EX_ImagePanel.Location = New System.Drawing.Point(10, 6)
        Me.EX_ImagePanel.Name = "EX_ImagePanel"
        Me.EX_ImagePanel.Size = New System.Drawing.Size(480, 480)
        Me.EX_ImagePanel.TabIndex = 0
        '
        'NextPageLinkLabel
        '
        Me.NextPageLinkLabel.AutoSize = True
        Me.NextPageLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.NextPageLinkLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextPageLinkLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextPageLinkLabel.ForeColor = System.Drawing.Color.Blue
        Me.NextPageLinkLabel.Location = New System.Drawing.Point(286, 439)
        Me.NextPageLinkLabel.Name = "NextPageLinkLabel"
        Me.NextPageLinkLabel.Size = New System.Drawing.Size(46, 12)
        Me.NextPageLinkLabel.TabIndex = 2
        Me.NextPageLinkLabel.Text = "NEXT>>"
        '
        'PrevPageLinkLabel
        '
        Me.PrevPageLinkLabel.AutoSize = True
        Me.PrevPageLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.PrevPageLinkLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrevPageLinkLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PrevPageLinkLabel.ForeColor = System.Drawing.Color.Blue
        Me.PrevPageLinkLabel.Location = New System.Drawing.Point(148, 439)
        Me.PrevPageLinkLabel.Name = "PrevPageLinkLabel"
        Me.PrevPageLinkLabel.Size = New System.Drawing.Size(47, 12)
        Me.PrevPageLinkLabel.TabIndex = 0
        Me.PrevPageLinkLabel.Text = "<<PREV"
        '
        'MonoBlindPic
        '
        Me.MonoBlindPic.BackColor = System.Drawing.Color.Transparent
        Me.MonoBlindPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MonoBlindPic.Location = New System.Drawing.Point(75, 3)
        Me.MonoBlindPic.Name = "MonoBlindPic"
        Me.MonoBlindPic.Size = New System.Drawing.Size(30, 30)
        Me.MonoBlindPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MonoBlindPic.TabIndex = 158
        Me.MonoBlindPic.TabStop = False
        Me.MonoBlindPic.Visible = False
        '
        'ThumbnailPic9
        '
        Me.ThumbnailPic9.BackColor = System.Drawing.Color.Transparent
        Me.ThumbnailPic9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThumbnailPic9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThumbnailPic9.Location = New System.Drawing.Point(314, 310)
        Me.ThumbnailPic9.Name = "ThumbnailPic9"
        Me.ThumbnailPic9.Size = New System.Drawing.Size(105, 105)
        Me.ThumbnailPic9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ThumbnailPic9.TabIndex = 157
        Me.ThumbnailPic9.TabStop = False
        '
        'ThumbnailPic8
        '
        Me.ThumbnailPic8.BackColor = System.Drawing.Color.Transparent
        Me.ThumbnailPic8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThumbnailPic8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThumbnailPic8.Location = New System.Drawing.Point(187, 310)
        Me.ThumbnailPic8.Name = "ThumbnailPic8"
        Me.ThumbnailPic8.Size = New System.Drawing.Size(105, 105)
        Me.ThumbnailPic8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ThumbnailPic8.TabIndex = 156
        Me.ThumbnailPic8.TabStop = False
        '
        'ThumbnailPic7
        '
        Me.ThumbnailPic7.BackColor = System.Drawing.Color.Transparent
        Me.ThumbnailPic7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThumbnailPic7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThumbnailPic7.Location = New System.Drawing.Point(60, 310)
        Me.ThumbnailPic7.Name = "ThumbnailPic7"
        Me.ThumbnailPic7.Size = New System.Drawing.Size(105, 105)
        Me.ThumbnailPic7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ThumbnailPic7.TabIndex = 155
        Me.ThumbnailPic7.TabStop = False
        '
        'ThumbnailPic6
        '
        Me.ThumbnailPic6.BackColor = System.Drawing.Color.Transparent
        Me.ThumbnailPic6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThumbnailPic6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThumbnailPic6.Location = New System.Drawing.Point(314, 185)
        Me.ThumbnailPic6.Name = "ThumbnailPic6"
        Me.ThumbnailPic6.Size = New System.Drawing.Size(105, 105)
        Me.ThumbnailPic6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ThumbnailPic6.TabIndex = 154
        Me.ThumbnailPic6.TabStop = False
        '
        'ThumbnailPic5
        '
        Me.ThumbnailPic5.BackColor = System.Drawing.Color.Transparent
        Me.ThumbnailPic5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThumbnailPic5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThumbnailPic5.Location = New System.Drawing.Point(187, 185)
        Me.ThumbnailPic5.Name = "ThumbnailPic5"
        Me.ThumbnailPic5.Size = New System.Drawing.Size(105, 105)
        Me.ThumbnailPic5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ThumbnailPic5.TabIndex = 153
        Me.ThumbnailPic5.TabStop = False
        '
        'ThumbnailPic4
        '
        Me.ThumbnailPic4.BackColor = System.Drawing.Color.Transparent
        Me.ThumbnailPic4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThumbnailPic4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThumbnailPic4.Location = New System.Drawing.Point(60, 185)
        Me.ThumbnailPic4.Name = "ThumbnailPic4"
        Me.ThumbnailPic4.Size = New System.Drawing.Size(105, 105)
        Me.ThumbnailPic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ThumbnailPic4.TabIndex = 152
        Me.ThumbnailPic4.TabStop = False
        '
        'ThumbnailPic3
        '
        Me.ThumbnailPic3.BackColor = System.Drawing.Color.Transparent
        Me.ThumbnailPic3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThumbnailPic3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThumbnailPic3.Location = New System.Drawing.Point(314, 60)
        Me.ThumbnailPic3.Name = "ThumbnailPic3"
        Me.ThumbnailPic3.Size = New System.Drawing.Size(105, 105)
        Me.ThumbnailPic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ThumbnailPic3.TabIndex = 151
        Me.ThumbnailPic3.TabStop = False
        '
        'ThumbnailPic2
        '
        Me.ThumbnailPic2.BackColor = System.Drawing.Color.Transparent
        Me.ThumbnailPic2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThumbnailPic2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThumbnailPic2.Location = New System.Drawing.Point(187, 60)
        Me.ThumbnailPic2.Name = "ThumbnailPic2"
        Me.ThumbnailPic2.Size = New System.Drawing.Size(105, 105)
        Me.ThumbnailPic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ThumbnailPic2.TabIndex = 150
        Me.ThumbnailPic2.TabStop = False
        '
        'ThumbnailPic1
        '
        Me.ThumbnailPic1.BackColor = System.Drawing.Color.Transparent
        Me.ThumbnailPic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThumbnailPic1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThumbnailPic1.Location = New System.Drawing.Point(60, 60)
        Me.ThumbnailPic1.Name = "ThumbnailPic1"
        Me.ThumbnailPic1.Size = New System.Drawing.Size(105, 105)
        Me.ThumbnailPic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ThumbnailPic1.TabIndex = 149
        Me.ThumbnailPic1.TabStop = False
        '
        'BlindPic
        '
        Me.BlindPic.BackColor = System.Drawing.Color.Transparent
        Me.BlindPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BlindPic.Location = New System.Drawing.Point(39, 3)
        Me.BlindPic.Name = "BlindPic"
        Me.BlindPic.Size = New System.Drawing.Size(30, 30)
        Me.BlindPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BlindPic.TabIndex = 144
        Me.BlindPic.TabStop = False
        Me.BlindPic.Visible = False
        '
        'TempExtraBgPic
        '
        Me.TempExtraBgPic.BackColor = System.Drawing.Color.Transparent
        Me.TempExtraBgPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TempExtraBgPic.Location = New System.Drawing.Point(3, 3)
        Me.TempExtraBgPic.Name = "TempExtraBgPic"
        Me.TempExtraBgPic.Size = New System.Drawing.Size(30, 30)
        Me.TempExtraBgPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TempExtraBgPic.TabIndex = 143
        Me.TempExtraBgPic.TabStop = False
        Me.TempExtraBgPic.Visible = False
        '
        'SelectPageLabel
        '
        Me.SelectPageLabel.AutoSize = True
        Me.SelectPageLabel.BackColor = System.Drawing.Color.Transparent
        Me.SelectPageLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SelectPageLabel.Location = New System.Drawing.Point(222, 439)
        Me.SelectPageLabel.Name = "SelectPageLabel"
        Me.SelectPageLabel.Size = New System.Drawing.Size(36, 12)
        Me.SelectPageLabel.TabIndex = 1
        Me.SelectPageLabel.Text = "1 / 1"
        '
        'ExtraBgPic
        '
        Me.ExtraBgPic.BackColor = System.Drawing.Color.Transparent
        Me.ExtraBgPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExtraBgPic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExtraBgPic.Location = New System.Drawing.Point(0, 0)
        Me.ExtraBgPic.Name = "ExtraBgPic"
        Me.ExtraBgPic.Size = New System.Drawing.Size(480, 480)
        Me.ExtraBgPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExtraBgPic.TabIndex = 11
        Me.ExtraBgPic.TabStop = False
        '
        'EX_PropertyField
        '
        Me.EX_PropertyField.Controls.Add(Me.EX_PropertyPanel)
        Me.EX_PropertyField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EX_PropertyField.Location = New System.Drawing.Point(0, 0)
        Me.EX_PropertyField.Name = "EX_PropertyField"
        Me.EX_PropertyField.Size = New System.Drawing.Size(286, 536)
        Me.EX_PropertyField.TabIndex = 0
        Me.EX_PropertyField.TabStop = False
        Me.EX_PropertyField.Text = "プロパティ"
        '
        'EX_PropertyPanel
        '
        Me.EX_PropertyPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EX_PropertyPanel.AutoScroll = True
        Me.EX_PropertyPanel.Controls.Add(Me.ExtraPrevField)
        Me.EX_PropertyPanel.Controls.Add(Me.ExtraSoundField)
        Me.EX_PropertyPanel.Controls.Add(Me.ExtraFontField)
        Me.EX_PropertyPanel.Controls.Add(Me.ThumbnailField)
        Me.EX_PropertyPanel.Controls.Add(Me.ExtraBackGroundField)
        Me.EX_PropertyPanel.Controls.Add(Me.ExtraOptionField)
        Me.EX_PropertyPanel.Location = New System.Drawing.Point(3, 15)
        Me.EX_PropertyPanel.Name = "EX_PropertyPanel"
        Me.EX_PropertyPanel.Size = New System.Drawing.Size(280, 518)
        Me.EX_PropertyPanel.TabIndex = 0
        '
        'ExtraPrevField
        '
        Me.ExtraPrevField.Controls.Add(Me.EX_InfoLabel)
        Me.ExtraPrevField.Controls.Add(Me.ExtraPrevBtn)
        Me.ExtraPrevField.Location = New System.Drawing.Point(9, 749)
        Me.ExtraPrevField.Name = "ExtraPrevField"
        Me.ExtraPrevField.Size = New System.Drawing.Size(244, 60)
        Me.ExtraPrevField.TabIndex = 5
        Me.ExtraPrevField.TabStop = False
        Me.ExtraPrevField.Text = "プレビュー"
        '
        'EX_InfoLabel
        '
        Me.EX_InfoLabel.BackColor = System.Drawing.Color.Transparent
        Me.EX_InfoLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EX_InfoLabel.Location = New System.Drawing.Point(109, 15)
        Me.EX_InfoLabel.Name = "EX_InfoLabel"
        Me.EX_InfoLabel.Padding = New System.Windows.Forms.Padding(3)
        Me.EX_InfoLabel.Size = New System.Drawing.Size(122, 34)
        Me.EX_InfoLabel.TabIndex = 1
        Me.EX_InfoLabel.Text = "イベントは発生しません"
        '
        'ExtraPrevBtn
        '
        Me.ExtraPrevBtn.Location = New System.Drawing.Point(19, 22)
        Me.ExtraPrevBtn.Name = "ExtraPrevBtn"
        Me.ExtraPrevBtn.Size = New System.Drawing.Size(72, 23)
        Me.ExtraPrevBtn.TabIndex = 0
        Me.ExtraPrevBtn.Tag = ""
        Me.ExtraPrevBtn.Text = "プレビュー"
        Me.ExtraPrevBtn.UseVisualStyleBackColor = True
        '
        'ExtraSoundField
        '
        Me.ExtraSoundField.Controls.Add(Me.ExtraSESetBtn)
        Me.ExtraSoundField.Controls.Add(Me.ExtraSETxt)
        Me.ExtraSoundField.Controls.Add(Me.ExtraSELabel)
        Me.ExtraSoundField.Controls.Add(Me.ExtraBGMSetBtn)
        Me.ExtraSoundField.Controls.Add(Me.ExtraBGMTxt)
        Me.ExtraSoundField.Controls.Add(Me.ExtraBGMLabel)
        Me.ExtraSoundField.Location = New System.Drawing.Point(9, 672)
        Me.ExtraSoundField.Name = "ExtraSoundField"
        Me.ExtraSoundField.Size = New System.Drawing.Size(244, 71)
        Me.ExtraSoundField.TabIndex = 4
        Me.ExtraSoundField.TabStop = False
        Me.ExtraSoundField.Text = "サウンド"
        '
        'ExtraSESetBtn
        '
        Me.ExtraSESetBtn.Location = New System.Drawing.Point(189, 40)
        Me.ExtraSESetBtn.Name = "ExtraSESetBtn"
        Me.ExtraSESetBtn.Size = New System.Drawing.Size(47, 23)
        Me.ExtraSESetBtn.TabIndex = 5
        Me.ExtraSESetBtn.Text = "設定..."
        Me.ExtraSESetBtn.UseVisualStyleBackColor = True
        '
        'ExtraSETxt
        '
        Me.ExtraSETxt.BackColor = System.Drawing.SystemColors.Window
        Me.ExtraSETxt.Location = New System.Drawing.Point(107, 42)
        Me.ExtraSETxt.Name = "ExtraSETxt"
        Me.ExtraSETxt.ReadOnly = True
        Me.ExtraSETxt.Size = New System.Drawing.Size(76, 19)
        Me.ExtraSETxt.TabIndex = 4
        '
        'ExtraSELabel
        '
        Me.ExtraSELabel.AutoSize = True
        Me.ExtraSELabel.Location = New System.Drawing.Point(12, 45)
        Me.ExtraSELabel.Name = "ExtraSELabel"
        Me.ExtraSELabel.Size = New System.Drawing.Size(89, 12)
        Me.ExtraSELabel.TabIndex = 3
        Me.ExtraSELabel.Text = "効果音（クリック）："
        '
        'ExtraBGMSetBtn
        '
        Me.ExtraBGMSetBtn.Location = New System.Drawing.Point(189, 16)
        Me.ExtraBGMSetBtn.Name = "ExtraBGMSetBtn"
        Me.ExtraBGMSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.ExtraBGMSetBtn.TabIndex = 2
        Me.ExtraBGMSetBtn.Text = "設定..."
        Me.ExtraBGMSetBtn.UseVisualStyleBackColor = True
        '
        'ExtraBGMTxt
        '
        Me.ExtraBGMTxt.BackColor = System.Drawing.SystemColors.Window
        Me.ExtraBGMTxt.Location = New System.Drawing.Point(107, 18)
        Me.ExtraBGMTxt.Name = "ExtraBGMTxt"
        Me.ExtraBGMTxt.ReadOnly = True
        Me.ExtraBGMTxt.Size = New System.Drawing.Size(76, 19)
        Me.ExtraBGMTxt.TabIndex = 1
        '
        'ExtraBGMLabel
        '
        Me.ExtraBGMLabel.AutoSize = True
        Me.ExtraBGMLabel.Location = New System.Drawing.Point(10, 21)
        Me.ExtraBGMLabel.Name = "ExtraBGMLabel"
        Me.ExtraBGMLabel.Size = New System.Drawing.Size(36, 12)
        Me.ExtraBGMLabel.TabIndex = 0
        Me.ExtraBGMLabel.Text = "BGM："
        '
        'ExtraFontField
        '
        Me.ExtraFontField.Controls.Add(Me.ExtraFontColorField)
        Me.ExtraFontField.Location = New System.Drawing.Point(9, 157)
        Me.ExtraFontField.Name = "ExtraFontField"
        Me.ExtraFontField.Size = New System.Drawing.Size(244, 148)
        Me.ExtraFontField.TabIndex = 2
        Me.ExtraFontField.TabStop = False
        Me.ExtraFontField.Text = "フォント"
        '
        'ExtraFontColorField
        '
        Me.ExtraFontColorField.Controls.Add(Me.EX_DummyField2)
        Me.ExtraFontColorField.Controls.Add(Me.SelectPageColorField)
        Me.ExtraFontColorField.Controls.Add(Me.LinkColorField)
        Me.ExtraFontColorField.Location = New System.Drawing.Point(7, 18)
        Me.ExtraFontColorField.Name = "ExtraFontColorField"
        Me.ExtraFontColorField.Size = New System.Drawing.Size(230, 124)
        Me.ExtraFontColorField.TabIndex = 0
        Me.ExtraFontColorField.TabStop = False
        Me.ExtraFontColorField.Text = "文字色"
        '
        'EX_DummyField2
        '
        Me.EX_DummyField2.Location = New System.Drawing.Point(147, 18)
        Me.EX_DummyField2.Name = "EX_DummyField2"
        Me.EX_DummyField2.Size = New System.Drawing.Size(76, 100)
        Me.EX_DummyField2.TabIndex = 2
        Me.EX_DummyField2.TabStop = False
        '
        'SelectPageColorField
        '
        Me.SelectPageColorField.Controls.Add(Me.SelectPageColorSetBtn)
        Me.SelectPageColorField.Controls.Add(Me.SelectPageColorLabel)
        Me.SelectPageColorField.Location = New System.Drawing.Point(7, 71)
        Me.SelectPageColorField.Name = "SelectPageColorField"
        Me.SelectPageColorField.Size = New System.Drawing.Size(134, 47)
        Me.SelectPageColorField.TabIndex = 1
        Me.SelectPageColorField.TabStop = False
        Me.SelectPageColorField.Text = "選択ページ文字色"
        '
        'SelectPageColorSetBtn
        '
        Me.SelectPageColorSetBtn.Location = New System.Drawing.Point(68, 16)
        Me.SelectPageColorSetBtn.Name = "SelectPageColorSetBtn"
        Me.SelectPageColorSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.SelectPageColorSetBtn.TabIndex = 1
        Me.SelectPageColorSetBtn.Text = "変更..."
        Me.SelectPageColorSetBtn.UseVisualStyleBackColor = True
        '
        'SelectPageColorLabel
        '
        Me.SelectPageColorLabel.BackColor = System.Drawing.Color.Transparent
        Me.SelectPageColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SelectPageColorLabel.Location = New System.Drawing.Point(12, 20)
        Me.SelectPageColorLabel.Name = "SelectPageColorLabel"
        Me.SelectPageColorLabel.Size = New System.Drawing.Size(50, 16)
        Me.SelectPageColorLabel.TabIndex = 0
        '
        'LinkColorField
        '
        Me.LinkColorField.Controls.Add(Me.LinkColorSetBtn)
        Me.LinkColorField.Controls.Add(Me.LinkColorLabel)
        Me.LinkColorField.Location = New System.Drawing.Point(7, 18)
        Me.LinkColorField.Name = "LinkColorField"
        Me.LinkColorField.Size = New System.Drawing.Size(134, 47)
        Me.LinkColorField.TabIndex = 0
        Me.LinkColorField.TabStop = False
        Me.LinkColorField.Text = "リンク文字色"
        '
        'LinkColorSetBtn
        '
        Me.LinkColorSetBtn.Location = New System.Drawing.Point(68, 16)
        Me.LinkColorSetBtn.Name = "LinkColorSetBtn"
        Me.LinkColorSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.LinkColorSetBtn.TabIndex = 1
        Me.LinkColorSetBtn.Text = "変更..."
        Me.LinkColorSetBtn.UseVisualStyleBackColor = True
        '
        'LinkColorLabel
        '
        Me.LinkColorLabel.BackColor = System.Drawing.Color.Transparent
        Me.LinkColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinkColorLabel.Location = New System.Drawing.Point(12, 20)
        Me.LinkColorLabel.Name = "LinkColorLabel"
        Me.LinkColorLabel.Size = New System.Drawing.Size(50, 16)
        Me.LinkColorLabel.TabIndex = 0
        '
        'ThumbnailField
        '
        Me.ThumbnailField.Controls.Add(Me.ThumbnailMoveField)
        Me.ThumbnailField.Controls.Add(Me.ThumbnailDelBtn)
        Me.ThumbnailField.Controls.Add(Me.ThumbnailEditBtn)
        Me.ThumbnailField.Controls.Add(Me.ThumbnailAddBtn)
        Me.ThumbnailField.Controls.Add(Me.ThumbnailList)
        Me.ThumbnailField.Controls.Add(Me.BlindImgSetBtn)
        Me.ThumbnailField.Controls.Add(Me.BlindImgTxt)
        Me.ThumbnailField.Controls.Add(Me.BlindImgLabel)
        Me.ThumbnailField.Location = New System.Drawing.Point(9, 311)
        Me.ThumbnailField.Name = "ThumbnailField"
        Me.ThumbnailField.Size = New System.Drawing.Size(244, 355)
        Me.ThumbnailField.TabIndex = 3
        Me.ThumbnailField.TabStop = False
        Me.ThumbnailField.Text = "サムネイル"
        '
        'ThumbnailMoveField
        '
        Me.ThumbnailMoveField.Controls.Add(Me.ThumbnailDownBtn)
        Me.ThumbnailMoveField.Controls.Add(Me.ThumbnailUpBtn)
        Me.ThumbnailMoveField.Location = New System.Drawing.Point(167, 268)
        Me.ThumbnailMoveField.Name = "ThumbnailMoveField"
        Me.ThumbnailMoveField.Size = New System.Drawing.Size(65, 81)
        Me.ThumbnailMoveField.TabIndex = 9
        Me.ThumbnailMoveField.TabStop = False
        Me.ThumbnailMoveField.Tag = ""
        Me.ThumbnailMoveField.Text = "移動"
        '
        'ThumbnailDownBtn
        '
        Me.ThumbnailDownBtn.Location = New System.Drawing.Point(10, 47)
        Me.ThumbnailDownBtn.Name = "ThumbnailDownBtn"
        Me.ThumbnailDownBtn.Size = New System.Drawing.Size(45, 23)
        Me.ThumbnailDownBtn.TabIndex = 1
        Me.ThumbnailDownBtn.Tag = ""
        Me.ThumbnailDownBtn.Text = "▼"
        Me.ThumbnailDownBtn.UseVisualStyleBackColor = True
        '
        'ThumbnailUpBtn
        '
        Me.ThumbnailUpBtn.Location = New System.Drawing.Point(10, 18)
        Me.ThumbnailUpBtn.Name = "ThumbnailUpBtn"
        Me.ThumbnailUpBtn.Size = New System.Drawing.Size(45, 23)
        Me.ThumbnailUpBtn.TabIndex = 0
        Me.ThumbnailUpBtn.Tag = ""
        Me.ThumbnailUpBtn.Text = "▲"
        Me.ThumbnailUpBtn.UseVisualStyleBackColor = True
        '
        'ThumbnailDelBtn
        '
        Me.ThumbnailDelBtn.Location = New System.Drawing.Point(116, 285)
        Me.ThumbnailDelBtn.Name = "ThumbnailDelBtn"
        Me.ThumbnailDelBtn.Size = New System.Drawing.Size(45, 23)
        Me.ThumbnailDelBtn.TabIndex = 8
        Me.ThumbnailDelBtn.Tag = ""
        Me.ThumbnailDelBtn.Text = "削除"
        Me.ThumbnailDelBtn.UseVisualStyleBackColor = True
        '
        'ThumbnailEditBtn
        '
        Me.ThumbnailEditBtn.Location = New System.Drawing.Point(65, 285)
        Me.ThumbnailEditBtn.Name = "ThumbnailEditBtn"
        Me.ThumbnailEditBtn.Size = New System.Drawing.Size(45, 23)
        Me.ThumbnailEditBtn.TabIndex = 7
        Me.ThumbnailEditBtn.Tag = ""
        Me.ThumbnailEditBtn.Text = "編集"
        Me.ThumbnailEditBtn.UseVisualStyleBackColor = True
        '
        'ThumbnailAddBtn
        '
        Me.ThumbnailAddBtn.Location = New System.Drawing.Point(14, 285)
        Me.ThumbnailAddBtn.Name = "ThumbnailAddBtn"
        Me.ThumbnailAddBtn.Size = New System.Drawing.Size(45, 23)
        Me.ThumbnailAddBtn.TabIndex = 6
        Me.ThumbnailAddBtn.Tag = ""
        Me.ThumbnailAddBtn.Text = "追加"
        Me.ThumbnailAddBtn.UseVisualStyleBackColor = True
        '
        'ThumbnailList
        '
        Me.ThumbnailList.AllowUserToAddRows = False
        Me.ThumbnailList.AllowUserToDeleteRows = False
        Me.ThumbnailList.AllowUserToResizeColumns = False
        Me.ThumbnailList.AllowUserToResizeRows = False
        Me.ThumbnailList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ThumbnailList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ThumbnailList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ThumbnailList_Img, Me.ThumbnailList_Img_FileName, Me.ThumbnailList_LabelName, Me.ThumbnailList_LineNo})
        Me.ThumbnailList.Location = New System.Drawing.Point(10, 52)
        Me.ThumbnailList.MultiSelect = False
        Me.ThumbnailList.Name = "ThumbnailList"
        Me.ThumbnailList.ReadOnly = True
        Me.ThumbnailList.RowHeadersVisible = False
        Me.ThumbnailList.RowTemplate.Height = 21
        Me.ThumbnailList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ThumbnailList.Size = New System.Drawing.Size(224, 210)
        Me.ThumbnailList.StandardTab = True
        Me.ThumbnailList.TabIndex = 5
        Me.ThumbnailList.Tag = ""
        '
        'ThumbnailList_Img
        '
        Me.ThumbnailList_Img.HeaderText = "イメージ（ファイルパス）"
        Me.ThumbnailList_Img.Name = "ThumbnailList_Img"
        Me.ThumbnailList_Img.ReadOnly = True
        Me.ThumbnailList_Img.Visible = False
        '
        'ThumbnailList_Img_FileName
        '
        Me.ThumbnailList_Img_FileName.FillWeight = 114.2132!
        Me.ThumbnailList_Img_FileName.HeaderText = "イメージ"
        Me.ThumbnailList_Img_FileName.Name = "ThumbnailList_Img_FileName"
        Me.ThumbnailList_Img_FileName.ReadOnly = True
        Me.ThumbnailList_Img_FileName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ThumbnailList_LabelName
        '
        Me.ThumbnailList_LabelName.FillWeight = 122.2408!
        Me.ThumbnailList_LabelName.HeaderText = "呼出ラベル名 "
        Me.ThumbnailList_LabelName.Name = "ThumbnailList_LabelName"
        Me.ThumbnailList_LabelName.ReadOnly = True
        Me.ThumbnailList_LabelName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ThumbnailList_LineNo
        '
        Me.ThumbnailList_LineNo.FillWeight = 63.54599!
        Me.ThumbnailList_LineNo.HeaderText = "行番号"
        Me.ThumbnailList_LineNo.Name = "ThumbnailList_LineNo"
        Me.ThumbnailList_LineNo.ReadOnly = True
        Me.ThumbnailList_LineNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BlindImgSetBtn
        '
        Me.BlindImgSetBtn.Location = New System.Drawing.Point(189, 19)
        Me.BlindImgSetBtn.Name = "BlindImgSetBtn"
        Me.BlindImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.BlindImgSetBtn.TabIndex = 2
        Me.BlindImgSetBtn.Text = "設定..."
        Me.BlindImgSetBtn.UseVisualStyleBackColor = True
        '
        'BlindImgTxt
        '
        Me.BlindImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.BlindImgTxt.Location = New System.Drawing.Point(97, 21)
        Me.BlindImgTxt.Name = "BlindImgTxt"
        Me.BlindImgTxt.ReadOnly = True
        Me.BlindImgTxt.Size = New System.Drawing.Size(86, 19)
        Me.BlindImgTxt.TabIndex = 1
        '
        'BlindImgLabel
        '
        Me.BlindImgLabel.AutoSize = True
        Me.BlindImgLabel.Location = New System.Drawing.Point(10, 23)
        Me.BlindImgLabel.Name = "BlindImgLabel"
        Me.BlindImgLabel.Size = New System.Drawing.Size(81, 12)
        Me.BlindImgLabel.TabIndex = 0
        Me.BlindImgLabel.Text = "目隠しイメージ："
        '
        'ExtraBackGroundField
        '
        Me.ExtraBackGroundField.Controls.Add(Me.EX_DummyField1)
        Me.ExtraBackGroundField.Controls.Add(Me.ExtraBgImgSetBtn)
        Me.ExtraBackGroundField.Controls.Add(Me.ExtraBgImgTxt)
        Me.ExtraBackGroundField.Controls.Add(Me.ExtraBgImgLabel)
        Me.ExtraBackGroundField.Controls.Add(Me.ExtraBgColorField)
        Me.ExtraBackGroundField.Location = New System.Drawing.Point(9, 59)
        Me.ExtraBackGroundField.Name = "ExtraBackGroundField"
        Me.ExtraBackGroundField.Size = New System.Drawing.Size(244, 92)
        Me.ExtraBackGroundField.TabIndex = 1
        Me.ExtraBackGroundField.TabStop = False
        Me.ExtraBackGroundField.Text = "背景"
        '
        'EX_DummyField1
        '
        Me.EX_DummyField1.Location = New System.Drawing.Point(184, 39)
        Me.EX_DummyField1.Name = "EX_DummyField1"
        Me.EX_DummyField1.Size = New System.Drawing.Size(53, 46)
        Me.EX_DummyField1.TabIndex = 4
        Me.EX_DummyField1.TabStop = False
        '
        'ExtraBgImgSetBtn
        '
        Me.ExtraBgImgSetBtn.Location = New System.Drawing.Point(189, 14)
        Me.ExtraBgImgSetBtn.Name = "ExtraBgImgSetBtn"
        Me.ExtraBgImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.ExtraBgImgSetBtn.TabIndex = 2
        Me.ExtraBgImgSetBtn.Text = "設定..."
        Me.ExtraBgImgSetBtn.UseVisualStyleBackColor = True
        '
        'ExtraBgImgTxt
        '
        Me.ExtraBgImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.ExtraBgImgTxt.Location = New System.Drawing.Point(88, 16)
        Me.ExtraBgImgTxt.Name = "ExtraBgImgTxt"
        Me.ExtraBgImgTxt.ReadOnly = True
        Me.ExtraBgImgTxt.Size = New System.Drawing.Size(95, 19)
        Me.ExtraBgImgTxt.TabIndex = 1
        '
        'ExtraBgImgLabel
        '
        Me.ExtraBgImgLabel.AutoSize = True
        Me.ExtraBgImgLabel.Location = New System.Drawing.Point(10, 19)
        Me.ExtraBgImgLabel.Name = "ExtraBgImgLabel"
        Me.ExtraBgImgLabel.Size = New System.Drawing.Size(72, 12)
        Me.ExtraBgImgLabel.TabIndex = 0
        Me.ExtraBgImgLabel.Text = "背景イメージ："
        '
        'ExtraBgColorField
        '
        Me.ExtraBgColorField.Controls.Add(Me.ExtraBgColorSetBtn)
        Me.ExtraBgColorField.Controls.Add(Me.ExtraBgColorTransparentSetBtn)
        Me.ExtraBgColorField.Controls.Add(Me.ExtraBgColorLabel)
        Me.ExtraBgColorField.Location = New System.Drawing.Point(7, 39)
        Me.ExtraBgColorField.Name = "ExtraBgColorField"
        Me.ExtraBgColorField.Size = New System.Drawing.Size(171, 47)
        Me.ExtraBgColorField.TabIndex = 3
        Me.ExtraBgColorField.TabStop = False
        Me.ExtraBgColorField.Text = "背景色"
        '
        'ExtraBgColorSetBtn
        '
        Me.ExtraBgColorSetBtn.Location = New System.Drawing.Point(63, 16)
        Me.ExtraBgColorSetBtn.Name = "ExtraBgColorSetBtn"
        Me.ExtraBgColorSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.ExtraBgColorSetBtn.TabIndex = 1
        Me.ExtraBgColorSetBtn.Text = "変更..."
        Me.ExtraBgColorSetBtn.UseVisualStyleBackColor = True
        '
        'ExtraBgColorTransparentSetBtn
        '
        Me.ExtraBgColorTransparentSetBtn.Location = New System.Drawing.Point(113, 16)
        Me.ExtraBgColorTransparentSetBtn.Name = "ExtraBgColorTransparentSetBtn"
        Me.ExtraBgColorTransparentSetBtn.Size = New System.Drawing.Size(50, 23)
        Me.ExtraBgColorTransparentSetBtn.TabIndex = 2
        Me.ExtraBgColorTransparentSetBtn.Text = "透過色"
        Me.ExtraBgColorTransparentSetBtn.UseVisualStyleBackColor = True
        '
        'ExtraBgColorLabel
        '
        Me.ExtraBgColorLabel.BackColor = System.Drawing.Color.Transparent
        Me.ExtraBgColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ExtraBgColorLabel.Location = New System.Drawing.Point(8, 20)
        Me.ExtraBgColorLabel.Name = "ExtraBgColorLabel"
        Me.ExtraBgColorLabel.Size = New System.Drawing.Size(50, 16)
        Me.ExtraBgColorLabel.TabIndex = 0
        '
        'ExtraOptionField
        '
        Me.ExtraOptionField.Controls.Add(Me.Thumbnail_MonoEffectCheck)
        Me.ExtraOptionField.Location = New System.Drawing.Point(9, 3)
        Me.ExtraOptionField.Name = "ExtraOptionField"
        Me.ExtraOptionField.Size = New System.Drawing.Size(244, 50)
        Me.ExtraOptionField.TabIndex = 0
        Me.ExtraOptionField.TabStop = False
        Me.ExtraOptionField.Text = "オプション"
        '
        'Thumbnail_MonoEffectCheck
        '
        Me.Thumbnail_MonoEffectCheck.AutoSize = True
        Me.Thumbnail_MonoEffectCheck.Location = New System.Drawing.Point(10, 21)
        Me.Thumbnail_MonoEffectCheck.Name = "Thumbnail_MonoEffectCheck"
        Me.Thumbnail_MonoEffectCheck.Size = New System.Drawing.Size(215, 16)
        Me.Thumbnail_MonoEffectCheck.TabIndex = 0
        Me.Thumbnail_MonoEffectCheck.Text = "未選択のサムネイルをモノトーン表示する"
        Me.Thumbnail_MonoEffectCheck.UseVisualStyleBackColor = True
        '
        'EventEditPage
        '
        Me.EventEditPage.Controls.Add(Me.ScriptField)
        Me.EventEditPage.Controls.Add(Me.LabelField)
        Me.EventEditPage.Location = New System.Drawing.Point(4, 22)
        Me.EventEditPage.Name = "EventEditPage"
        Me.EventEditPage.Size = New System.Drawing.Size(796, 536)
        Me.EventEditPage.TabIndex = 4
        Me.EventEditPage.Text = "イベント作成"
        Me.EventEditPage.UseVisualStyleBackColor = True
        '
        'ScriptField
        '
        Me.ScriptField.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScriptField.BackColor = System.Drawing.Color.Transparent
        Me.ScriptField.Controls.Add(Me.EventPrevField)
        Me.ScriptField.Controls.Add(Me.ScriptSubList)
        Me.ScriptField.Controls.Add(Me.ScriptEditField)
        Me.ScriptField.Controls.Add(Me.ScriptAddField)
        Me.ScriptField.Controls.Add(Me.ScriptList)
        Me.ScriptField.Location = New System.Drawing.Point(226, 5)
        Me.ScriptField.Name = "ScriptField"
        Me.ScriptField.Size = New System.Drawing.Size(567, 528)
        Me.ScriptField.TabIndex = 1
        Me.ScriptField.TabStop = False
        Me.ScriptField.Text = "スクリプト"
    End Sub

End Class
