<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VerInfoForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VerInfoForm))
        Me.VerInfoField = New System.Windows.Forms.GroupBox()
        Me.VerLabel = New System.Windows.Forms.Label()
        Me.CopyrightLabel = New System.Windows.Forms.Label()
        Me.TittleLabel = New System.Windows.Forms.Label()
        Me.IconPic = New System.Windows.Forms.PictureBox()
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.VerInfoField.SuspendLayout()
        CType(Me.IconPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VerInfoField
        '
        Me.VerInfoField.Controls.Add(Me.VerLabel)
        Me.VerInfoField.Controls.Add(Me.CopyrightLabel)
        Me.VerInfoField.Controls.Add(Me.TittleLabel)
        Me.VerInfoField.Controls.Add(Me.IconPic)
        Me.VerInfoField.Location = New System.Drawing.Point(5, 3)
        Me.VerInfoField.Name = "VerInfoField"
        Me.VerInfoField.Size = New System.Drawing.Size(362, 95)
        Me.VerInfoField.TabIndex = 0
        Me.VerInfoField.TabStop = False
        '
        'VerLabel
        '
        Me.VerLabel.AutoSize = True
        Me.VerLabel.Location = New System.Drawing.Point(75, 40)
        Me.VerLabel.Name = "VerLabel"
        Me.VerLabel.Size = New System.Drawing.Size(70, 12)
        Me.VerLabel.TabIndex = 1
        Me.VerLabel.Text = "Version 1.0.1"
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.AutoSize = True
        Me.CopyrightLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CopyrightLabel.Location = New System.Drawing.Point(75, 70)
        Me.CopyrightLabel.Name = "CopyrightLabel"
        Me.CopyrightLabel.Size = New System.Drawing.Size(283, 12)
        Me.CopyrightLabel.TabIndex = 2
        Me.CopyrightLabel.Text = "Copyright (c) 2016-2017 NORLALIX. All rights reserved."
        '
        'TittleLabel
        '
        Me.TittleLabel.AutoSize = True
        Me.TittleLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TittleLabel.Location = New System.Drawing.Point(75, 20)
        Me.TittleLabel.Name = "TittleLabel"
        Me.TittleLabel.Size = New System.Drawing.Size(111, 12)
        Me.TittleLabel.TabIndex = 0
        Me.TittleLabel.Text = "ツクって ADV!! Lite"
        '
        'IconPic
        '
        Me.IconPic.Location = New System.Drawing.Point(20, 20)
        Me.IconPic.Name = "IconPic"
        Me.IconPic.Size = New System.Drawing.Size(32, 32)
        Me.IconPic.TabIndex = 0
        Me.IconPic.TabStop = False
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(152, 110)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(75, 23)
        Me.OkBtn.TabIndex = 1
        Me.OkBtn.Text = "OK"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'VerInfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 148)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.VerInfoField)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VerInfoForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バージョン情報"
        Me.VerInfoField.ResumeLayout(False)
        Me.VerInfoField.PerformLayout()
        CType(Me.IconPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VerInfoField As System.Windows.Forms.GroupBox
    Friend WithEvents IconPic As System.Windows.Forms.PictureBox
    Friend WithEvents TittleLabel As System.Windows.Forms.Label
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents VerLabel As System.Windows.Forms.Label
End Class
