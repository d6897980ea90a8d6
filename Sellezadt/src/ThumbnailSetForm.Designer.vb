<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThumbnailSetForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ThumbnailSetForm))
        Me.ThumbnailEditField = New System.Windows.Forms.GroupBox
        Me.Thumbnail_ScriptEditField = New System.Windows.Forms.GroupBox
        Me.Thumbnail_LineNoTxt = New System.Windows.Forms.NumericUpDown
        Me.Thumbnail_ScriptTxt = New System.Windows.Forms.TextBox
        Me.Thumbnail_ScriptLabel = New System.Windows.Forms.Label
        Me.Thumbnail_LineNoLabel = New System.Windows.Forms.Label
        Me.Thumbnail_LabelNameEditField = New System.Windows.Forms.GroupBox
        Me.Thumbnail_LabelNameTxt = New System.Windows.Forms.TextBox
        Me.Thumbnail_ScriptListField = New System.Windows.Forms.GroupBox
        Me.Thumbnail_ScriptList = New System.Windows.Forms.ListBox
        Me.Thumbnail_LabelList = New System.Windows.Forms.ListBox
        Me.Thumbnail_ImgEditField = New System.Windows.Forms.GroupBox
        Me.Thumbnail_ImgSetBtn = New System.Windows.Forms.Button
        Me.Thumbnail_ImgTxt = New System.Windows.Forms.TextBox
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.OkBtn = New System.Windows.Forms.Button
        Me.ThumbnailEditField.SuspendLayout()
        Me.Thumbnail_ScriptEditField.SuspendLayout()
        CType(Me.Thumbnail_LineNoTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Thumbnail_LabelNameEditField.SuspendLayout()
        Me.Thumbnail_ScriptListField.SuspendLayout()
        Me.Thumbnail_ImgEditField.SuspendLayout()
        Me.SuspendLayout()
        '
        'ThumbnailEditField
        '
        Me.ThumbnailEditField.Controls.Add(Me.Thumbnail_ScriptEditField)
        Me.ThumbnailEditField.Controls.Add(Me.Thumbnail_LabelNameEditField)
        Me.ThumbnailEditField.Controls.Add(Me.Thumbnail_ScriptListField)
        Me.ThumbnailEditField.Controls.Add(Me.Thumbnail_ImgEditField)
        Me.ThumbnailEditField.Location = New System.Drawing.Point(5, 3)
        Me.ThumbnailEditField.Name = "ThumbnailEditField"
        Me.ThumbnailEditField.Size = New System.Drawing.Size(501, 207)
        Me.ThumbnailEditField.TabIndex = 0
        Me.ThumbnailEditField.TabStop = False
        '
        'Thumbnail_ScriptEditField
        '
        Me.Thumbnail_ScriptEditField.Controls.Add(Me.Thumbnail_LineNoTxt)
        Me.Thumbnail_ScriptEditField.Controls.Add(Me.Thumbnail_ScriptTxt)
        Me.Thumbnail_ScriptEditField.Controls.Add(Me.Thumbnail_ScriptLabel)
        Me.Thumbnail_ScriptEditField.Controls.Add(Me.Thumbnail_LineNoLabel)
        Me.Thumbnail_ScriptEditField.Enabled = False
        Me.Thumbnail_ScriptEditField.Location = New System.Drawing.Point(7, 124)
        Me.Thumbnail_ScriptEditField.Name = "Thumbnail_ScriptEditField"
        Me.Thumbnail_ScriptEditField.Size = New System.Drawing.Size(168, 77)
        Me.Thumbnail_ScriptEditField.TabIndex = 2
        Me.Thumbnail_ScriptEditField.TabStop = False
        Me.Thumbnail_ScriptEditField.Text = "指定スクリプト"
        '
        'Thumbnail_LineNoTxt
        '
        Me.Thumbnail_LineNoTxt.Location = New System.Drawing.Point(64, 22)
        Me.Thumbnail_LineNoTxt.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Thumbnail_LineNoTxt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Thumbnail_LineNoTxt.Name = "Thumbnail_LineNoTxt"
        Me.Thumbnail_LineNoTxt.Size = New System.Drawing.Size(48, 19)
        Me.Thumbnail_LineNoTxt.TabIndex = 1
        Me.Thumbnail_LineNoTxt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Thumbnail_ScriptTxt
        '
        Me.Thumbnail_ScriptTxt.BackColor = System.Drawing.SystemColors.Window
        Me.Thumbnail_ScriptTxt.Location = New System.Drawing.Point(64, 46)
        Me.Thumbnail_ScriptTxt.Name = "Thumbnail_ScriptTxt"
        Me.Thumbnail_ScriptTxt.ReadOnly = True
        Me.Thumbnail_ScriptTxt.Size = New System.Drawing.Size(94, 19)
        Me.Thumbnail_ScriptTxt.TabIndex = 3
        '
        'Thumbnail_ScriptLabel
        '
        Me.Thumbnail_ScriptLabel.AutoSize = True
        Me.Thumbnail_ScriptLabel.Location = New System.Drawing.Point(11, 49)
        Me.Thumbnail_ScriptLabel.Name = "Thumbnail_ScriptLabel"
        Me.Thumbnail_ScriptLabel.Size = New System.Drawing.Size(52, 12)
        Me.Thumbnail_ScriptLabel.TabIndex = 2
        Me.Thumbnail_ScriptLabel.Text = "スクリプト："
        '
        'Thumbnail_LineNoLabel
        '
        Me.Thumbnail_LineNoLabel.AutoSize = True
        Me.Thumbnail_LineNoLabel.Location = New System.Drawing.Point(11, 24)
        Me.Thumbnail_LineNoLabel.Name = "Thumbnail_LineNoLabel"
        Me.Thumbnail_LineNoLabel.Size = New System.Drawing.Size(47, 12)
        Me.Thumbnail_LineNoLabel.TabIndex = 0
        Me.Thumbnail_LineNoLabel.Text = "行番号："
        '
        'Thumbnail_LabelNameEditField
        '
        Me.Thumbnail_LabelNameEditField.Controls.Add(Me.Thumbnail_LabelNameTxt)
        Me.Thumbnail_LabelNameEditField.Location = New System.Drawing.Point(7, 70)
        Me.Thumbnail_LabelNameEditField.Name = "Thumbnail_LabelNameEditField"
        Me.Thumbnail_LabelNameEditField.Size = New System.Drawing.Size(168, 48)
        Me.Thumbnail_LabelNameEditField.TabIndex = 1
        Me.Thumbnail_LabelNameEditField.TabStop = False
        Me.Thumbnail_LabelNameEditField.Text = "指定ラベル"
        '
        'Thumbnail_LabelNameTxt
        '
        Me.Thumbnail_LabelNameTxt.BackColor = System.Drawing.SystemColors.Window
        Me.Thumbnail_LabelNameTxt.Location = New System.Drawing.Point(16, 18)
        Me.Thumbnail_LabelNameTxt.Name = "Thumbnail_LabelNameTxt"
        Me.Thumbnail_LabelNameTxt.Size = New System.Drawing.Size(142, 19)
        Me.Thumbnail_LabelNameTxt.TabIndex = 0
        '
        'Thumbnail_ScriptListField
        '
        Me.Thumbnail_ScriptListField.Controls.Add(Me.Thumbnail_ScriptList)
        Me.Thumbnail_ScriptListField.Controls.Add(Me.Thumbnail_LabelList)
        Me.Thumbnail_ScriptListField.Location = New System.Drawing.Point(181, 16)
        Me.Thumbnail_ScriptListField.Name = "Thumbnail_ScriptListField"
        Me.Thumbnail_ScriptListField.Size = New System.Drawing.Size(313, 185)
        Me.Thumbnail_ScriptListField.TabIndex = 3
        Me.Thumbnail_ScriptListField.TabStop = False
        Me.Thumbnail_ScriptListField.Text = "指定可能なラベル＆スクリプト一覧"
        '
        'Thumbnail_ScriptList
        '
        Me.Thumbnail_ScriptList.FormattingEnabled = True
        Me.Thumbnail_ScriptList.ItemHeight = 12
        Me.Thumbnail_ScriptList.Location = New System.Drawing.Point(135, 20)
        Me.Thumbnail_ScriptList.Name = "Thumbnail_ScriptList"
        Me.Thumbnail_ScriptList.Size = New System.Drawing.Size(170, 148)
        Me.Thumbnail_ScriptList.TabIndex = 2
        '
        'Thumbnail_LabelList
        '
        Me.Thumbnail_LabelList.FormattingEnabled = True
        Me.Thumbnail_LabelList.ItemHeight = 12
        Me.Thumbnail_LabelList.Location = New System.Drawing.Point(9, 20)
        Me.Thumbnail_LabelList.Name = "Thumbnail_LabelList"
        Me.Thumbnail_LabelList.Size = New System.Drawing.Size(120, 148)
        Me.Thumbnail_LabelList.TabIndex = 0
        '
        'Thumbnail_ImgEditField
        '
        Me.Thumbnail_ImgEditField.Controls.Add(Me.Thumbnail_ImgSetBtn)
        Me.Thumbnail_ImgEditField.Controls.Add(Me.Thumbnail_ImgTxt)
        Me.Thumbnail_ImgEditField.Location = New System.Drawing.Point(7, 16)
        Me.Thumbnail_ImgEditField.Name = "Thumbnail_ImgEditField"
        Me.Thumbnail_ImgEditField.Size = New System.Drawing.Size(168, 48)
        Me.Thumbnail_ImgEditField.TabIndex = 0
        Me.Thumbnail_ImgEditField.TabStop = False
        Me.Thumbnail_ImgEditField.Text = "イメージ"
        '
        'Thumbnail_ImgSetBtn
        '
        Me.Thumbnail_ImgSetBtn.Location = New System.Drawing.Point(111, 16)
        Me.Thumbnail_ImgSetBtn.Name = "Thumbnail_ImgSetBtn"
        Me.Thumbnail_ImgSetBtn.Size = New System.Drawing.Size(47, 23)
        Me.Thumbnail_ImgSetBtn.TabIndex = 1
        Me.Thumbnail_ImgSetBtn.Tag = ""
        Me.Thumbnail_ImgSetBtn.Text = "設定..."
        Me.Thumbnail_ImgSetBtn.UseVisualStyleBackColor = True
        '
        'Thumbnail_ImgTxt
        '
        Me.Thumbnail_ImgTxt.BackColor = System.Drawing.SystemColors.Window
        Me.Thumbnail_ImgTxt.Location = New System.Drawing.Point(16, 18)
        Me.Thumbnail_ImgTxt.Name = "Thumbnail_ImgTxt"
        Me.Thumbnail_ImgTxt.ReadOnly = True
        Me.Thumbnail_ImgTxt.Size = New System.Drawing.Size(89, 19)
        Me.Thumbnail_ImgTxt.TabIndex = 0
        Me.Thumbnail_ImgTxt.Tag = ""
        '
        'CancelBtn
        '
        Me.CancelBtn.Location = New System.Drawing.Point(310, 221)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 2
        Me.CancelBtn.Text = "キャンセル"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Enabled = False
        Me.OkBtn.Location = New System.Drawing.Point(142, 221)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(75, 23)
        Me.OkBtn.TabIndex = 1
        Me.OkBtn.Text = "OK"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'ThumbnailSetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(511, 259)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.ThumbnailEditField)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ThumbnailSetForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "サムネイル設定"
        Me.ThumbnailEditField.ResumeLayout(False)
        Me.Thumbnail_ScriptEditField.ResumeLayout(False)
        Me.Thumbnail_ScriptEditField.PerformLayout()
        CType(Me.Thumbnail_LineNoTxt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Thumbnail_LabelNameEditField.ResumeLayout(False)
        Me.Thumbnail_LabelNameEditField.PerformLayout()
        Me.Thumbnail_ScriptListField.ResumeLayout(False)
        Me.Thumbnail_ImgEditField.ResumeLayout(False)
        Me.Thumbnail_ImgEditField.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ThumbnailEditField As System.Windows.Forms.GroupBox
    Friend WithEvents Thumbnail_ImgEditField As System.Windows.Forms.GroupBox
    Friend WithEvents Thumbnail_ImgSetBtn As System.Windows.Forms.Button
    Friend WithEvents Thumbnail_ImgTxt As System.Windows.Forms.TextBox
    Friend WithEvents Thumbnail_LabelNameEditField As System.Windows.Forms.GroupBox
    Friend WithEvents Thumbnail_LabelNameTxt As System.Windows.Forms.TextBox
    Friend WithEvents Thumbnail_ScriptListField As System.Windows.Forms.GroupBox
    Friend WithEvents Thumbnail_LabelList As System.Windows.Forms.ListBox
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents Thumbnail_ScriptEditField As System.Windows.Forms.GroupBox
    Friend WithEvents Thumbnail_ScriptTxt As System.Windows.Forms.TextBox
    Friend WithEvents Thumbnail_ScriptLabel As System.Windows.Forms.Label
    Friend WithEvents Thumbnail_LineNoLabel As System.Windows.Forms.Label
    Friend WithEvents Thumbnail_ScriptList As System.Windows.Forms.ListBox
    Friend WithEvents Thumbnail_LineNoTxt As System.Windows.Forms.NumericUpDown
End Class
