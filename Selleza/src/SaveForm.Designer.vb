<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaveForm))
        Me.SavePic = New System.Windows.Forms.PictureBox()
        Me.TempSavePic = New System.Windows.Forms.PictureBox()
        Me.ShownFormCheckTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SavePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TempSavePic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SavePic
        '
        Me.SavePic.BackColor = System.Drawing.SystemColors.Control
        Me.SavePic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SavePic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SavePic.Location = New System.Drawing.Point(0, 0)
        Me.SavePic.Name = "SavePic"
        Me.SavePic.Size = New System.Drawing.Size(324, 278)
        Me.SavePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SavePic.TabIndex = 2
        Me.SavePic.TabStop = False
        '
        'TempSavePic
        '
        Me.TempSavePic.Location = New System.Drawing.Point(0, 0)
        Me.TempSavePic.Name = "TempSavePic"
        Me.TempSavePic.Size = New System.Drawing.Size(30, 30)
        Me.TempSavePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TempSavePic.TabIndex = 3
        Me.TempSavePic.TabStop = False
        Me.TempSavePic.Visible = False
        '
        'ShownFormCheckTimer
        '
        Me.ShownFormCheckTimer.Enabled = True
        Me.ShownFormCheckTimer.Interval = 10
        '
        'SaveForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(324, 278)
        Me.Controls.Add(Me.TempSavePic)
        Me.Controls.Add(Me.SavePic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SaveForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "セーブ"
        CType(Me.SavePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TempSavePic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SavePic As System.Windows.Forms.PictureBox
    Friend WithEvents TempSavePic As System.Windows.Forms.PictureBox
    Friend WithEvents ShownFormCheckTimer As System.Windows.Forms.Timer
End Class
