<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionForm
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionForm))
        Me.OkBtn = New System.Windows.Forms.Button
        Me.OptionTab = New System.Windows.Forms.TabControl
        Me.OtherSettingPage = New System.Windows.Forms.TabPage
        Me.MsgSpeedControl = New System.Windows.Forms.GroupBox
        Me.LowLabel = New System.Windows.Forms.Label
        Me.HighLabel = New System.Windows.Forms.Label
        Me.MsgSpeedTrackBar = New System.Windows.Forms.TrackBar
        Me.ScreenSizeField = New System.Windows.Forms.GroupBox
        Me.FullScMode = New System.Windows.Forms.RadioButton
        Me.WndMode = New System.Windows.Forms.RadioButton
        Me.VolumeControlField = New System.Windows.Forms.GroupBox
        Me.VoiceControl = New System.Windows.Forms.GroupBox
        Me.PlusLabel3 = New System.Windows.Forms.Label
        Me.MinusLabel3 = New System.Windows.Forms.Label
        Me.VoiceTrackBar = New System.Windows.Forms.TrackBar
        Me.SEControl = New System.Windows.Forms.GroupBox
        Me.PlusLabel2 = New System.Windows.Forms.Label
        Me.MinusLabel2 = New System.Windows.Forms.Label
        Me.SETrackBar = New System.Windows.Forms.TrackBar
        Me.BGMControl = New System.Windows.Forms.GroupBox
        Me.PlusLabel1 = New System.Windows.Forms.Label
        Me.MinusLabel1 = New System.Windows.Forms.Label
        Me.BGMTrackBar = New System.Windows.Forms.TrackBar
        Me.OptionTab.SuspendLayout()
        Me.OtherSettingPage.SuspendLayout()
        Me.MsgSpeedControl.SuspendLayout()
        CType(Me.MsgSpeedTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScreenSizeField.SuspendLayout()
        Me.VolumeControlField.SuspendLayout()
        Me.VoiceControl.SuspendLayout()
        CType(Me.VoiceTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SEControl.SuspendLayout()
        CType(Me.SETrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BGMControl.SuspendLayout()
        CType(Me.BGMTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OkBtn
        '
        Me.OkBtn.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OkBtn.Location = New System.Drawing.Point(142, 212)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(75, 23)
        Me.OkBtn.TabIndex = 1
        Me.OkBtn.Text = "OK"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'OptionTab
        '
        Me.OptionTab.Controls.Add(Me.OtherSettingPage)
        Me.OptionTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.OptionTab.Location = New System.Drawing.Point(0, 0)
        Me.OptionTab.Name = "OptionTab"
        Me.OptionTab.SelectedIndex = 0
        Me.OptionTab.Size = New System.Drawing.Size(358, 203)
        Me.OptionTab.TabIndex = 0
        '
        'OtherSettingPage
        '
        Me.OtherSettingPage.Controls.Add(Me.MsgSpeedControl)
        Me.OtherSettingPage.Controls.Add(Me.ScreenSizeField)
        Me.OtherSettingPage.Controls.Add(Me.VolumeControlField)
        Me.OtherSettingPage.Location = New System.Drawing.Point(4, 22)
        Me.OtherSettingPage.Name = "OtherSettingPage"
        Me.OtherSettingPage.Padding = New System.Windows.Forms.Padding(3)
        Me.OtherSettingPage.Size = New System.Drawing.Size(350, 177)
        Me.OtherSettingPage.TabIndex = 0
        Me.OtherSettingPage.Text = "各種設定"
        Me.OtherSettingPage.UseVisualStyleBackColor = True
        '
        'MsgSpeedControl
        '
        Me.MsgSpeedControl.Controls.Add(Me.LowLabel)
        Me.MsgSpeedControl.Controls.Add(Me.HighLabel)
        Me.MsgSpeedControl.Controls.Add(Me.MsgSpeedTrackBar)
        Me.MsgSpeedControl.Location = New System.Drawing.Point(193, 104)
        Me.MsgSpeedControl.Name = "MsgSpeedControl"
        Me.MsgSpeedControl.Size = New System.Drawing.Size(150, 68)
        Me.MsgSpeedControl.TabIndex = 2
        Me.MsgSpeedControl.TabStop = False
        Me.MsgSpeedControl.Text = "メッセージ表示速度"
        '
        'LowLabel
        '
        Me.LowLabel.AutoSize = True
        Me.LowLabel.BackColor = System.Drawing.Color.Transparent
        Me.LowLabel.Location = New System.Drawing.Point(117, 40)
        Me.LowLabel.Name = "LowLabel"
        Me.LowLabel.Size = New System.Drawing.Size(27, 12)
        Me.LowLabel.TabIndex = 2
        Me.LowLabel.Text = "遅い"
        '
        'HighLabel
        '
        Me.HighLabel.AutoSize = True
        Me.HighLabel.BackColor = System.Drawing.Color.Transparent
        Me.HighLabel.Location = New System.Drawing.Point(6, 40)
        Me.HighLabel.Name = "HighLabel"
        Me.HighLabel.Size = New System.Drawing.Size(27, 12)
        Me.HighLabel.TabIndex = 1
        Me.HighLabel.Text = "速い"
        '
        'MsgSpeedTrackBar
        '
        Me.MsgSpeedTrackBar.BackColor = System.Drawing.Color.White
        Me.MsgSpeedTrackBar.LargeChange = 1
        Me.MsgSpeedTrackBar.Location = New System.Drawing.Point(15, 18)
        Me.MsgSpeedTrackBar.Name = "MsgSpeedTrackBar"
        Me.MsgSpeedTrackBar.Size = New System.Drawing.Size(107, 45)
        Me.MsgSpeedTrackBar.TabIndex = 0
        '
        'ScreenSizeField
        '
        Me.ScreenSizeField.Controls.Add(Me.FullScMode)
        Me.ScreenSizeField.Controls.Add(Me.WndMode)
        Me.ScreenSizeField.Location = New System.Drawing.Point(6, 104)
        Me.ScreenSizeField.Name = "ScreenSizeField"
        Me.ScreenSizeField.Size = New System.Drawing.Size(181, 68)
        Me.ScreenSizeField.TabIndex = 1
        Me.ScreenSizeField.TabStop = False
        Me.ScreenSizeField.Text = "画面設定"
        '
        'FullScMode
        '
        Me.FullScMode.AutoSize = True
        Me.FullScMode.Location = New System.Drawing.Point(23, 38)
        Me.FullScMode.Name = "FullScMode"
        Me.FullScMode.Size = New System.Drawing.Size(84, 16)
        Me.FullScMode.TabIndex = 1
        Me.FullScMode.TabStop = True
        Me.FullScMode.Text = "フルスクリーン"
        Me.FullScMode.UseVisualStyleBackColor = True
        '
        'WndMode
        '
        Me.WndMode.AutoSize = True
        Me.WndMode.Location = New System.Drawing.Point(24, 18)
        Me.WndMode.Name = "WndMode"
        Me.WndMode.Size = New System.Drawing.Size(128, 16)
        Me.WndMode.TabIndex = 0
        Me.WndMode.TabStop = True
        Me.WndMode.Text = "ウインドウ (480×480)"
        Me.WndMode.UseVisualStyleBackColor = True
        '
        'VolumeControlField
        '
        Me.VolumeControlField.Controls.Add(Me.VoiceControl)
        Me.VolumeControlField.Controls.Add(Me.SEControl)
        Me.VolumeControlField.Controls.Add(Me.BGMControl)
        Me.VolumeControlField.Location = New System.Drawing.Point(6, 6)
        Me.VolumeControlField.Name = "VolumeControlField"
        Me.VolumeControlField.Size = New System.Drawing.Size(337, 92)
        Me.VolumeControlField.TabIndex = 0
        Me.VolumeControlField.TabStop = False
        Me.VolumeControlField.Text = "音量"
        '
        'VoiceControl
        '
        Me.VoiceControl.Controls.Add(Me.PlusLabel3)
        Me.VoiceControl.Controls.Add(Me.MinusLabel3)
        Me.VoiceControl.Controls.Add(Me.VoiceTrackBar)
        Me.VoiceControl.Location = New System.Drawing.Point(226, 18)
        Me.VoiceControl.Name = "VoiceControl"
        Me.VoiceControl.Size = New System.Drawing.Size(103, 67)
        Me.VoiceControl.TabIndex = 2
        Me.VoiceControl.TabStop = False
        Me.VoiceControl.Text = "Voice"
        '
        'PlusLabel3
        '
        Me.PlusLabel3.AutoSize = True
        Me.PlusLabel3.BackColor = System.Drawing.Color.Transparent
        Me.PlusLabel3.Location = New System.Drawing.Point(82, 37)
        Me.PlusLabel3.Name = "PlusLabel3"
        Me.PlusLabel3.Size = New System.Drawing.Size(17, 12)
        Me.PlusLabel3.TabIndex = 2
        Me.PlusLabel3.Text = "＋"
        '
        'MinusLabel3
        '
        Me.MinusLabel3.AutoSize = True
        Me.MinusLabel3.BackColor = System.Drawing.Color.Transparent
        Me.MinusLabel3.Location = New System.Drawing.Point(5, 37)
        Me.MinusLabel3.Name = "MinusLabel3"
        Me.MinusLabel3.Size = New System.Drawing.Size(17, 12)
        Me.MinusLabel3.TabIndex = 1
        Me.MinusLabel3.Text = "－"
        '
        'VoiceTrackBar
        '
        Me.VoiceTrackBar.BackColor = System.Drawing.Color.White
        Me.VoiceTrackBar.LargeChange = 1
        Me.VoiceTrackBar.Location = New System.Drawing.Point(7, 16)
        Me.VoiceTrackBar.Name = "VoiceTrackBar"
        Me.VoiceTrackBar.Size = New System.Drawing.Size(83, 45)
        Me.VoiceTrackBar.TabIndex = 0
        Me.VoiceTrackBar.Value = 10
        '
        'SEControl
        '
        Me.SEControl.Controls.Add(Me.PlusLabel2)
        Me.SEControl.Controls.Add(Me.MinusLabel2)
        Me.SEControl.Controls.Add(Me.SETrackBar)
        Me.SEControl.Location = New System.Drawing.Point(117, 18)
        Me.SEControl.Name = "SEControl"
        Me.SEControl.Size = New System.Drawing.Size(103, 67)
        Me.SEControl.TabIndex = 1
        Me.SEControl.TabStop = False
        Me.SEControl.Text = "SE"
        '
        'PlusLabel2
        '
        Me.PlusLabel2.AutoSize = True
        Me.PlusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.PlusLabel2.Location = New System.Drawing.Point(82, 37)
        Me.PlusLabel2.Name = "PlusLabel2"
        Me.PlusLabel2.Size = New System.Drawing.Size(17, 12)
        Me.PlusLabel2.TabIndex = 2
        Me.PlusLabel2.Text = "＋"
        '
        'MinusLabel2
        '
        Me.MinusLabel2.AutoSize = True
        Me.MinusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.MinusLabel2.Location = New System.Drawing.Point(5, 37)
        Me.MinusLabel2.Name = "MinusLabel2"
        Me.MinusLabel2.Size = New System.Drawing.Size(17, 12)
        Me.MinusLabel2.TabIndex = 1
        Me.MinusLabel2.Text = "－"
        '
        'SETrackBar
        '
        Me.SETrackBar.BackColor = System.Drawing.Color.White
        Me.SETrackBar.LargeChange = 1
        Me.SETrackBar.Location = New System.Drawing.Point(7, 16)
        Me.SETrackBar.Name = "SETrackBar"
        Me.SETrackBar.Size = New System.Drawing.Size(83, 45)
        Me.SETrackBar.TabIndex = 0
        Me.SETrackBar.Value = 10
        '
        'BGMControl
        '
        Me.BGMControl.Controls.Add(Me.PlusLabel1)
        Me.BGMControl.Controls.Add(Me.MinusLabel1)
        Me.BGMControl.Controls.Add(Me.BGMTrackBar)
        Me.BGMControl.Location = New System.Drawing.Point(8, 18)
        Me.BGMControl.Name = "BGMControl"
        Me.BGMControl.Size = New System.Drawing.Size(103, 67)
        Me.BGMControl.TabIndex = 0
        Me.BGMControl.TabStop = False
        Me.BGMControl.Text = "BGM"
        '
        'PlusLabel1
        '
        Me.PlusLabel1.AutoSize = True
        Me.PlusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.PlusLabel1.Location = New System.Drawing.Point(82, 37)
        Me.PlusLabel1.Name = "PlusLabel1"
        Me.PlusLabel1.Size = New System.Drawing.Size(17, 12)
        Me.PlusLabel1.TabIndex = 2
        Me.PlusLabel1.Text = "＋"
        '
        'MinusLabel1
        '
        Me.MinusLabel1.AutoSize = True
        Me.MinusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.MinusLabel1.Location = New System.Drawing.Point(5, 37)
        Me.MinusLabel1.Name = "MinusLabel1"
        Me.MinusLabel1.Size = New System.Drawing.Size(17, 12)
        Me.MinusLabel1.TabIndex = 1
        Me.MinusLabel1.Text = "－"
        '
        'BGMTrackBar
        '
        Me.BGMTrackBar.BackColor = System.Drawing.Color.White
        Me.BGMTrackBar.LargeChange = 1
        Me.BGMTrackBar.Location = New System.Drawing.Point(7, 16)
        Me.BGMTrackBar.Name = "BGMTrackBar"
        Me.BGMTrackBar.Size = New System.Drawing.Size(83, 45)
        Me.BGMTrackBar.TabIndex = 0
        Me.BGMTrackBar.Value = 10
        '
        'OptionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 246)
        Me.Controls.Add(Me.OptionTab)
        Me.Controls.Add(Me.OkBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "オプション"
        Me.OptionTab.ResumeLayout(False)
        Me.OtherSettingPage.ResumeLayout(False)
        Me.MsgSpeedControl.ResumeLayout(False)
        Me.MsgSpeedControl.PerformLayout()
        CType(Me.MsgSpeedTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScreenSizeField.ResumeLayout(False)
        Me.ScreenSizeField.PerformLayout()
        Me.VolumeControlField.ResumeLayout(False)
        Me.VoiceControl.ResumeLayout(False)
        Me.VoiceControl.PerformLayout()
        CType(Me.VoiceTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SEControl.ResumeLayout(False)
        Me.SEControl.PerformLayout()
        CType(Me.SETrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BGMControl.ResumeLayout(False)
        Me.BGMControl.PerformLayout()
        CType(Me.BGMTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents OptionTab As System.Windows.Forms.TabControl
    Friend WithEvents OtherSettingPage As System.Windows.Forms.TabPage
    Friend WithEvents MsgSpeedControl As System.Windows.Forms.GroupBox
    Friend WithEvents LowLabel As System.Windows.Forms.Label
    Friend WithEvents HighLabel As System.Windows.Forms.Label
    Friend WithEvents MsgSpeedTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents ScreenSizeField As System.Windows.Forms.GroupBox
    Friend WithEvents FullScMode As System.Windows.Forms.RadioButton
    Friend WithEvents WndMode As System.Windows.Forms.RadioButton
    Friend WithEvents VolumeControlField As System.Windows.Forms.GroupBox
    Friend WithEvents VoiceControl As System.Windows.Forms.GroupBox
    Friend WithEvents PlusLabel3 As System.Windows.Forms.Label
    Friend WithEvents MinusLabel3 As System.Windows.Forms.Label
    Friend WithEvents VoiceTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents SEControl As System.Windows.Forms.GroupBox
    Friend WithEvents PlusLabel2 As System.Windows.Forms.Label
    Friend WithEvents MinusLabel2 As System.Windows.Forms.Label
    Friend WithEvents SETrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents BGMControl As System.Windows.Forms.GroupBox
    Friend WithEvents PlusLabel1 As System.Windows.Forms.Label
    Friend WithEvents MinusLabel1 As System.Windows.Forms.Label
    Friend WithEvents BGMTrackBar As System.Windows.Forms.TrackBar
End Class
