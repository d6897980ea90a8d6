<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageSetForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImageSetForm))
        Me.OkBtn = New System.Windows.Forms.Button
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.ImgSetField = New System.Windows.Forms.GroupBox
        Me.StandPosField = New System.Windows.Forms.GroupBox
        Me.RightPos = New System.Windows.Forms.RadioButton
        Me.LeftPos = New System.Windows.Forms.RadioButton
        Me.CenterPos = New System.Windows.Forms.RadioButton
        Me.TransparentOptCheck = New System.Windows.Forms.CheckBox
        Me.ImgRefBtn = New System.Windows.Forms.Button
        Me.ImgDelBtn = New System.Windows.Forms.Button
        Me.ImgPrevField = New System.Windows.Forms.GroupBox
        Me.PrevPic = New System.Windows.Forms.PictureBox
        Me.TempPrevPic = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.ResourceCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ImgSetField.SuspendLayout()
        Me.StandPosField.SuspendLayout()
        Me.ImgPrevField.SuspendLayout()
        CType(Me.PrevPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TempPrevPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(51, 221)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(75, 23)
        Me.OkBtn.TabIndex = 1
        Me.OkBtn.Text = "OK"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.Location = New System.Drawing.Point(163, 221)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 2
        Me.CancelBtn.Text = "キャンセル"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'ImgSetField
        '
        Me.ImgSetField.Controls.Add(Me.StandPosField)
        Me.ImgSetField.Controls.Add(Me.TransparentOptCheck)
        Me.ImgSetField.Controls.Add(Me.ImgRefBtn)
        Me.ImgSetField.Controls.Add(Me.ImgDelBtn)
        Me.ImgSetField.Controls.Add(Me.ImgPrevField)
        Me.ImgSetField.Location = New System.Drawing.Point(5, 3)
        Me.ImgSetField.Name = "ImgSetField"
        Me.ImgSetField.Size = New System.Drawing.Size(270, 210)
        Me.ImgSetField.TabIndex = 0
        Me.ImgSetField.TabStop = False
        '
        'StandPosField
        '
        Me.StandPosField.Controls.Add(Me.RightPos)
        Me.StandPosField.Controls.Add(Me.LeftPos)
        Me.StandPosField.Controls.Add(Me.CenterPos)
        Me.StandPosField.Location = New System.Drawing.Point(180, 90)
        Me.StandPosField.Name = "StandPosField"
        Me.StandPosField.Size = New System.Drawing.Size(82, 86)
        Me.StandPosField.TabIndex = 3
        Me.StandPosField.TabStop = False
        Me.StandPosField.Text = "立ち位置"
        '
        'RightPos
        '
        Me.RightPos.AutoSize = True
        Me.RightPos.Location = New System.Drawing.Point(10, 62)
        Me.RightPos.Name = "RightPos"
        Me.RightPos.Size = New System.Drawing.Size(35, 16)
        Me.RightPos.TabIndex = 2
        Me.RightPos.TabStop = True
        Me.RightPos.Text = "右"
        Me.RightPos.UseVisualStyleBackColor = True
        '
        'LeftPos
        '
        Me.LeftPos.AutoSize = True
        Me.LeftPos.Location = New System.Drawing.Point(10, 40)
        Me.LeftPos.Name = "LeftPos"
        Me.LeftPos.Size = New System.Drawing.Size(35, 16)
        Me.LeftPos.TabIndex = 1
        Me.LeftPos.TabStop = True
        Me.LeftPos.Text = "左"
        Me.LeftPos.UseVisualStyleBackColor = True
        '
        'CenterPos
        '
        Me.CenterPos.AutoSize = True
        Me.CenterPos.Location = New System.Drawing.Point(10, 18)
        Me.CenterPos.Name = "CenterPos"
        Me.CenterPos.Size = New System.Drawing.Size(47, 16)
        Me.CenterPos.TabIndex = 0
        Me.CenterPos.TabStop = True
        Me.CenterPos.Text = "中央"
        Me.CenterPos.UseVisualStyleBackColor = True
        '
        'TransparentOptCheck
        '
        Me.TransparentOptCheck.AutoSize = True
        Me.TransparentOptCheck.Location = New System.Drawing.Point(37, 182)
        Me.TransparentOptCheck.Name = "TransparentOptCheck"
        Me.TransparentOptCheck.Size = New System.Drawing.Size(217, 16)
        Me.TransparentOptCheck.TabIndex = 4
        Me.TransparentOptCheck.Text = "指定座標（0,0）の色を透過色に設定する"
        Me.TransparentOptCheck.UseVisualStyleBackColor = True
        '
        'ImgRefBtn
        '
        Me.ImgRefBtn.Location = New System.Drawing.Point(189, 22)
        Me.ImgRefBtn.Name = "ImgRefBtn"
        Me.ImgRefBtn.Size = New System.Drawing.Size(65, 23)
        Me.ImgRefBtn.TabIndex = 1
        Me.ImgRefBtn.Text = "参照"
        Me.ImgRefBtn.UseVisualStyleBackColor = True
        '
        'ImgDelBtn
        '
        Me.ImgDelBtn.Location = New System.Drawing.Point(189, 51)
        Me.ImgDelBtn.Name = "ImgDelBtn"
        Me.ImgDelBtn.Size = New System.Drawing.Size(65, 23)
        Me.ImgDelBtn.TabIndex = 2
        Me.ImgDelBtn.Text = "削除"
        Me.ImgDelBtn.UseVisualStyleBackColor = True
        '
        'ImgPrevField
        '
        Me.ImgPrevField.Controls.Add(Me.PrevPic)
        Me.ImgPrevField.Controls.Add(Me.TempPrevPic)
        Me.ImgPrevField.Location = New System.Drawing.Point(9, 16)
        Me.ImgPrevField.Name = "ImgPrevField"
        Me.ImgPrevField.Size = New System.Drawing.Size(164, 160)
        Me.ImgPrevField.TabIndex = 0
        Me.ImgPrevField.TabStop = False
        Me.ImgPrevField.Text = "プレビュー"
        '
        'PrevPic
        '
        Me.PrevPic.Location = New System.Drawing.Point(17, 18)
        Me.PrevPic.Name = "PrevPic"
        Me.PrevPic.Size = New System.Drawing.Size(130, 130)
        Me.PrevPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PrevPic.TabIndex = 1
        Me.PrevPic.TabStop = False
        '
        'TempPrevPic
        '
        Me.TempPrevPic.Location = New System.Drawing.Point(17, 18)
        Me.TempPrevPic.Name = "TempPrevPic"
        Me.TempPrevPic.Size = New System.Drawing.Size(130, 130)
        Me.TempPrevPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.TempPrevPic.TabIndex = 2
        Me.TempPrevPic.TabStop = False
        Me.TempPrevPic.Visible = False
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.RestoreDirectory = True
        '
        'ImageSetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 254)
        Me.Controls.Add(Me.ImgSetField)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImageSetForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "イメージ設定"
        Me.ImgSetField.ResumeLayout(False)
        Me.ImgSetField.PerformLayout()
        Me.StandPosField.ResumeLayout(False)
        Me.StandPosField.PerformLayout()
        Me.ImgPrevField.ResumeLayout(False)
        CType(Me.PrevPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TempPrevPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents ImgSetField As System.Windows.Forms.GroupBox
    Friend WithEvents ImgRefBtn As System.Windows.Forms.Button
    Friend WithEvents ImgDelBtn As System.Windows.Forms.Button
    Friend WithEvents ImgPrevField As System.Windows.Forms.GroupBox
    Friend WithEvents PrevPic As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TransparentOptCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ResourceCheckTimer As System.Windows.Forms.Timer
    Friend WithEvents TempPrevPic As System.Windows.Forms.PictureBox
    Friend WithEvents StandPosField As System.Windows.Forms.GroupBox
    Friend WithEvents RightPos As System.Windows.Forms.RadioButton
    Friend WithEvents LeftPos As System.Windows.Forms.RadioButton
    Friend WithEvents CenterPos As System.Windows.Forms.RadioButton
End Class
