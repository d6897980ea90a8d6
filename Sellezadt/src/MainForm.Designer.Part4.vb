Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        '
        'EventPrevField
        '
        Me.EventPrevField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EventPrevField.Controls.Add(Me.EventExitPosField)
        Me.EventPrevField.Controls.Add(Me.EventStartPosField)
        Me.EventPrevField.Controls.Add(Me.EventPrevBtn)
        Me.EventPrevField.Location = New System.Drawing.Point(359, 184)
        Me.EventPrevField.Name = "EventPrevField"
        Me.EventPrevField.Size = New System.Drawing.Size(200, 222)
        Me.EventPrevField.TabIndex = 4
        Me.EventPrevField.TabStop = False
        Me.EventPrevField.Text = "イベントプレビュー"
        '
        'EventExitPosField
        '
        Me.EventExitPosField.Controls.Add(Me.EventExitPos2)
        Me.EventExitPosField.Controls.Add(Me.EventExitPos1)
        Me.EventExitPosField.Location = New System.Drawing.Point(6, 112)
        Me.EventExitPosField.Name = "EventExitPosField"
        Me.EventExitPosField.Size = New System.Drawing.Size(188, 65)
        Me.EventExitPosField.TabIndex = 1
        Me.EventExitPosField.TabStop = False
        Me.EventExitPosField.Text = "終了位置"
        '
        'EventExitPos2
        '
        Me.EventExitPos2.AutoSize = True
        Me.EventExitPos2.Location = New System.Drawing.Point(15, 40)
        Me.EventExitPos2.Name = "EventExitPos2"
        Me.EventExitPos2.Size = New System.Drawing.Size(151, 16)
        Me.EventExitPos2.TabIndex = 1
        Me.EventExitPos2.TabStop = True
        Me.EventExitPos2.Text = "処理停止 ※おまけ用 まで"
        Me.EventExitPos2.UseVisualStyleBackColor = True
        '
        'EventExitPos1
        '
        Me.EventExitPos1.AutoSize = True
        Me.EventExitPos1.Location = New System.Drawing.Point(15, 18)
        Me.EventExitPos1.Name = "EventExitPos1"
        Me.EventExitPos1.Size = New System.Drawing.Size(66, 16)
        Me.EventExitPos1.TabIndex = 0
        Me.EventExitPos1.TabStop = True
        Me.EventExitPos1.Text = "最後まで"
        Me.EventExitPos1.UseVisualStyleBackColor = True
        '
        'EventStartPosField
        '
        Me.EventStartPosField.Controls.Add(Me.EventStartPos3)
        Me.EventStartPosField.Controls.Add(Me.EventStartPos2)
        Me.EventStartPosField.Controls.Add(Me.EventStartPos1)
        Me.EventStartPosField.Location = New System.Drawing.Point(6, 19)
        Me.EventStartPosField.Name = "EventStartPosField"
        Me.EventStartPosField.Size = New System.Drawing.Size(188, 87)
        Me.EventStartPosField.TabIndex = 0
        Me.EventStartPosField.TabStop = False
        Me.EventStartPosField.Text = "開始位置"
        '
        'EventStartPos3
        '
        Me.EventStartPos3.AutoSize = True
        Me.EventStartPos3.Location = New System.Drawing.Point(15, 62)
        Me.EventStartPos3.Name = "EventStartPos3"
        Me.EventStartPos3.Size = New System.Drawing.Size(168, 16)
        Me.EventStartPos3.TabIndex = 2
        Me.EventStartPos3.TabStop = True
        Me.EventStartPos3.Text = "選択ラベルの指定スクリプトから"
        Me.EventStartPos3.UseVisualStyleBackColor = True
        '
        'EventStartPos2
        '
        Me.EventStartPos2.AutoSize = True
        Me.EventStartPos2.Location = New System.Drawing.Point(15, 40)
        Me.EventStartPos2.Name = "EventStartPos2"
        Me.EventStartPos2.Size = New System.Drawing.Size(93, 16)
        Me.EventStartPos2.TabIndex = 1
        Me.EventStartPos2.TabStop = True
        Me.EventStartPos2.Text = "選択ラベルから"
        Me.EventStartPos2.UseVisualStyleBackColor = True
        '
        'EventStartPos1
        '
        Me.EventStartPos1.AutoSize = True
        Me.EventStartPos1.Location = New System.Drawing.Point(15, 18)
        Me.EventStartPos1.Name = "EventStartPos1"
        Me.EventStartPos1.Size = New System.Drawing.Size(131, 16)
        Me.EventStartPos1.TabIndex = 0
        Me.EventStartPos1.TabStop = True
        Me.EventStartPos1.Text = "メインラベル（先頭）から"
        Me.EventStartPos1.UseVisualStyleBackColor = True
        '
        'EventPrevBtn
        '
        Me.EventPrevBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EventPrevBtn.Location = New System.Drawing.Point(65, 186)
        Me.EventPrevBtn.Name = "EventPrevBtn"
        Me.EventPrevBtn.Size = New System.Drawing.Size(75, 23)
        Me.EventPrevBtn.TabIndex = 2
        Me.EventPrevBtn.Tag = ""
        Me.EventPrevBtn.Text = "プレビュー"
        Me.EventPrevBtn.UseVisualStyleBackColor = True
        '
        'ScriptSubList
        '
        Me.ScriptSubList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScriptSubList.FormattingEnabled = True
        Me.ScriptSubList.ItemHeight = 12
        Me.ScriptSubList.Location = New System.Drawing.Point(174, 18)
        Me.ScriptSubList.Name = "ScriptSubList"
        Me.ScriptSubList.Size = New System.Drawing.Size(169, 484)
        Me.ScriptSubList.TabIndex = 1
        Me.ScriptSubList.Tag = ""
        Me.ScriptSubList.Visible = False
        '
        'ScriptEditField
        '
        Me.ScriptEditField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScriptEditField.Controls.Add(Me.ScriptAllDelBtn)
        Me.ScriptEditField.Controls.Add(Me.ScriptMoveField)
        Me.ScriptEditField.Controls.Add(Me.ScriptEditBtn)
        Me.ScriptEditField.Controls.Add(Me.ScriptDelBtn)
        Me.ScriptEditField.Location = New System.Drawing.Point(359, 71)
        Me.ScriptEditField.Name = "ScriptEditField"
        Me.ScriptEditField.Size = New System.Drawing.Size(200, 107)
        Me.ScriptEditField.TabIndex = 3
        Me.ScriptEditField.TabStop = False
        Me.ScriptEditField.Text = "スクリプト編集"
        '
        'ScriptAllDelBtn
        '
        Me.ScriptAllDelBtn.Location = New System.Drawing.Point(16, 76)
        Me.ScriptAllDelBtn.Name = "ScriptAllDelBtn"
        Me.ScriptAllDelBtn.Size = New System.Drawing.Size(70, 23)
        Me.ScriptAllDelBtn.TabIndex = 2
        Me.ScriptAllDelBtn.Tag = ""
        Me.ScriptAllDelBtn.Text = "一括削除"
        Me.ScriptAllDelBtn.UseVisualStyleBackColor = True
        '
        'ScriptMoveField
        '
        Me.ScriptMoveField.Controls.Add(Me.ScriptDownBtn)
        Me.ScriptMoveField.Controls.Add(Me.ScriptUpBtn)
        Me.ScriptMoveField.Location = New System.Drawing.Point(74, 18)
        Me.ScriptMoveField.Name = "ScriptMoveField"
        Me.ScriptMoveField.Size = New System.Drawing.Size(117, 52)
        Me.ScriptMoveField.TabIndex = 3
        Me.ScriptMoveField.TabStop = False
        Me.ScriptMoveField.Text = "移動"
        '
        'ScriptDownBtn
        '
        Me.ScriptDownBtn.Location = New System.Drawing.Point(62, 18)
        Me.ScriptDownBtn.Name = "ScriptDownBtn"
        Me.ScriptDownBtn.Size = New System.Drawing.Size(45, 23)
        Me.ScriptDownBtn.TabIndex = 1
        Me.ScriptDownBtn.Tag = ""
        Me.ScriptDownBtn.Text = "▼"
        Me.ScriptDownBtn.UseVisualStyleBackColor = True
        '
        'ScriptUpBtn
        '
        Me.ScriptUpBtn.Location = New System.Drawing.Point(11, 18)
        Me.ScriptUpBtn.Name = "ScriptUpBtn"
        Me.ScriptUpBtn.Size = New System.Drawing.Size(45, 23)
        Me.ScriptUpBtn.TabIndex = 0
        Me.ScriptUpBtn.Tag = ""
        Me.ScriptUpBtn.Text = "▲"
        Me.ScriptUpBtn.UseVisualStyleBackColor = True
        '
        'ScriptEditBtn
        '
        Me.ScriptEditBtn.Location = New System.Drawing.Point(16, 18)
        Me.ScriptEditBtn.Name = "ScriptEditBtn"
        Me.ScriptEditBtn.Size = New System.Drawing.Size(45, 23)
        Me.ScriptEditBtn.TabIndex = 0
        Me.ScriptEditBtn.Tag = ""
        Me.ScriptEditBtn.Text = "編集"
        Me.ScriptEditBtn.UseVisualStyleBackColor = True
        '
        'ScriptDelBtn
        '
        Me.ScriptDelBtn.Location = New System.Drawing.Point(16, 47)
        Me.ScriptDelBtn.Name = "ScriptDelBtn"
        Me.ScriptDelBtn.Size = New System.Drawing.Size(45, 23)
        Me.ScriptDelBtn.TabIndex = 1
        Me.ScriptDelBtn.Tag = ""
        Me.ScriptDelBtn.Text = "削除"
        Me.ScriptDelBtn.UseVisualStyleBackColor = True
        '
        'ScriptAddField
        '
        Me.ScriptAddField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScriptAddField.Controls.Add(Me.ScriptAddBtn)
        Me.ScriptAddField.Controls.Add(Me.ScriptAddCmb)
        Me.ScriptAddField.Location = New System.Drawing.Point(359, 18)
        Me.ScriptAddField.Name = "ScriptAddField"
        Me.ScriptAddField.Size = New System.Drawing.Size(200, 47)
        Me.ScriptAddField.TabIndex = 2
        Me.ScriptAddField.TabStop = False
        Me.ScriptAddField.Text = "スクリプト追加"
        '
        'ScriptAddBtn
        '
        Me.ScriptAddBtn.Location = New System.Drawing.Point(146, 16)
        Me.ScriptAddBtn.Name = "ScriptAddBtn"
        Me.ScriptAddBtn.Size = New System.Drawing.Size(45, 23)
        Me.ScriptAddBtn.TabIndex = 1
        Me.ScriptAddBtn.Tag = ""
        Me.ScriptAddBtn.Text = "追加"
        Me.ScriptAddBtn.UseVisualStyleBackColor = True
        '
        'ScriptAddCmb
        '
        Me.ScriptAddCmb.FormattingEnabled = True
        Me.ScriptAddCmb.Items.AddRange(New Object() {"グラフィック表示", "フェイス表示", "テキスト表示", "BGM再生", "音声再生", "クリック待ち", "立ち絵表示", "立ち絵削除", "選択肢表示", "処理停止 ※おまけ用"})
        Me.ScriptAddCmb.Location = New System.Drawing.Point(11, 18)
        Me.ScriptAddCmb.Name = "ScriptAddCmb"
        Me.ScriptAddCmb.Size = New System.Drawing.Size(129, 20)
        Me.ScriptAddCmb.TabIndex = 0
        Me.ScriptAddCmb.Tag = ""
        '
        'ScriptList
        '
        Me.ScriptList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScriptList.FormattingEnabled = True
        Me.ScriptList.HorizontalScrollbar = True
        Me.ScriptList.ItemHeight = 12
        Me.ScriptList.Location = New System.Drawing.Point(15, 18)
        Me.ScriptList.Name = "ScriptList"
        Me.ScriptList.Size = New System.Drawing.Size(328, 484)
        Me.ScriptList.TabIndex = 0
        Me.ScriptList.Tag = ""
        '
        'LabelField
        '
        Me.LabelField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelField.Controls.Add(Me.LabelEditBtn)
        Me.LabelField.Controls.Add(Me.LabelMoveField)
        Me.LabelField.Controls.Add(Me.LabelDelBtn)
        Me.LabelField.Controls.Add(Me.LabelAddBtn)
        Me.LabelField.Controls.Add(Me.LabelList)
        Me.LabelField.Location = New System.Drawing.Point(2, 5)
        Me.LabelField.Name = "LabelField"
        Me.LabelField.Size = New System.Drawing.Size(218, 528)
        Me.LabelField.TabIndex = 0
        Me.LabelField.TabStop = False
        Me.LabelField.Text = "ラベル名"
        '
        'LabelEditBtn
        '
        Me.LabelEditBtn.Location = New System.Drawing.Point(154, 47)
        Me.LabelEditBtn.Name = "LabelEditBtn"
        Me.LabelEditBtn.Size = New System.Drawing.Size(45, 23)
        Me.LabelEditBtn.TabIndex = 2
        Me.LabelEditBtn.Tag = ""
        Me.LabelEditBtn.Text = "編集"
        Me.LabelEditBtn.UseVisualStyleBackColor = True
        '
        'LabelMoveField
        '
        Me.LabelMoveField.Controls.Add(Me.LabelDownBtn)
        Me.LabelMoveField.Controls.Add(Me.LabelUpBtn)
        Me.LabelMoveField.Location = New System.Drawing.Point(143, 105)
        Me.LabelMoveField.Name = "LabelMoveField"
        Me.LabelMoveField.Size = New System.Drawing.Size(66, 81)
        Me.LabelMoveField.TabIndex = 4
        Me.LabelMoveField.TabStop = False
        Me.LabelMoveField.Text = "移動"
        '
        'LabelDownBtn
        '
        Me.LabelDownBtn.Location = New System.Drawing.Point(11, 47)
        Me.LabelDownBtn.Name = "LabelDownBtn"
        Me.LabelDownBtn.Size = New System.Drawing.Size(45, 23)
        Me.LabelDownBtn.TabIndex = 1
        Me.LabelDownBtn.Tag = ""
        Me.LabelDownBtn.Text = "▼"
        Me.LabelDownBtn.UseVisualStyleBackColor = True
        '
        'LabelUpBtn
        '
        Me.LabelUpBtn.Location = New System.Drawing.Point(11, 18)
        Me.LabelUpBtn.Name = "LabelUpBtn"
        Me.LabelUpBtn.Size = New System.Drawing.Size(45, 23)
        Me.LabelUpBtn.TabIndex = 0
        Me.LabelUpBtn.Tag = ""
        Me.LabelUpBtn.Text = "▲"
        Me.LabelUpBtn.UseVisualStyleBackColor = True
        '
        'LabelDelBtn
        '
        Me.LabelDelBtn.Location = New System.Drawing.Point(154, 76)
        Me.LabelDelBtn.Name = "LabelDelBtn"
        Me.LabelDelBtn.Size = New System.Drawing.Size(45, 23)
        Me.LabelDelBtn.TabIndex = 3
        Me.LabelDelBtn.Tag = ""
        Me.LabelDelBtn.Text = "削除"
        Me.LabelDelBtn.UseVisualStyleBackColor = True
        '
        'LabelAddBtn
        '
        Me.LabelAddBtn.Location = New System.Drawing.Point(154, 18)
        Me.LabelAddBtn.Name = "LabelAddBtn"
        Me.LabelAddBtn.Size = New System.Drawing.Size(45, 23)
        Me.LabelAddBtn.TabIndex = 1
        Me.LabelAddBtn.Tag = ""
        Me.LabelAddBtn.Text = "追加"
        Me.LabelAddBtn.UseVisualStyleBackColor = True
        '
        'LabelList
        '
        Me.LabelList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelList.FormattingEnabled = True
        Me.LabelList.ItemHeight = 12
        Me.LabelList.Items.AddRange(New Object() {"メイン"})
        Me.LabelList.Location = New System.Drawing.Point(15, 18)
        Me.LabelList.Name = "LabelList"
        Me.LabelList.Size = New System.Drawing.Size(115, 484)
        Me.LabelList.TabIndex = 0
        Me.LabelList.Tag = ""
        '
        'StaffrollPage
        '
        Me.StaffrollPage.Controls.Add(Me.SR_EditField)
        Me.StaffrollPage.Controls.Add(Me.SR_PropertyField)
        Me.StaffrollPage.Location = New System.Drawing.Point(4, 22)
        Me.StaffrollPage.Name = "StaffrollPage"
        Me.StaffrollPage.Size = New System.Drawing.Size(796, 536)
        Me.StaffrollPage.TabIndex = 8
        Me.StaffrollPage.Text = "スタッフロール"
        Me.StaffrollPage.UseVisualStyleBackColor = True
        '
        'SR_EditField
        '
        Me.SR_EditField.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SR_EditField.Controls.Add(Me.StaffrollSettingField)
        Me.SR_EditField.Controls.Add(Me.StaffrollEditTxt)
        Me.SR_EditField.Location = New System.Drawing.Point(0, 0)
        Me.SR_EditField.Name = "SR_EditField"
        Me.SR_EditField.Size = New System.Drawing.Size(499, 533)
        Me.SR_EditField.TabIndex = 0
        Me.SR_EditField.TabStop = False
        Me.SR_EditField.Text = "エディット"
        '
        'StaffrollSettingField
        '
        Me.StaffrollSettingField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StaffrollSettingField.Controls.Add(Me.StaffrollPrevBtn)
        Me.StaffrollSettingField.Controls.Add(Me.SR_FormFeedInsBtn)
        Me.StaffrollSettingField.Location = New System.Drawing.Point(395, 11)
        Me.StaffrollSettingField.Name = "StaffrollSettingField"
        Me.StaffrollSettingField.Size = New System.Drawing.Size(97, 89)
        Me.StaffrollSettingField.TabIndex = 1
        Me.StaffrollSettingField.TabStop = False
        '
        'StaffrollPrevBtn
        '
        Me.StaffrollPrevBtn.Location = New System.Drawing.Point(8, 52)
        Me.StaffrollPrevBtn.Name = "StaffrollPrevBtn"
        Me.StaffrollPrevBtn.Size = New System.Drawing.Size(79, 23)
        Me.StaffrollPrevBtn.TabIndex = 1
        Me.StaffrollPrevBtn.Text = "プレビュー"
        Me.StaffrollPrevBtn.UseVisualStyleBackColor = True
        '
        'SR_FormFeedInsBtn
        '
        Me.SR_FormFeedInsBtn.Location = New System.Drawing.Point(8, 18)
        Me.SR_FormFeedInsBtn.Name = "SR_FormFeedInsBtn"
        Me.SR_FormFeedInsBtn.Size = New System.Drawing.Size(79, 23)
        Me.SR_FormFeedInsBtn.TabIndex = 0
        Me.SR_FormFeedInsBtn.Text = "改ページ挿入"
        Me.SR_FormFeedInsBtn.UseVisualStyleBackColor = True
        '
        'StaffrollEditTxt
        '
        Me.StaffrollEditTxt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StaffrollEditTxt.Location = New System.Drawing.Point(12, 18)
        Me.StaffrollEditTxt.Multiline = True
        Me.StaffrollEditTxt.Name = "StaffrollEditTxt"
        Me.StaffrollEditTxt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.StaffrollEditTxt.Size = New System.Drawing.Size(375, 505)
        Me.StaffrollEditTxt.TabIndex = 0
        '
        'SR_PropertyField
        '
        Me.SR_PropertyField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SR_PropertyField.Controls.Add(Me.StaffrollPrevImgField)
        Me.SR_PropertyField.Controls.Add(Me.StaffrollBGMField)
        Me.SR_PropertyField.Controls.Add(Me.StaffrollModeField)
        Me.SR_PropertyField.Location = New System.Drawing.Point(505, 0)
        Me.SR_PropertyField.Name = "SR_PropertyField"
        Me.SR_PropertyField.Size = New System.Drawing.Size(288, 533)
        Me.SR_PropertyField.TabIndex = 1
        Me.SR_PropertyField.TabStop = False
        Me.SR_PropertyField.Text = "プロパティ"
        '
        'StaffrollPrevImgField
        '
        Me.StaffrollPrevImgField.Controls.Add(Me.StaffrollPrevImgSetBtn)
        Me.StaffrollPrevImgField.Controls.Add(Me.StaffrollPrevImgTxt)
        Me.StaffrollPrevImgField.Location = New System.Drawing.Point(146, 92)
        Me.StaffrollPrevImgField.Name = "StaffrollPrevImgField"
        Me.StaffrollPrevImgField.Size = New System.Drawing.Size(134, 46)
        Me.StaffrollPrevImgField.TabIndex = 2
        Me.StaffrollPrevImgField.TabStop = False
        Me.StaffrollPrevImgField.Text = "プレビュー用イメージ"
        '
        'StaffrollPrevImgSetBtn
        '
        Me.StaffrollPrevImgSetBtn.Location = New System.Drawing.Point(76, 15)
        Me.StaffrollPrevImgSetBtn.Name = "StaffrollPrevImgSetBtn"
        Me.StaffrollPrevImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.StaffrollPrevImgSetBtn.TabIndex = 1
        Me.StaffrollPrevImgSetBtn.Text = "設定..."
        Me.StaffrollPrevImgSetBtn.UseVisualStyleBackColor = True
        '
        'StaffrollPrevImgTxt
        '
        Me.StaffrollPrevImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.StaffrollPrevImgTxt.Location = New System.Drawing.Point(12, 17)
        Me.StaffrollPrevImgTxt.Name = "StaffrollPrevImgTxt"
        Me.StaffrollPrevImgTxt.ReadOnly = True
        Me.StaffrollPrevImgTxt.Size = New System.Drawing.Size(58, 19)
        Me.StaffrollPrevImgTxt.TabIndex = 0
        '
        'StaffrollBGMField
        '
        Me.StaffrollBGMField.Controls.Add(Me.StaffrollBGMSetBtn)
        Me.StaffrollBGMField.Controls.Add(Me.StaffrollBGMTxt)
        Me.StaffrollBGMField.Location = New System.Drawing.Point(7, 92)
        Me.StaffrollBGMField.Name = "StaffrollBGMField"
        Me.StaffrollBGMField.Size = New System.Drawing.Size(133, 46)
        Me.StaffrollBGMField.TabIndex = 1
        Me.StaffrollBGMField.TabStop = False
        Me.StaffrollBGMField.Text = "BGM"
        '
        'StaffrollBGMSetBtn
        '
        Me.StaffrollBGMSetBtn.Location = New System.Drawing.Point(76, 15)
        Me.StaffrollBGMSetBtn.Name = "StaffrollBGMSetBtn"
        Me.StaffrollBGMSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.StaffrollBGMSetBtn.TabIndex = 1
        Me.StaffrollBGMSetBtn.Text = "設定..."
        Me.StaffrollBGMSetBtn.UseVisualStyleBackColor = True
        '
        'StaffrollBGMTxt
        '
        Me.StaffrollBGMTxt.BackColor = System.Drawing.SystemColors.Window
        Me.StaffrollBGMTxt.Location = New System.Drawing.Point(12, 17)
        Me.StaffrollBGMTxt.Name = "StaffrollBGMTxt"
        Me.StaffrollBGMTxt.ReadOnly = True
        Me.StaffrollBGMTxt.Size = New System.Drawing.Size(58, 19)
        Me.StaffrollBGMTxt.TabIndex = 0
        '
        'StaffrollModeField
        '
        Me.StaffrollModeField.Controls.Add(Me.StaffrollMode2)
        Me.StaffrollModeField.Controls.Add(Me.StaffrollMode1)
        Me.StaffrollModeField.Location = New System.Drawing.Point(7, 18)
        Me.StaffrollModeField.Name = "StaffrollModeField"
        Me.StaffrollModeField.Size = New System.Drawing.Size(273, 68)
        Me.StaffrollModeField.TabIndex = 0
        Me.StaffrollModeField.TabStop = False
        Me.StaffrollModeField.Text = "スタッフロールモード"
        '
        'StaffrollMode2
        '
        Me.StaffrollMode2.AutoSize = True
        Me.StaffrollMode2.Location = New System.Drawing.Point(12, 40)
        Me.StaffrollMode2.Name = "StaffrollMode2"
        Me.StaffrollMode2.Size = New System.Drawing.Size(203, 16)
        Me.StaffrollMode2.TabIndex = 1
        Me.StaffrollMode2.TabStop = True
        Me.StaffrollMode2.Text = "背景グラフィックをブラックアウトして表示"
        Me.StaffrollMode2.UseVisualStyleBackColor = True
        '
        'StaffrollMode1
        '
        Me.StaffrollMode1.AutoSize = True
        Me.StaffrollMode1.Location = New System.Drawing.Point(12, 18)
        Me.StaffrollMode1.Name = "StaffrollMode1"
        Me.StaffrollMode1.Size = New System.Drawing.Size(254, 16)
        Me.StaffrollMode1.TabIndex = 0
        Me.StaffrollMode1.TabStop = True
        Me.StaffrollMode1.Text = "背景グラフィックをセピア色にフェードアウトして表示"
        Me.StaffrollMode1.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip
        '
        Me.ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.最前面へ移動ToolStripMenuItem, Me.最背面へ移動ToolStripMenuItem})
        Me.ContextMenuStrip.Name = "ContextMenuStrip"
        Me.ContextMenuStrip.Size = New System.Drawing.Size(167, 48)
        '
        '最前面へ移動ToolStripMenuItem
        '
        Me.最前面へ移動ToolStripMenuItem.Name = "最前面へ移動ToolStripMenuItem"
        Me.最前面へ移動ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.最前面へ移動ToolStripMenuItem.Text = "最前面へ移動(&B)"
        '
        '最背面へ移動ToolStripMenuItem
        '
        Me.最背面へ移動ToolStripMenuItem.Name = "最背面へ移動ToolStripMenuItem"
        Me.最背面へ移動ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.最背面へ移動ToolStripMenuItem.Text = "最背面へ移動(&S)"
        '
        'SaveProjectFileDialog
        '
        Me.SaveProjectFileDialog.Filter = "ﾌﾟﾛｼﾞｪｸﾄ(*.prj)|*.prj"
        Me.SaveProjectFileDialog.RestoreDirectory = True
        '
        'OpenProjectFileDialog
        '
        Me.OpenProjectFileDialog.Filter = "ﾌﾟﾛｼﾞｪｸﾄ(*.prj)|*.prj"
        Me.OpenProjectFileDialog.RestoreDirectory = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 613)
        Me.Controls.Add(Me.DesignTab)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.MinimumSize = New System.Drawing.Size(820, 650)
        Me.Name = "MainForm"
        Me.Text = "ツクって ADV!! Lite"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.DesignTab.ResumeLayout(False)
        Me.TittleFormPage.ResumeLayout(False)
        Me.T_SplitContainer.Panel1.ResumeLayout(False)
        Me.T_SplitContainer.Panel2.ResumeLayout(False)
        Me.T_SplitContainer.ResumeLayout(False)
        Me.T_ImageField.ResumeLayout(False)
        Me.T_ImgFieldPanel.ResumeLayout(False)
        Me.T_ImagePanel.ResumeLayout(False)
        CType(Me.TempTittlePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TittlePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TempTittleBtnPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.T_PropertyField.ResumeLayout(False)
        Me.T_PropertyPanel.ResumeLayout(False)
        Me.MsgSpeedField.ResumeLayout(False)
        Me.MsgSpeedField.PerformLayout()
        CType(Me.MsgSpeedControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExtraBtnField.ResumeLayout(False)
        Me.ExtraBtnField.PerformLayout()
        Me.ExtraBtnSizeField.ResumeLayout(False)
        Me.ExtraBtnPosField.ResumeLayout(False)
        Me.ExtraBtnPosField.PerformLayout()
        CType(Me.ExtraBtnTopTxt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraBtnLeftTxt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScreenSettingField.ResumeLayout(False)
        Me.ScreenSizeField.ResumeLayout(False)
        Me.ScreenSizeField.PerformLayout()
        Me.ScreenRatioField.ResumeLayout(False)
        Me.ScreenRatioField.PerformLayout()
        Me.SoundVolumeField.ResumeLayout(False)
        Me.SoundVolumeField.PerformLayout()
        Me.Voice_VolControlField.ResumeLayout(False)
        Me.Voice_VolControlField.PerformLayout()
        CType(Me.Voice_VolControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SE_VolControlField.ResumeLayout(False)
        Me.SE_VolControlField.PerformLayout()
        CType(Me.SE_VolControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BGM_VolControlField.ResumeLayout(False)
        Me.BGM_VolControlField.PerformLayout()
        CType(Me.BGM_VolControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExitBtnField.ResumeLayout(False)
        Me.ExitBtnField.PerformLayout()
        Me.ExitBtnSizeField.ResumeLayout(False)
        Me.ExitBtnPosField.ResumeLayout(False)
        Me.ExitBtnPosField.PerformLayout()
        CType(Me.ExitBtnTopTxt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitBtnLeftTxt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StartBtnField.ResumeLayout(False)
        Me.StartBtnField.PerformLayout()
        Me.StartBtnSizeField.ResumeLayout(False)
        Me.StartBtnSizeField.PerformLayout()
        CType(Me.T_BtnHeightTxt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T_BtnWidthTxt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StartBtnPosField.ResumeLayout(False)
        Me.StartBtnPosField.PerformLayout()
        CType(Me.StartBtnLeftTxt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartBtnTopTxt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.T_BasicInfoField.ResumeLayout(False)
        Me.T_BasicInfoField.PerformLayout()
        Me.ExtraModeField.ResumeLayout(False)
        Me.ExtraModeField.PerformLayout()
        Me.IconField.ResumeLayout(False)
        CType(Me.IconPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainFormPage.ResumeLayout(False)
        Me.MC_SplitContainer.Panel1.ResumeLayout(False)
        Me.MC_SplitContainer.Panel2.ResumeLayout(False)
        Me.MC_SplitContainer.ResumeLayout(False)
        Me.MC_ImageField.ResumeLayout(False)
        Me.MC_ImgFieldPanel.ResumeLayout(False)
        Me.MC_ImagePanel.ResumeLayout(False)
        CType(Me.MsgWndPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MW_FramePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FacePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MC_PropertyField.ResumeLayout(False)
        Me.MC_PropertyPanel.ResumeLayout(False)
        Me.MC_SEField.ResumeLayout(False)
        Me.MC_SEField.PerformLayout()
        Me.StandImgSizeField.ResumeLayout(False)
        Me.StandImgSizeField.PerformLayout()
        CType(Me.StandImgHeightTxt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StandImgWidthTxt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MC_OptionField.ResumeLayout(False)
        Me.MC_OptionField.PerformLayout()
        Me.MsgWndField.ResumeLayout(False)
        Me.MsgWndField.PerformLayout()
        Me.MW_RectColorField.ResumeLayout(False)
        Me.MW_FontField.ResumeLayout(False)
        Me.MW_FontField.PerformLayout()
        Me.MW_ShadowColorField.ResumeLayout(False)
        Me.MW_FontStyleField.ResumeLayout(False)
        Me.MW_FontColorField.ResumeLayout(False)
        Me.MW_BgColorField.ResumeLayout(False)
        Me.MW_BgColorField.PerformLayout()
        Me.ExtraFormPage.ResumeLayout(False)
        Me.EX_SplitContainer.Panel1.ResumeLayout(False)
        Me.EX_SplitContainer.Panel2.ResumeLayout(False)
        Me.EX_SplitContainer.ResumeLayout(False)
        Me.EX_ImageField.ResumeLayout(False)
        Me.EX_ImgFieldPanel.ResumeLayout(False)
        Me.EX_ImagePanel.ResumeLayout(False)
        Me.EX_ImagePanel.PerformLayout()
        CType(Me.MonoBlindPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailPic9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailPic8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailPic7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailPic6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailPic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailPic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailPic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailPic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailPic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BlindPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TempExtraBgPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraBgPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EX_PropertyField.ResumeLayout(False)
        Me.EX_PropertyPanel.ResumeLayout(False)
        Me.ExtraPrevField.ResumeLayout(False)
        Me.ExtraSoundField.ResumeLayout(False)
        Me.ExtraSoundField.PerformLayout()
        Me.ExtraFontField.ResumeLayout(False)
        Me.ExtraFontColorField.ResumeLayout(False)
        Me.SelectPageColorField.ResumeLayout(False)
        Me.LinkColorField.ResumeLayout(False)
        Me.ThumbnailField.ResumeLayout(False)
        Me.ThumbnailField.PerformLayout()
        Me.ThumbnailMoveField.ResumeLayout(False)
        CType(Me.ThumbnailList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExtraBackGroundField.ResumeLayout(False)
        Me.ExtraBackGroundField.PerformLayout()
        Me.ExtraBgColorField.ResumeLayout(False)
        Me.ExtraOptionField.ResumeLayout(False)
        Me.ExtraOptionField.PerformLayout()
        Me.EventEditPage.ResumeLayout(False)
        Me.ScriptField.ResumeLayout(False)
        Me.EventPrevField.ResumeLayout(False)
        Me.EventExitPosField.ResumeLayout(False)
        Me.EventExitPosField.PerformLayout()
        Me.EventStartPosField.ResumeLayout(False)
        Me.EventStartPosField.PerformLayout()
        Me.ScriptEditField.ResumeLayout(False)
        Me.ScriptMoveField.ResumeLayout(False)
        Me.ScriptAddField.ResumeLayout(False)
        Me.LabelField.ResumeLayout(False)
        Me.LabelMoveField.ResumeLayout(False)
        Me.StaffrollPage.ResumeLayout(False)
        Me.SR_EditField.ResumeLayout(False)
        Me.SR_EditField.PerformLayout()
        Me.StaffrollSettingField.ResumeLayout(False)
        Me.SR_PropertyField.ResumeLayout(False)
        Me.StaffrollPrevImgField.ResumeLayout(False)
        Me.StaffrollPrevImgField.PerformLayout()
        Me.StaffrollBGMField.ResumeLayout(False)
        Me.StaffrollBGMField.PerformLayout()
        Me.StaffrollModeField.ResumeLayout(False)
        Me.StaffrollModeField.PerformLayout()
        Me.ContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
