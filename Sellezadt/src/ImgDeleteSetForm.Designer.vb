<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImgDeleteSetForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImgDeleteSetForm))
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.OkBtn = New System.Windows.Forms.Button
        Me.ImgDeleteSetField = New System.Windows.Forms.GroupBox
        Me.StandPosField = New System.Windows.Forms.GroupBox
        Me.RightPos = New System.Windows.Forms.RadioButton
        Me.LeftPos = New System.Windows.Forms.RadioButton
        Me.CenterPos = New System.Windows.Forms.RadioButton
        Me.ExplanationLabel = New System.Windows.Forms.Label
        Me.ImgDeleteSetField.SuspendLayout()
        Me.StandPosField.SuspendLayout()
        Me.SuspendLayout()
        '
        'CancelBtn
        '
        Me.CancelBtn.Location = New System.Drawing.Point(152, 106)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 6
        Me.CancelBtn.Text = "キャンセル"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(38, 106)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(75, 23)
        Me.OkBtn.TabIndex = 5
        Me.OkBtn.Text = "OK"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'ImgDeleteSetField
        '
        Me.ImgDeleteSetField.Controls.Add(Me.StandPosField)
        Me.ImgDeleteSetField.Controls.Add(Me.ExplanationLabel)
        Me.ImgDeleteSetField.Location = New System.Drawing.Point(5, 3)
        Me.ImgDeleteSetField.Name = "ImgDeleteSetField"
        Me.ImgDeleteSetField.Size = New System.Drawing.Size(252, 93)
        Me.ImgDeleteSetField.TabIndex = 7
        Me.ImgDeleteSetField.TabStop = False
        '
        'StandPosField
        '
        Me.StandPosField.Controls.Add(Me.RightPos)
        Me.StandPosField.Controls.Add(Me.LeftPos)
        Me.StandPosField.Controls.Add(Me.CenterPos)
        Me.StandPosField.Location = New System.Drawing.Point(7, 42)
        Me.StandPosField.Name = "StandPosField"
        Me.StandPosField.Size = New System.Drawing.Size(238, 45)
        Me.StandPosField.TabIndex = 6
        Me.StandPosField.TabStop = False
        Me.StandPosField.Text = "立ち位置"
        '
        'RightPos
        '
        Me.RightPos.AutoSize = True
        Me.RightPos.Location = New System.Drawing.Point(126, 18)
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
        Me.LeftPos.Location = New System.Drawing.Point(75, 18)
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
        'ExplanationLabel
        '
        Me.ExplanationLabel.AutoSize = True
        Me.ExplanationLabel.Location = New System.Drawing.Point(7, 15)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(210, 12)
        Me.ExplanationLabel.TabIndex = 5
        Me.ExplanationLabel.Text = "指定された立ち位置のイメージを削除します"
        '
        'ImgDeleteSetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(263, 140)
        Me.Controls.Add(Me.ImgDeleteSetField)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImgDeleteSetForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "イメージ削除設定"
        Me.ImgDeleteSetField.ResumeLayout(False)
        Me.ImgDeleteSetField.PerformLayout()
        Me.StandPosField.ResumeLayout(False)
        Me.StandPosField.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents ImgDeleteSetField As System.Windows.Forms.GroupBox
    Friend WithEvents StandPosField As System.Windows.Forms.GroupBox
    Friend WithEvents RightPos As System.Windows.Forms.RadioButton
    Friend WithEvents LeftPos As System.Windows.Forms.RadioButton
    Friend WithEvents CenterPos As System.Windows.Forms.RadioButton
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label
End Class
