<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StaffrollPrevForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StaffrollPrevForm))
        Me.MainPic = New System.Windows.Forms.PictureBox()
        Me.StaffRollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TempMainPic = New System.Windows.Forms.PictureBox()
        Me.StaffRollPic = New System.Windows.Forms.PictureBox()
        CType(Me.MainPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TempMainPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StaffRollPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainPic
        '
        Me.MainPic.BackColor = System.Drawing.Color.Transparent
        Me.MainPic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPic.Location = New System.Drawing.Point(0, 0)
        Me.MainPic.Name = "MainPic"
        Me.MainPic.Size = New System.Drawing.Size(479, 480)
        Me.MainPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MainPic.TabIndex = 10
        Me.MainPic.TabStop = False
        '
        'StaffRollTimer
        '
        Me.StaffRollTimer.Interval = 5000
        '
        'TempMainPic
        '
        Me.TempMainPic.BackColor = System.Drawing.Color.Transparent
        Me.TempMainPic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TempMainPic.Location = New System.Drawing.Point(0, 0)
        Me.TempMainPic.Name = "TempMainPic"
        Me.TempMainPic.Size = New System.Drawing.Size(479, 480)
        Me.TempMainPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TempMainPic.TabIndex = 11
        Me.TempMainPic.TabStop = False
        Me.TempMainPic.Visible = False
        '
        'StaffRollPic
        '
        Me.StaffRollPic.BackColor = System.Drawing.Color.Transparent
        Me.StaffRollPic.Location = New System.Drawing.Point(49, 59)
        Me.StaffRollPic.Name = "StaffRollPic"
        Me.StaffRollPic.Size = New System.Drawing.Size(375, 360)
        Me.StaffRollPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StaffRollPic.TabIndex = 12
        Me.StaffRollPic.TabStop = False
        Me.StaffRollPic.Visible = False
        '
        'StaffrollPrevForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(479, 480)
        Me.Controls.Add(Me.StaffRollPic)
        Me.Controls.Add(Me.MainPic)
        Me.Controls.Add(Me.TempMainPic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "StaffrollPrevForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "無題"
        CType(Me.MainPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TempMainPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StaffRollPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainPic As System.Windows.Forms.PictureBox
    Friend WithEvents StaffRollTimer As System.Windows.Forms.Timer
    Friend WithEvents TempMainPic As System.Windows.Forms.PictureBox
    Friend WithEvents StaffRollPic As System.Windows.Forms.PictureBox
End Class
