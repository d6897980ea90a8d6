<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextEditForm))
        Me.TextEditField = New System.Windows.Forms.GroupBox()
        Me.WordTxt = New System.Windows.Forms.TextBox()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.TextEditField.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextEditField
        '
        Me.TextEditField.Controls.Add(Me.WordTxt)
        Me.TextEditField.Location = New System.Drawing.Point(5, 3)
        Me.TextEditField.Name = "TextEditField"
        Me.TextEditField.Size = New System.Drawing.Size(336, 87)
        Me.TextEditField.TabIndex = 0
        Me.TextEditField.TabStop = False
        '
        'WordTxt
        '
        Me.WordTxt.Location = New System.Drawing.Point(10, 18)
        Me.WordTxt.Multiline = True
        Me.WordTxt.Name = "WordTxt"
        Me.WordTxt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.WordTxt.Size = New System.Drawing.Size(317, 58)
        Me.WordTxt.TabIndex = 0
        '
        'CancelBtn
        '
        Me.CancelBtn.Location = New System.Drawing.Point(203, 101)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 2
        Me.CancelBtn.Text = "キャンセル"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(73, 101)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(75, 23)
        Me.OkBtn.TabIndex = 1
        Me.OkBtn.Text = "OK"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'TextEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 136)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.TextEditField)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TextEditForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "テキスト設定"
        Me.TextEditField.ResumeLayout(False)
        Me.TextEditField.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextEditField As System.Windows.Forms.GroupBox
    Friend WithEvents WordTxt As System.Windows.Forms.TextBox
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents OkBtn As System.Windows.Forms.Button
End Class
