Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '''<summary>
    ''' デザイナにより必要とされるコード
    '''</summary>
    '''<remarks>
    ''' コード エディタを使用してこのメソッドの内容を変更しないでください。
    '''</remarks>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '追加ボタン関連
        Me.ExtraBtnTopLabel.Size = New System.Drawing.Size(42, 12)
        Me.ExtraBtnTopLabel.TabIndex = 2
        Me.ExtraBtnTopLabel.Text = "Y座標："
        Me.ExtraBtnLeftLabel.AutoSize = True
        Me.ExtraBtnLeftLabel.Location = New System.Drawing.Point(6, 21)
        Me.ExtraBtnLeftLabel.Name = "ExtraBtnLeftLabel"
        Me.ExtraBtnLeftLabel.Size = New System.Drawing.Size(42, 12)
        Me.ExtraBtnLeftLabel.TabIndex = 0
        Me.ExtraBtnLeftLabel.Text = "X座標："
        Me.Ro_ExtraBtnImgSetBtn.Location = New System.Drawing.Point(191, 39)
        Me.Ro_ExtraBtnImgSetBtn.Name = "Ro_ExtraBtnImgSetBtn"
        Me.Ro_ExtraBtnImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.Ro_ExtraBtnImgSetBtn.TabIndex = 5
        Me.Ro_ExtraBtnImgSetBtn.Text = "設定..."
        Me.Ro_ExtraBtnImgSetBtn.UseVisualStyleBackColor = True
        Me.Ro_ExtraBtnImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.Ro_ExtraBtnImgTxt.Location = New System.Drawing.Point(91, 41)
        Me.Ro_ExtraBtnImgTxt.Name = "Ro_ExtraBtnImgTxt"
        Me.Ro_ExtraBtnImgTxt.ReadOnly = True
        Me.Ro_ExtraBtnImgTxt.Size = New System.Drawing.Size(94, 19)
        Me.Ro_ExtraBtnImgTxt.TabIndex = 4
        Me.Ro_ExtraBtnImgLabel.AutoSize = True
        Me.Ro_ExtraBtnImgLabel.Location = New System.Drawing.Point(10, 44)
        Me.Ro_ExtraBtnImgLabel.Name = "Ro_ExtraBtnImgLabel"
        Me.Ro_ExtraBtnImgLabel.Size = New System.Drawing.Size(79, 12)
        Me.Ro_ExtraBtnImgLabel.TabIndex = 3
        Me.Ro_ExtraBtnImgLabel.Text = "ロールオーバー："
        Me.ExtraBtnImgSetBtn.Location = New System.Drawing.Point(191, 15)
        Me.ExtraBtnImgSetBtn.Name = "ExtraBtnImgSetBtn"
        Me.ExtraBtnImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.ExtraBtnImgSetBtn.TabIndex = 2
        Me.ExtraBtnImgSetBtn.Text = "設定..."
        Me.ExtraBtnImgSetBtn.UseVisualStyleBackColor = True
        Me.ExtraBtnImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.ExtraBtnImgTxt.Location = New System.Drawing.Point(91, 18)
        Me.ExtraBtnImgTxt.Name = "ExtraBtnImgTxt"
        Me.ExtraBtnImgTxt.ReadOnly = True
        Me.ExtraBtnImgTxt.Size = New System.Drawing.Size(94, 19)
        Me.ExtraBtnImgTxt.TabIndex = 1
        Me.ExtraBtnImgLabel.AutoSize = True
        Me.ExtraBtnImgLabel.Location = New System.Drawing.Point(10, 21)
        Me.ExtraBtnImgLabel.Name = "ExtraBtnImgLabel"
        Me.ExtraBtnImgLabel.Size = New System.Drawing.Size(75, 12)
        Me.ExtraBtnImgLabel.TabIndex = 0
        Me.ExtraBtnImgLabel.Text = "ボタンイメージ："
        Me.ScreenSettingField.Controls.Add(Me.ScreenSizeField)
        Me.ScreenSettingField.Controls.Add(Me.ScreenRatioField)
        Me.ScreenSettingField.Location = New System.Drawing.Point(9, 1014)
        Me.ScreenSettingField.Name = "ScreenSettingField"
        Me.ScreenSettingField.Size = New System.Drawing.Size(244, 113)
        Me.ScreenSettingField.TabIndex = 6
        Me.ScreenSettingField.TabStop = False
        Me.ScreenSettingField.Text = "画面設定"
        Me.ScreenSizeField.Controls.Add(Me.ScreenSize3)
        Me.ScreenSizeField.Controls.Add(Me.ScreenSize2)
        Me.ScreenSizeField.Controls.Add(Me.ScreenSize1)
        Me.ScreenSizeField.Location = New System.Drawing.Point(91, 18)
        Me.ScreenSizeField.Name = "ScreenSizeField"
        Me.ScreenSizeField.Size = New System.Drawing.Size(146, 89)
        Me.ScreenSizeField.TabIndex = 1
        Me.ScreenSizeField.TabStop = False
        Me.ScreenSizeField.Text = "画面サイズ"
        Me.ScreenSize3.AutoSize = True
        Me.ScreenSize3.Location = New System.Drawing.Point(15, 62)
        Me.ScreenSize3.Name = "ScreenSize3"
        Me.ScreenSize3.Size = New System.Drawing.Size(71, 16)
        Me.ScreenSize3.TabIndex = 2
        Me.ScreenSize3.TabStop = True
        Me.ScreenSize3.Text = "768×768"
        Me.ScreenSize3.UseVisualStyleBackColor = True
        Me.ScreenSize2.AutoSize = True
        Me.ScreenSize2.Location = New System.Drawing.Point(15, 40)
        Me.ScreenSize2.Name = "ScreenSize2"
        Me.ScreenSize2.Size = New System.Drawing.Size(71, 16)
        Me.ScreenSize2.TabIndex = 1
        Me.ScreenSize2.TabStop = True
        Me.ScreenSize2.Text = "600×600"
        Me.ScreenSize2.UseVisualStyleBackColor = True
        Me.ScreenSize1.AutoSize = True
        Me.ScreenSize1.Location = New System.Drawing.Point(15, 18)
        Me.ScreenSize1.Name = "ScreenSize1"
        Me.ScreenSize1.Size = New System.Drawing.Size(71, 16)
        Me.ScreenSize1.TabIndex = 0
        Me.ScreenSize1.TabStop = True
        Me.ScreenSize1.Text = "480×480"
        Me.ScreenSize1.UseVisualStyleBackColor = True
        Me.ScreenRatioField.Controls.Add(Me.ScreenRatio2)
        Me.ScreenRatioField.Controls.Add(Me.ScreenRatio1)
        Me.ScreenRatioField.Location = New System.Drawing.Point(7, 18)
        Me.ScreenRatioField.Name = "ScreenRatioField"
        Me.ScreenRatioField.Size = New System.Drawing.Size(78, 89)
        Me.ScreenRatioField.TabIndex = 0
        Me.ScreenRatioField.TabStop = False
        Me.ScreenRatioField.Text = "縦横比"
        Me.ScreenRatio2.AutoSize = True
        Me.ScreenRatio2.Location = New System.Drawing.Point(18, 40)
        Me.ScreenRatio2.Name = "ScreenRatio2"
        Me.ScreenRatio2.Size = New System.Drawing.Size(41, 16)
        Me.ScreenRatio2.TabIndex = 1
        Me.ScreenRatio2.TabStop = True
        Me.ScreenRatio2.Text = "4：3"
        Me.ScreenRatio2.UseVisualStyleBackColor = True
        Me.ScreenRatio1.AutoSize = True
        Me.ScreenRatio1.Location = New System.Drawing.Point(18, 18)
        Me.ScreenRatio1.Name = "ScreenRatio1"
        Me.ScreenRatio1.Size = New System.Drawing.Size(41, 16)
        Me.ScreenRatio1.TabIndex = 0
        Me.ScreenRatio1.TabStop = True
        Me.ScreenRatio1.Text = "1：1"
        Me.ScreenRatio1.UseVisualStyleBackColor = True
        Me.SoundVolumeField.Controls.Add(Me.VoiceOptCheck)
        Me.SoundVolumeField.Controls.Add(Me.T_DummyField2)
        Me.SoundVolumeField.Controls.Add(Me.Voice_VolControlField)
        Me.SoundVolumeField.Controls.Add(Me.SE_VolControlField)
        Me.SoundVolumeField.Controls.Add(Me.BGM_VolControlField)
        Me.SoundVolumeField.Location = New System.Drawing.Point(9, 772)
        Me.SoundVolumeField.Name = "SoundVolumeField"
        Me.SoundVolumeField.Size = New System.Drawing.Size(244, 156)
        Me.SoundVolumeField.TabIndex = 4
        Me.SoundVolumeField.TabStop = False
        Me.SoundVolumeField.Text = "サウンドボリューム （初期値）"
        Me.VoiceOptCheck.AutoSize = True
        Me.VoiceOptCheck.Location = New System.Drawing.Point(131, 94)
        Me.VoiceOptCheck.Name = "VoiceOptCheck"
        Me.VoiceOptCheck.Size = New System.Drawing.Size(100, 16)
        Me.VoiceOptCheck.TabIndex = 3
        Me.VoiceOptCheck.Text = "音声を使用する"
        Me.VoiceOptCheck.UseVisualStyleBackColor = True
        Me.T_DummyField2.Location = New System.Drawing.Point(126, 111)
        Me.T_DummyField2.Name = "T_DummyField2"
        Me.T_DummyField2.Size = New System.Drawing.Size(111, 38)
        Me.T_DummyField2.TabIndex = 4
        Me.T_DummyField2.TabStop = False
        Me.Voice_VolControlField.Controls.Add(Me.T_PlusLabel3)
        Me.Voice_VolControlField.Controls.Add(Me.T_MinusLabel3)
        Me.Voice_VolControlField.Controls.Add(Me.Voice_VolControl)
        Me.Voice_VolControlField.Enabled = False
        Me.Voice_VolControlField.Location = New System.Drawing.Point(7, 85)
        Me.Voice_VolControlField.Name = "Voice_VolControlField"
        Me.Voice_VolControlField.Size = New System.Drawing.Size(113, 64)
        Me.Voice_VolControlField.TabIndex = 2
        Me.Voice_VolControlField.TabStop = False
        Me.Voice_VolControlField.Text = "音声"
        Me.T_PlusLabel3.AutoSize = True
        Me.T_PlusLabel3.BackColor = System.Drawing.Color.Transparent
        Me.T_PlusLabel3.Location = New System.Drawing.Point(90, 34)
        Me.T_PlusLabel3.Name = "T_PlusLabel3"
        Me.T_PlusLabel3.Size = New System.Drawing.Size(17, 12)
        Me.T_PlusLabel3.TabIndex = 2
        Me.T_PlusLabel3.Text = "＋"
        Me.T_MinusLabel3.AutoSize = True
        Me.T_MinusLabel3.BackColor = System.Drawing.Color.Transparent
        Me.T_MinusLabel3.Location = New System.Drawing.Point(5, 34)
        Me.T_MinusLabel3.Name = "T_MinusLabel3"
        Me.T_MinusLabel3.Size = New System.Drawing.Size(17, 12)
        Me.T_MinusLabel3.TabIndex = 0
        Me.T_MinusLabel3.Text = "－"
        Me.Voice_VolControl.BackColor = System.Drawing.Color.White
        Me.Voice_VolControl.LargeChange = 1
        Me.Voice_VolControl.Location = New System.Drawing.Point(13, 13)
        Me.Voice_VolControl.Name = "Voice_VolControl"
        Me.Voice_VolControl.Size = New System.Drawing.Size(83, 45)
        Me.Voice_VolControl.TabIndex = 1
        Me.Voice_VolControl.Value = 10
        Me.SE_VolControlField.Controls.Add(Me.T_PlusLabel2)
        Me.SE_VolControlField.Controls.Add(Me.T_MinusLabel2)
        Me.SE_VolControlField.Controls.Add(Me.SE_VolControl)
        Me.SE_VolControlField.Location = New System.Drawing.Point(126, 18)
        Me.SE_VolControlField.Name = "SE_VolControlField"
        Me.SE_VolControlField.Size = New System.Drawing.Size(111, 64)
        Me.SE_VolControlField.TabIndex = 1
        Me.SE_VolControlField.TabStop = False
        Me.SE_VolControlField.Text = "効果音"
        Me.T_PlusLabel2.AutoSize = True
        Me.T_PlusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.T_PlusLabel2.Location = New System.Drawing.Point(90, 34)
        Me.T_PlusLabel2.Name = "T_PlusLabel2"
        Me.T_PlusLabel2.Size = New System.Drawing.Size(17, 12)
        Me.T_PlusLabel2.TabIndex = 2
        Me.T_PlusLabel2.Text = "＋"
        Me.T_MinusLabel2.AutoSize = True
        Me.T_MinusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.T_MinusLabel2.Location = New System.Drawing.Point(5, 34)
        Me.T_MinusLabel2.Name = "T_MinusLabel2"
        Me.T_MinusLabel2.Size = New System.Drawing.Size(17, 12)
        Me.T_MinusLabel2.TabIndex = 0
        Me.T_MinusLabel2.Text = "－"
        Me.SE_VolControl.BackColor = System.Drawing.Color.White
        Me.SE_VolControl.LargeChange = 1
        Me.SE_VolControl.Location = New System.Drawing.Point(13, 13)
        Me.SE_VolControl.Name = "SE_VolControl"
        Me.SE_VolControl.Size = New System.Drawing.Size(84, 45)
        Me.SE_VolControl.TabIndex = 1
        Me.SE_VolControl.Value = 10
        Me.BGM_VolControlField.Controls.Add(Me.T_PlusLabel1)
        Me.BGM_VolControlField.Controls.Add(Me.T_MinusLabel1)
        Me.BGM_VolControlField.Controls.Add(Me.BGM_VolControl)
        Me.BGM_VolControlField.Location = New System.Drawing.Point(7, 18)
        Me.BGM_VolControlField.Name = "BGM_VolControlField"
        Me.BGM_VolControlField.Size = New System.Drawing.Size(113, 64)
        Me.BGM_VolControlField.TabIndex = 0
        Me.BGM_VolControlField.TabStop = False
        Me.BGM_VolControlField.Text = "BGM"
        Me.T_PlusLabel1.AutoSize = True
        Me.T_PlusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.T_PlusLabel1.Location = New System.Drawing.Point(90, 34)
        Me.T_PlusLabel1.Name = "T_PlusLabel1"
        Me.T_PlusLabel1.Size = New System.Drawing.Size(17, 12)
        Me.T_PlusLabel1.TabIndex = 2
        Me.T_PlusLabel1.Text = "＋"
        Me.T_MinusLabel1.AutoSize = True
        Me.T_MinusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.T_MinusLabel1.Location = New System.Drawing.Point(5, 34)
        Me.T_MinusLabel1.Name = "T_MinusLabel1"
        Me.T_MinusLabel1.Size = New System.Drawing.Size(17, 12)
        Me.T_MinusLabel1.TabIndex = 0
        Me.T_MinusLabel1.Text = "－"
        Me.BGM_VolControl.BackColor = System.Drawing.Color.White
        Me.BGM_VolControl.LargeChange = 1
        Me.BGM_VolControl.Location = New System.Drawing.Point(13, 13)
        Me.BGM_VolControl.Name = "BGM_VolControl"
        Me.BGM_VolControl.Size = New System.Drawing.Size(83, 45)
        Me.BGM_VolControl.TabIndex = 1
        Me.BGM_VolControl.Value = 10
        Me.ExitBtnField.Controls.Add(Me.ExitBtnSizeField)
        Me.ExitBtnField.Controls.Add(Me.ExitBtnPosField)
        Me.ExitBtnField.Controls.Add(Me.Ro_ExitBtnImgSetBtn)
        Me.ExitBtnField.Controls.Add(Me.Ro_ExitBtnImgTxt)
        Me.ExitBtnField.Controls.Add(Me.Ro_ExitBtnImgLabel)
        Me.ExitBtnField.Controls.Add(Me.ExitBtnImgSetBtn)
        Me.ExitBtnField.Controls.Add(Me.ExitBtnImgTxt)
        Me.ExitBtnField.Controls.Add(Me.ExitBtnImgLabel)
        Me.ExitBtnField.Location = New System.Drawing.Point(9, 478)
        Me.ExitBtnField.Name = "ExitBtnField"
        Me.ExitBtnField.Size = New System.Drawing.Size(244, 141)
        Me.ExitBtnField.TabIndex = 2
        Me.ExitBtnField.TabStop = False
        Me.ExitBtnField.Text = "ゲーム終了ボタン"
        Me.ExitBtnSizeField.Controls.Add(Me.T_InfoLabel1)
        Me.ExitBtnSizeField.Location = New System.Drawing.Point(118, 66)
        Me.ExitBtnSizeField.Name = "ExitBtnSizeField"
        Me.ExitBtnSizeField.Size = New System.Drawing.Size(119, 68)
        Me.ExitBtnSizeField.TabIndex = 7
        Me.ExitBtnSizeField.TabStop = False
        Me.ExitBtnSizeField.Text = "表示サイズ"
        Me.T_InfoLabel1.BackColor = System.Drawing.Color.Transparent
        Me.T_InfoLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.T_InfoLabel1.Location = New System.Drawing.Point(8, 21)
        Me.T_InfoLabel1.Name = "T_InfoLabel1"
        Me.T_InfoLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me.T_InfoLabel1.Size = New System.Drawing.Size(105, 34)
        Me.T_InfoLabel1.TabIndex = 0
        Me.T_InfoLabel1.Text = "ゲーム開始ボタンと共通"
        Me.ExitBtnPosField.Controls.Add(Me.ExitBtnTopTxt)
        Me.ExitBtnPosField.Controls.Add(Me.ExitBtnLeftTxt)
        Me.ExitBtnPosField.Controls.Add(Me.ExitBtnTopLabel)
        Me.ExitBtnPosField.Controls.Add(Me.ExitBtnLeftLabel)
        Me.ExitBtnPosField.Location = New System.Drawing.Point(7, 66)
        Me.ExitBtnPosField.Name = "ExitBtnPosField"
        Me.ExitBtnPosField.Size = New System.Drawing.Size(105, 68)
        Me.ExitBtnPosField.TabIndex = 6
        Me.ExitBtnPosField.TabStop = False
        Me.ExitBtnPosField.Text = "表示位置"
        Me.ExitBtnTopTxt.Location = New System.Drawing.Point(47, 41)
        Me.ExitBtnTopTxt.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.ExitBtnTopTxt.Name = "ExitBtnTopTxt"
        Me.ExitBtnTopTxt.Size = New System.Drawing.Size(48, 19)
        Me.ExitBtnTopTxt.TabIndex = 3
        Me.ExitBtnLeftTxt.Location = New System.Drawing.Point(47, 18)
        Me.ExitBtnLeftTxt.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.ExitBtnLeftTxt.Name = "ExitBtnLeftTxt"
        Me.ExitBtnLeftTxt.Size = New System.Drawing.Size(48, 19)
        Me.ExitBtnLeftTxt.TabIndex = 1
        Me.ExitBtnTopLabel.AutoSize = True
        Me.ExitBtnTopLabel.Location = New System.Drawing.Point(6, 43)
        Me.ExitBtnTopLabel.Name = "ExitBtnTopLabel"
        Me.ExitBtnTopLabel.Size = New System.Drawing.Size(42, 12)
        Me.ExitBtnTopLabel.TabIndex = 2
        Me.ExitBtnTopLabel.Text = "Y座標："
        Me.ExitBtnLeftLabel.AutoSize = True
        Me.ExitBtnLeftLabel.Location = New System.Drawing.Point(6, 21)
        Me.ExitBtnLeftLabel.Name = "ExitBtnLeftLabel"
        Me.ExitBtnLeftLabel.Size = New System.Drawing.Size(42, 12)
        Me.ExitBtnLeftLabel.TabIndex = 0
        Me.ExitBtnLeftLabel.Text = "X座標："
        Me.Ro_ExitBtnImgSetBtn.Location = New System.Drawing.Point(191, 39)
        Me.Ro_ExitBtnImgSetBtn.Name = "Ro_ExitBtnImgSetBtn"
        Me.Ro_ExitBtnImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.Ro_ExitBtnImgSetBtn.TabIndex = 5
        Me.Ro_ExitBtnImgSetBtn.Text = "設定..."
        Me.Ro_ExitBtnImgSetBtn.UseVisualStyleBackColor = True
        Me.Ro_ExitBtnImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.Ro_ExitBtnImgTxt.Location = New System.Drawing.Point(91, 41)
        Me.Ro_ExitBtnImgTxt.Name = "Ro_ExitBtnImgTxt"
        Me.Ro_ExitBtnImgTxt.ReadOnly = True
        Me.Ro_ExitBtnImgTxt.Size = New System.Drawing.Size(94, 19)
        Me.Ro_ExitBtnImgTxt.TabIndex = 4
        Me.Ro_ExitBtnImgLabel.AutoSize = True
        Me.Ro_ExitBtnImgLabel.Location = New System.Drawing.Point(10, 44)
        Me.Ro_ExitBtnImgLabel.Name = "Ro_ExitBtnImgLabel"
        Me.Ro_ExitBtnImgLabel.Size = New System.Drawing.Size(79, 12)
        Me.Ro_ExitBtnImgLabel.TabIndex = 3
        Me.Ro_ExitBtnImgLabel.Text = "ロールオーバー："
        Me.ExitBtnImgSetBtn.Location = New System.Drawing.Point(191, 15)
        Me.ExitBtnImgSetBtn.Name = "ExitBtnImgSetBtn"
        Me.ExitBtnImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.ExitBtnImgSetBtn.TabIndex = 2
        Me.ExitBtnImgSetBtn.Text = "設定..."
        Me.ExitBtnImgSetBtn.UseVisualStyleBackColor = True
        Me.ExitBtnImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.ExitBtnImgTxt.Location = New System.Drawing.Point(91, 18)
        Me.ExitBtnImgTxt.Name = "ExitBtnImgTxt"
        Me.ExitBtnImgTxt.ReadOnly = True
        Me.ExitBtnImgTxt.Size = New System.Drawing.Size(94, 19)
        Me.ExitBtnImgTxt.TabIndex = 1
        Me.ExitBtnImgLabel.AutoSize = True
        Me.ExitBtnImgLabel.Location = New System.Drawing.Point(10, 21)
        Me.ExitBtnImgLabel.Name = "ExitBtnImgLabel"
        Me.ExitBtnImgLabel.Size = New System.Drawing.Size(75, 12)
        Me.ExitBtnImgLabel.TabIndex = 0
        Me.ExitBtnImgLabel.Text = "ボタンイメージ："
        Me.StartBtnField.Controls.Add(Me.StartBtnSizeField)
        Me.StartBtnField.Controls.Add(Me.StartBtnPosField)
        Me.StartBtnField.Controls.Add(Me.Ro_StartBtnImgSetBtn)
        Me.StartBtnField.Controls.Add(Me.Ro_StartBtnImgTxt)
        Me.StartBtnField.Controls.Add(Me.Ro_StartBtnImgLabel)
        Me.StartBtnField.Controls.Add(Me.StartBtnImgSetBtn)
        Me.StartBtnField.Controls.Add(Me.StartBtnImgTxt)
        Me.StartBtnField.Controls.Add(Me.StartBtnImgLabel)
        Me.StartBtnField.Location = New System.Drawing.Point(9, 331)
        Me.StartBtnField.Name = "StartBtnField"
        Me.StartBtnField.Size = New System.Drawing.Size(244, 141)
        Me.StartBtnField.TabIndex = 1
        Me.StartBtnField.TabStop = False
        Me.StartBtnField.Text = "ゲーム開始ボタン"
        Me.StartBtnSizeField.Controls.Add(Me.T_BtnHeightTxt)
        Me.StartBtnSizeField.Controls.Add(Me.T_BtnWidthTxt)
        Me.StartBtnSizeField.Controls.Add(Me.T_BtnHeightLabel)
        Me.StartBtnSizeField.Controls.Add(Me.T_BtnWidthLabel)
        Me.StartBtnSizeField.Location = New System.Drawing.Point(118, 66)
        Me.StartBtnSizeField.Name = "StartBtnSizeField"
        Me.StartBtnSizeField.Size = New System.Drawing.Size(119, 68)
        Me.StartBtnSizeField.TabIndex = 7
        Me.StartBtnSizeField.TabStop = False
        Me.StartBtnSizeField.Text = "表示サイズ"
        Me.T_BtnHeightTxt.Location = New System.Drawing.Point(47, 41)
        Me.T_BtnHeightTxt.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.T_BtnHeightTxt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.T_BtnHeightTxt.Name = "T_BtnHeightTxt"
        Me.T_BtnHeightTxt.Size = New System.Drawing.Size(48, 19)
        Me.T_BtnHeightTxt.TabIndex = 3
        Me.T_BtnHeightTxt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.T_BtnWidthTxt.Location = New System.Drawing.Point(47, 18)
        Me.T_BtnWidthTxt.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.T_BtnWidthTxt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.T_BtnWidthTxt.Name = "T_BtnWidthTxt"
        Me.T_BtnWidthTxt.Size = New System.Drawing.Size(48, 19)
        Me.T_BtnWidthTxt.TabIndex = 1
        Me.T_BtnWidthTxt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.T_BtnHeightLabel.AutoSize = True
        Me.T_BtnHeightLabel.Location = New System.Drawing.Point(11, 43)
        Me.T_BtnHeightLabel.Name = "T_BtnHeightLabel"
        Me.T_BtnHeightLabel.Size = New System.Drawing.Size(31, 12)
        Me.T_BtnHeightLabel.TabIndex = 2
        Me.T_BtnHeightLabel.Text = "高さ："
        Me.T_BtnWidthLabel.AutoSize = True
        Me.T_BtnWidthLabel.Location = New System.Drawing.Point(8, 21)
        Me.T_BtnWidthLabel.Name = "T_BtnWidthLabel"
        Me.T_BtnWidthLabel.Size = New System.Drawing.Size(35, 12)
        Me.T_BtnWidthLabel.TabIndex = 0
        Me.T_BtnWidthLabel.Text = "横幅："
        Me.StartBtnPosField.Controls.Add(Me.StartBtnLeftTxt)
        Me.StartBtnPosField.Controls.Add(Me.StartBtnTopTxt)
        Me.StartBtnPosField.Controls.Add(Me.StartBtnTopLabel)
        Me.StartBtnPosField.Controls.Add(Me.StartBtnLeftLabel)
        Me.StartBtnPosField.Location = New System.Drawing.Point(7, 66)
        Me.StartBtnPosField.Name = "StartBtnPosField"
        Me.StartBtnPosField.Size = New System.Drawing.Size(105, 68)
        Me.StartBtnPosField.TabIndex = 6
        Me.StartBtnPosField.TabStop = False
        Me.StartBtnPosField.Text = "表示位置"
        Me.StartBtnLeftTxt.Location = New System.Drawing.Point(47, 18)
        Me.StartBtnLeftTxt.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.StartBtnLeftTxt.Name = "StartBtnLeftTxt"
        Me.StartBtnLeftTxt.Size = New System.Drawing.Size(48, 19)
        Me.StartBtnLeftTxt.TabIndex = 1
        Me.StartBtnTopTxt.Location = New System.Drawing.Point(47, 41)
        Me.StartBtnTopTxt.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.StartBtnTopTxt.Name = "StartBtnTopTxt"
        Me.StartBtnTopTxt.Size = New System.Drawing.Size(48, 19)
        Me.StartBtnTopTxt.TabIndex = 3
        Me.StartBtnTopLabel.AutoSize = True
        Me.StartBtnTopLabel.Location = New System.Drawing.Point(6, 43)
        Me.StartBtnTopLabel.Name = "StartBtnTopLabel"
        Me.StartBtnTopLabel.Size = New System.Drawing.Size(42, 12)
        Me.StartBtnTopLabel.TabIndex = 2
        Me.StartBtnTopLabel.Text = "Y座標："
        Me.StartBtnLeftLabel.AutoSize = True
        Me.StartBtnLeftLabel.Location = New System.Drawing.Point(6, 21)
        Me.StartBtnLeftLabel.Name = "StartBtnLeftLabel"
        Me.StartBtnLeftLabel.Size = New System.Drawing.Size(42, 12)
        Me.StartBtnLeftLabel.TabIndex = 0
        Me.StartBtnLeftLabel.Text = "X座標："
        Me.Ro_StartBtnImgSetBtn.Location = New System.Drawing.Point(191, 39)
        Me.Ro_StartBtnImgSetBtn.Name = "Ro_StartBtnImgSetBtn"
        Me.Ro_StartBtnImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.Ro_StartBtnImgSetBtn.TabIndex = 5
        Me.Ro_StartBtnImgSetBtn.Text = "設定..."
        Me.Ro_StartBtnImgSetBtn.UseVisualStyleBackColor = True
        Me.Ro_StartBtnImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.Ro_StartBtnImgTxt.Location = New System.Drawing.Point(91, 41)
        Me.Ro_StartBtnImgTxt.Name = "Ro_StartBtnImgTxt"
        Me.Ro_StartBtnImgTxt.ReadOnly = True
        Me.Ro_StartBtnImgTxt.Size = New System.Drawing.Size(94, 19)
        Me.Ro_StartBtnImgTxt.TabIndex = 4
        Me.Ro_StartBtnImgLabel.AutoSize = True
        Me.Ro_StartBtnImgLabel.Location = New System.Drawing.Point(10, 44)
        Me.Ro_StartBtnImgLabel.Name = "Ro_StartBtnImgLabel"
        Me.Ro_StartBtnImgLabel.Size = New System.Drawing.Size(79, 12)
        Me.Ro_StartBtnImgLabel.TabIndex = 3
        Me.Ro_StartBtnImgLabel.Text = "ロールオーバー："
        Me.StartBtnImgSetBtn.Location = New System.Drawing.Point(191, 15)
        Me.StartBtnImgSetBtn.Name = "StartBtnImgSetBtn"
        Me.StartBtnImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.StartBtnImgSetBtn.TabIndex = 2
        Me.StartBtnImgSetBtn.Text = "設定..."
        Me.StartBtnImgSetBtn.UseVisualStyleBackColor = True
        Me.StartBtnImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.StartBtnImgTxt.Location = New System.Drawing.Point(91, 18)
        Me.StartBtnImgTxt.Name = "StartBtnImgTxt"
        Me.StartBtnImgTxt.ReadOnly = True
        Me.StartBtnImgTxt.Size = New System.Drawing.Size(94, 19)
        Me.StartBtnImgTxt.TabIndex = 1
        Me.StartBtnImgLabel.AutoSize = True
        Me.StartBtnImgLabel.Location = New System.Drawing.Point(10, 21)
        Me.StartBtnImgLabel.Name = "StartBtnImgLabel"
        Me.StartBtnImgLabel.Size = New System.Drawing.Size(75, 12)
        Me.StartBtnImgLabel.TabIndex = 0
        Me.StartBtnImgLabel.Text = "ボタンイメージ："
        Me.T_BasicInfoField.Controls.Add(Me.ExtraModeField)
        Me.T_BasicInfoField.Controls.Add(Me.PRImgSetBtn)
        Me.T_BasicInfoField.Controls.Add(Me.PRImgTxt)
        Me.T_BasicInfoField.Controls.Add(Me.PRImgLabel)
        Me.T_BasicInfoField.Controls.Add(Me.TittleSESetBtn)
        Me.T_BasicInfoField.Controls.Add(Me.TittleSETxt)
        Me.T_BasicInfoField.Controls.Add(Me.TittleSELabel)
        Me.T_BasicInfoField.Controls.Add(Me.TittleBGMSetBtn)
        Me.T_BasicInfoField.Controls.Add(Me.TittleBGMTxt)
        Me.T_BasicInfoField.Controls.Add(Me.TittleBGMLabel)
        Me.T_BasicInfoField.Controls.Add(Me.TittleImgSetBtn)
        Me.T_BasicInfoField.Controls.Add(Me.TittleImgTxt)
        Me.T_BasicInfoField.Controls.Add(Me.TittleImgLabel)
        Me.T_BasicInfoField.Controls.Add(Me.T_DummyField1)
        Me.T_BasicInfoField.Controls.Add(Me.IconField)
        Me.T_BasicInfoField.Controls.Add(Me.GameTittleTxt)
        Me.T_BasicInfoField.Controls.Add(Me.GameTittleLabel)
        Me.T_BasicInfoField.Location = New System.Drawing.Point(9, 3)
        Me.T_BasicInfoField.Name = "T_BasicInfoField"
        Me.T_BasicInfoField.Size = New System.Drawing.Size(244, 322)
        Me.T_BasicInfoField.TabIndex = 0
        Me.T_BasicInfoField.TabStop = False
        Me.T_BasicInfoField.Text = "ゲーム基本情報"
        Me.ExtraModeField.Controls.Add(Me.ExtraMode3)
        Me.ExtraModeField.Controls.Add(Me.ExtraMode2)
        Me.ExtraModeField.Controls.Add(Me.ExtraMode1)
        Me.ExtraModeField.Location = New System.Drawing.Point(7, 228)
        Me.ExtraModeField.Name = "ExtraModeField"
        Me.ExtraModeField.Size = New System.Drawing.Size(230, 88)
        Me.ExtraModeField.TabIndex = 18
        Me.ExtraModeField.TabStop = False
        Me.ExtraModeField.Text = "おまけ（アルバム）設定"
        Me.ExtraMode3.AutoSize = True
        Me.ExtraMode3.Location = New System.Drawing.Point(11, 62)
        Me.ExtraMode3.Name = "ExtraMode3"
        Me.ExtraMode3.Size = New System.Drawing.Size(179, 16)
        Me.ExtraMode3.TabIndex = 2
        Me.ExtraMode3.TabStop = True
        Me.ExtraMode3.Text = "常時おまけ（アルバム）を設定する"
        Me.ExtraMode3.UseVisualStyleBackColor = True
        Me.ExtraMode2.AutoSize = True
        Me.ExtraMode2.Location = New System.Drawing.Point(11, 40)
        Me.ExtraMode2.Name = "ExtraMode2"
        Me.ExtraMode2.Size = New System.Drawing.Size(200, 16)
        Me.ExtraMode2.TabIndex = 1
        Me.ExtraMode2.TabStop = True
        Me.ExtraMode2.Text = "クリア後におまけ（アルバム）を設定する"
        Me.ExtraMode2.UseVisualStyleBackColor = True
        Me.ExtraMode1.AutoSize = True
        Me.ExtraMode1.Location = New System.Drawing.Point(11, 18)
        Me.ExtraMode1.Name = "ExtraMode1"
        Me.ExtraMode1.Size = New System.Drawing.Size(59, 16)
        Me.ExtraMode1.TabIndex = 0
        Me.ExtraMode1.TabStop = True
        Me.ExtraMode1.Text = "未設定"
        Me.ExtraMode1.UseVisualStyleBackColor = True
        Me.PRImgSetBtn.Location = New System.Drawing.Point(191, 144)
        Me.PRImgSetBtn.Name = "PRImgSetBtn"
        Me.PRImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.PRImgSetBtn.TabIndex = 9
        Me.PRImgSetBtn.Text = "設定..."
        Me.PRImgSetBtn.UseVisualStyleBackColor = True
        Me.PRImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.PRImgTxt.Location = New System.Drawing.Point(109, 147)
        Me.PRImgTxt.Name = "PRImgTxt"
        Me.PRImgTxt.ReadOnly = True
        Me.PRImgTxt.Size = New System.Drawing.Size(76, 19)
        Me.PRImgTxt.TabIndex = 8
        Me.PRImgLabel.AutoSize = True
        Me.PRImgLabel.Location = New System.Drawing.Point(10, 150)
        Me.PRImgLabel.Name = "PRImgLabel"
        Me.PRImgLabel.Size = New System.Drawing.Size(97, 12)
        Me.PRImgLabel.TabIndex = 7
        Me.PRImgLabel.Text = "タイトル表示前PR："
        Me.TittleSESetBtn.Location = New System.Drawing.Point(191, 195)
        Me.TittleSESetBtn.Name = "TittleSESetBtn"
        Me.TittleSESetBtn.Size = New System.Drawing.Size(47, 23)
        Me.TittleSESetBtn.TabIndex = 15
        Me.TittleSESetBtn.Text = "設定..."
        Me.TittleSESetBtn.UseVisualStyleBackColor = True
        Me.TittleSETxt.BackColor = System.Drawing.SystemColors.Window
        Me.TittleSETxt.Location = New System.Drawing.Point(109, 197)
        Me.TittleSETxt.Name = "TittleSETxt"
        Me.TittleSETxt.ReadOnly = True
        Me.TittleSETxt.Size = New System.Drawing.Size(76, 19)
        Me.TittleSETxt.TabIndex = 14
        Me.TittleSELabel.AutoSize = True
        Me.TittleSELabel.Location = New System.Drawing.Point(10, 200)
        Me.TittleSELabel.Name = "TittleSELabel"
        Me.TittleSELabel.Size = New System.Drawing.Size(89, 12)
        Me.TittleSELabel.TabIndex = 13
        Me.TittleSELabel.Text = "効果音（クリック）："
        Me.TittleBGMSetBtn.Location = New System.Drawing.Point(191, 170)
        Me.TittleBGMSetBtn.Name = "TittleBGMSetBtn"
        Me.TittleBGMSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.TittleBGMSetBtn.TabIndex = 12
        Me.TittleBGMSetBtn.Text = "設定..."
        Me.TittleBGMSetBtn.UseVisualStyleBackColor = True
        Me.TittleBGMTxt.BackColor = System.Drawing.SystemColors.Window
        Me.TittleBGMTxt.Location = New System.Drawing.Point(109, 172)
        Me.TittleBGMTxt.Name = "TittleBGMTxt"
        Me.TittleBGMTxt.ReadOnly = True
        Me.TittleBGMTxt.Size = New System.Drawing.Size(76, 19)
        Me.TittleBGMTxt.TabIndex = 11
        Me.TittleBGMLabel.AutoSize = True
        Me.TittleBGMLabel.Location = New System.Drawing.Point(10, 175)
        Me.TittleBGMLabel.Name = "TittleBGMLabel"
        Me.TittleBGMLabel.Size = New System.Drawing.Size(36, 12)
        Me.TittleBGMLabel.TabIndex = 10
        Me.TittleBGMLabel.Text = "BGM："
        Me.TittleImgSetBtn.Location = New System.Drawing.Point(191, 119)
        Me.TittleImgSetBtn.Name = "TittleImgSetBtn"
        Me.TittleImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.TittleImgSetBtn.TabIndex = 6
        Me.TittleImgSetBtn.Text = "設定..."
        Me.TittleImgSetBtn.UseVisualStyleBackColor = True
        Me.TittleImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.TittleImgTxt.Location = New System.Drawing.Point(109, 122)
        Me.TittleImgTxt.Name = "TittleImgTxt"
        Me.TittleImgTxt.ReadOnly = True
        Me.TittleImgTxt.Size = New System.Drawing.Size(76, 19)
        Me.TittleImgTxt.TabIndex = 5
        Me.TittleImgLabel.AutoSize = True
        Me.TittleImgLabel.Location = New System.Drawing.Point(10, 125)
        Me.TittleImgLabel.Name = "TittleImgLabel"
        Me.TittleImgLabel.Size = New System.Drawing.Size(93, 12)
        Me.TittleImgLabel.TabIndex = 4
        Me.TittleImgLabel.Text = "タイトルグラフィック："
        Me.T_DummyField1.Location = New System.Drawing.Point(129, 56)
        Me.T_DummyField1.Name = "T_DummyField1"
        Me.T_DummyField1.Size = New System.Drawing.Size(108, 57)
        Me.T_DummyField1.TabIndex = 3
        Me.T_DummyField1.TabStop = False
        Me.IconField.Controls.Add(Me.IconPic)
        Me.IconField.Controls.Add(Me.IconSetBtn)
        Me.IconField.Location = New System.Drawing.Point(7, 56)
        Me.IconField.Name = "IconField"
        Me.IconField.Size = New System.Drawing.Size(116, 57)
        Me.IconField.TabIndex = 2
        Me.IconField.TabStop = False
        Me.IconField.Text = "アイコン"
        Me.IconPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IconPic.Location = New System.Drawing.Point(21, 18)
        Me.IconPic.Name = "IconPic"
        Me.IconPic.Size = New System.Drawing.Size(32, 32)
        Me.IconPic.TabIndex = 9
        Me.IconPic.TabStop = False
        Me.IconSetBtn.Location = New System.Drawing.Point(59, 27)
        Me.IconSetBtn.Name = "IconSetBtn"
        Me.IconSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.IconSetBtn.TabIndex = 0
        Me.IconSetBtn.Text = "設定..."
        Me.IconSetBtn.UseVisualStyleBackColor = True
        Me.GameTittleTxt.Location = New System.Drawing.Point(7, 31)
        Me.GameTittleTxt.Name = "GameTittleTxt"
        Me.GameTittleTxt.Size = New System.Drawing.Size(230, 19)
        Me.GameTittleTxt.TabIndex = 1
        Me.GameTittleLabel.AutoSize = True
        Me.GameTittleLabel.Location = New System.Drawing.Point(14, 16)
        Me.GameTittleLabel.Name = "GameTittleLabel"
        Me.GameTittleLabel.Size = New System.Drawing.Size(58, 12)
        Me.GameTittleLabel.TabIndex = 0
        Me.GameTittleLabel.Text = "タイトル名："
        Me.MainFormPage.Controls.Add(Me.MC_SplitContainer)
        Me.MainFormPage.Location = New System.Drawing.Point(4, 22)
        Me.MainFormPage.Name = "MainFormPage"
        Me.MainFormPage.Size = New System.Drawing.Size(796, 536)
        Me.MainFormPage.TabIndex = 11
        Me.MainFormPage.Text = "ゲーム画面"
        Me.MainFormPage.UseVisualStyleBackColor = True
        '
        'MC_SplitContainer
        '
        Me.MC_SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MC_SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.MC_SplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.MC_SplitContainer.Name = "MC_SplitContainer"
        '
        'MC_SplitContainer.Panel1
        '
        Me.MC_SplitContainer.Panel1.Controls.Add(Me.MC_ImageField)
        '
        'MC_SplitContainer.Panel2
        '
        Me.MC_SplitContainer.Panel2.Controls.Add(Me.MC_PropertyField)
        Me.MC_SplitContainer.Size = New System.Drawing.Size(796, 536)
        Me.MC_SplitContainer.SplitterDistance = 506
        Me.MC_SplitContainer.TabIndex = 0
        '
        'MC_ImageField
        '
        Me.MC_ImageField.Controls.Add(Me.MC_ImgFieldPanel)
        Me.MC_ImageField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MC_ImageField.Location = New System.Drawing.Point(0, 0)
        Me.MC_ImageField.Name = "MC_ImageField"
        Me.MC_ImageField.Size = New System.Drawing.Size(506, 536)
        Me.MC_ImageField.TabIndex = 0
        Me.MC_ImageField.TabStop = False
        Me.MC_ImageField.Text = "イメージ"
        '
        'MC_ImgFieldPanel
        '
        Me.MC_ImgFieldPanel.AutoScroll = True
        Me.MC_ImgFieldPanel.Controls.Add(Me.MC_ImagePanel)
        Me.MC_ImgFieldPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MC_ImgFieldPanel.Location = New System.Drawing.Point(3, 15)
        Me.MC_ImgFieldPanel.Name = "MC_ImgFieldPanel"
        Me.MC_ImgFieldPanel.Size = New System.Drawing.Size(500, 518)
        Me.MC_ImgFieldPanel.TabIndex = 0
        '
        'MC_ImagePanel
        '
        Me.MC_ImagePanel.AutoScroll = True
        Me.MC_ImagePanel.BackColor = System.Drawing.SystemColors.Control
        Me.MC_ImagePanel.Controls.Add(Me.MsgWndPic)
        Me.MC_ImagePanel.Controls.Add(Me.MW_FramePic)
        Me.MC_ImagePanel.Controls.Add(Me.FacePic)
        Me.MC_ImagePanel.Controls.Add(Me.MainPic)
        Me.MC_ImagePanel.Location = New System.Drawing.Point(10, 6)
        Me.MC_ImagePanel.Name = "MC_ImagePanel"
        Me.MC_ImagePanel.Size = New System.Drawing.Size(480, 480)
        Me.MC_ImagePanel.TabIndex = 0
        '
        'MsgWndPic
        '
        Me.MsgWndPic.BackColor = System.Drawing.Color.Transparent
        Me.MsgWndPic.Location = New System.Drawing.Point(12, 383)
        Me.MsgWndPic.Name = "MsgWndPic"
        Me.MsgWndPic.Size = New System.Drawing.Size(363, 85)
        Me.MsgWndPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MsgWndPic.TabIndex = 82
        Me.MsgWndPic.TabStop = False
        '
        'MW_FramePic
        '
        Me.MW_FramePic.BackColor = System.Drawing.Color.Transparent
        Me.MW_FramePic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MW_FramePic.Location = New System.Drawing.Point(12, 383)
        Me.MW_FramePic.Name = "MW_FramePic"
        Me.MW_FramePic.Size = New System.Drawing.Size(363, 85)
        Me.MW_FramePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MW_FramePic.TabIndex = 119
        Me.MW_FramePic.TabStop = False
        Me.MW_FramePic.Visible = False
        '
        'FacePic
        '
        Me.FacePic.BackColor = System.Drawing.Color.Transparent
        Me.FacePic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FacePic.Location = New System.Drawing.Point(383, 383)
        Me.FacePic.Name = "FacePic"
        Me.FacePic.Size = New System.Drawing.Size(85, 85)
        Me.FacePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FacePic.TabIndex = 83
        Me.FacePic.TabStop = False
        '
        'MainPic
        '
        Me.MainPic.BackColor = System.Drawing.Color.Transparent
        Me.MainPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainPic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPic.Location = New System.Drawing.Point(0, 0)
        Me.MainPic.Name = "MainPic"
        Me.MainPic.Size = New System.Drawing.Size(480, 480)
        Me.MainPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MainPic.TabIndex = 118
        Me.MainPic.TabStop = False
        '
        'MC_PropertyField
        '
        Me.MC_PropertyField.Controls.Add(Me.MC_PropertyPanel)
        Me.MC_PropertyField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MC_PropertyField.Location = New System.Drawing.Point(0, 0)
        Me.MC_PropertyField.Name = "MC_PropertyField"
        Me.MC_PropertyField.Size = New System.Drawing.Size(286, 536)
        Me.MC_PropertyField.TabIndex = 0
        Me.MC_PropertyField.TabStop = False
        Me.MC_PropertyField.Text = "プロパティ"
        '
        'MC_PropertyPanel
        '
        Me.MC_PropertyPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MC_PropertyPanel.AutoScroll = True
        Me.MC_PropertyPanel.Controls.Add(Me.MC_SEField)
        Me.MC_PropertyPanel.Controls.Add(Me.MC_DummyField3)
        Me.MC_PropertyPanel.Controls.Add(Me.StandImgSizeField)
        Me.MC_PropertyPanel.Controls.Add(Me.MC_OptionField)
        Me.MC_PropertyPanel.Controls.Add(Me.MsgWndField)
        Me.MC_PropertyPanel.Location = New System.Drawing.Point(3, 15)
        Me.MC_PropertyPanel.Name = "MC_PropertyPanel"
        Me.MC_PropertyPanel.Size = New System.Drawing.Size(273, 518)
        Me.MC_PropertyPanel.TabIndex = 0
        '
        'MC_SEField
        '
        Me.MC_SEField.Controls.Add(Me.ClickSESetBtn)
        Me.MC_SEField.Controls.Add(Me.ClickSETxt)
        Me.MC_SEField.Controls.Add(Me.ClickSELabel)
        Me.MC_SEField.Location = New System.Drawing.Point(9, 420)
        Me.MC_SEField.Name = "MC_SEField"
        Me.MC_SEField.Size = New System.Drawing.Size(244, 49)
        Me.MC_SEField.TabIndex = 4
        Me.MC_SEField.TabStop = False
        Me.MC_SEField.Text = "効果音"
        '
        'ClickSESetBtn
        '
        Me.ClickSESetBtn.Location = New System.Drawing.Point(187, 15)
        Me.ClickSESetBtn.Name = "ClickSESetBtn"
        Me.ClickSESetBtn.Size = New System.Drawing.Size(47, 23)
        Me.ClickSESetBtn.TabIndex = 2
        Me.ClickSESetBtn.Text = "設定..."
        Me.ClickSESetBtn.UseVisualStyleBackColor = True
        '
        'ClickSETxt
        '
        Me.ClickSETxt.BackColor = System.Drawing.SystemColors.Window
        Me.ClickSETxt.Location = New System.Drawing.Point(91, 18)
        Me.ClickSETxt.Name = "ClickSETxt"
        Me.ClickSETxt.ReadOnly = True
        Me.ClickSETxt.Size = New System.Drawing.Size(90, 19)
        Me.ClickSETxt.TabIndex = 1
        '
        'ClickSELabel
        '
        Me.ClickSELabel.AutoSize = True
        Me.ClickSELabel.Location = New System.Drawing.Point(10, 21)
        Me.ClickSELabel.Name = "ClickSELabel"
        Me.ClickSELabel.Size = New System.Drawing.Size(77, 12)
        Me.ClickSELabel.TabIndex = 0
        Me.ClickSELabel.Text = "選択肢クリック："
        '
        'MC_DummyField3
        '
        Me.MC_DummyField3.Location = New System.Drawing.Point(205, 364)
        Me.MC_DummyField3.Name = "MC_DummyField3"
        Me.MC_DummyField3.Size = New System.Drawing.Size(48, 50)
        Me.MC_DummyField3.TabIndex = 3
        Me.MC_DummyField3.TabStop = False
        '
        'StandImgSizeField
        '
        Me.StandImgSizeField.Controls.Add(Me.StandImgHeightTxt)
        Me.StandImgSizeField.Controls.Add(Me.StandImgWidthTxt)
        Me.StandImgSizeField.Controls.Add(Me.StandImgHeightLabel)
        Me.StandImgSizeField.Controls.Add(Me.StandImgWidthLabel)
        Me.StandImgSizeField.Location = New System.Drawing.Point(9, 364)
        Me.StandImgSizeField.Name = "StandImgSizeField"
        Me.StandImgSizeField.Size = New System.Drawing.Size(190, 50)
        Me.StandImgSizeField.TabIndex = 2
        Me.StandImgSizeField.TabStop = False
        Me.StandImgSizeField.Text = "立ち絵サイズ"
        '
        'StandImgHeightTxt
        '
        Me.StandImgHeightTxt.Location = New System.Drawing.Point(133, 20)
        Me.StandImgHeightTxt.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.StandImgHeightTxt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.StandImgHeightTxt.Name = "StandImgHeightTxt"
        Me.StandImgHeightTxt.Size = New System.Drawing.Size(48, 19)
        Me.StandImgHeightTxt.TabIndex = 3
        Me.StandImgHeightTxt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'StandImgWidthTxt
        '
        Me.StandImgWidthTxt.Location = New System.Drawing.Point(44, 20)
        Me.StandImgWidthTxt.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.StandImgWidthTxt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.StandImgWidthTxt.Name = "StandImgWidthTxt"
        Me.StandImgWidthTxt.Size = New System.Drawing.Size(48, 19)
    End Sub

End Class
