<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtraPrevForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExtraPrevForm))
        Me.ResourceCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TempExtraBgPic = New System.Windows.Forms.PictureBox
        CType(Me.TempExtraBgPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TempExtraBgPic
        '
        Me.TempExtraBgPic.BackColor = System.Drawing.Color.Transparent
        Me.TempExtraBgPic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TempExtraBgPic.Location = New System.Drawing.Point(0, 0)
        Me.TempExtraBgPic.Name = "TempExtraBgPic"
        Me.TempExtraBgPic.Size = New System.Drawing.Size(479, 480)
        Me.TempExtraBgPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TempExtraBgPic.TabIndex = 144
        Me.TempExtraBgPic.TabStop = False
        Me.TempExtraBgPic.Visible = False
        '
        'ExtraPrevForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(479, 480)
        Me.Controls.Add(Me.TempExtraBgPic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ExtraPrevForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "無題"
        CType(Me.TempExtraBgPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ResourceCheckTimer As System.Windows.Forms.Timer
    Friend WithEvents TempExtraBgPic As System.Windows.Forms.PictureBox
End Class
