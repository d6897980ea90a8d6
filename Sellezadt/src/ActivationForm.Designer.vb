<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivationForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivationForm))
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.LicenseKeyInputField = New System.Windows.Forms.GroupBox()
        Me.LicenseKeyTxt = New System.Windows.Forms.TextBox()
        Me.LicenseKeyLabel = New System.Windows.Forms.Label()
        Me.Note = New System.Windows.Forms.Label()
        Me.LicenseKeyInputField.SuspendLayout()
        Me.SuspendLayout()
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(59, 118)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(75, 23)
        Me.OkBtn.TabIndex = 1
        Me.OkBtn.Text = "OK"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.Location = New System.Drawing.Point(187, 118)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 2
        Me.CancelBtn.Text = "キャンセル"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'LicenseKeyInputField
        '
        Me.LicenseKeyInputField.Controls.Add(Me.LicenseKeyTxt)
        Me.LicenseKeyInputField.Controls.Add(Me.LicenseKeyLabel)
        Me.LicenseKeyInputField.Controls.Add(Me.Note)
        Me.LicenseKeyInputField.Location = New System.Drawing.Point(5, 3)
        Me.LicenseKeyInputField.Name = "LicenseKeyInputField"
        Me.LicenseKeyInputField.Size = New System.Drawing.Size(303, 103)
        Me.LicenseKeyInputField.TabIndex = 0
        Me.LicenseKeyInputField.TabStop = False
        '
        'LicenseKeyTxt
        '
        Me.LicenseKeyTxt.Location = New System.Drawing.Point(114, 69)
        Me.LicenseKeyTxt.Name = "LicenseKeyTxt"
        Me.LicenseKeyTxt.Size = New System.Drawing.Size(171, 19)
        Me.LicenseKeyTxt.TabIndex = 2
        '
        'LicenseKeyLabel
        '
        Me.LicenseKeyLabel.AutoSize = True
        Me.LicenseKeyLabel.Location = New System.Drawing.Point(32, 72)
        Me.LicenseKeyLabel.Name = "LicenseKeyLabel"
        Me.LicenseKeyLabel.Size = New System.Drawing.Size(76, 12)
        Me.LicenseKeyLabel.TabIndex = 1
        Me.LicenseKeyLabel.Text = "ライセンスキー："
        '
        'Note
        '
        Me.Note.Location = New System.Drawing.Point(7, 15)
        Me.Note.Name = "Note"
        Me.Note.Size = New System.Drawing.Size(290, 41)
        Me.Note.TabIndex = 0
        Me.Note.Text = vbCrLf & "ライセンスキーを入力して下さい。" & vbCrLf & " ※キャンセルを選択した場合は、試用モードで起動します。"
        '
        'ActivationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(313, 153)
        Me.Controls.Add(Me.LicenseKeyInputField)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActivationForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ライセンス認証"
        Me.LicenseKeyInputField.ResumeLayout(False)
        Me.LicenseKeyInputField.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents LicenseKeyInputField As System.Windows.Forms.GroupBox
    Friend WithEvents Note As System.Windows.Forms.Label
    Friend WithEvents LicenseKeyTxt As System.Windows.Forms.TextBox
    Friend WithEvents LicenseKeyLabel As System.Windows.Forms.Label
End Class
