<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProgress
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProgress))
        Me.PBProgress = New System.Windows.Forms.ProgressBar
        Me.LblProgress = New System.Windows.Forms.Label
        Me.PicProgress = New System.Windows.Forms.PictureBox
        CType(Me.PicProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PBProgress
        '
        Me.PBProgress.Location = New System.Drawing.Point(77, 41)
        Me.PBProgress.MarqueeAnimationSpeed = 20
        Me.PBProgress.Name = "PBProgress"
        Me.PBProgress.Size = New System.Drawing.Size(250, 15)
        Me.PBProgress.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.PBProgress.TabIndex = 0
        '
        'LblProgress
        '
        Me.LblProgress.Location = New System.Drawing.Point(77, 20)
        Me.LblProgress.Name = "LblProgress"
        Me.LblProgress.Size = New System.Drawing.Size(250, 15)
        Me.LblProgress.TabIndex = 0
        '
        'PicProgress
        '
        Me.PicProgress.ErrorImage = Nothing
        Me.PicProgress.Image = CType(resources.GetObject("PicProgress.Image"), System.Drawing.Image)
        Me.PicProgress.InitialImage = Nothing
        Me.PicProgress.Location = New System.Drawing.Point(16, 13)
        Me.PicProgress.Name = "PicProgress"
        Me.PicProgress.Size = New System.Drawing.Size(50, 50)
        Me.PicProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicProgress.TabIndex = 0
        Me.PicProgress.TabStop = False
        '
        'FrmProgress
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(344, 76)
        Me.ControlBox = False
        Me.Controls.Add(Me.PBProgress)
        Me.Controls.Add(Me.LblProgress)
        Me.Controls.Add(Me.PicProgress)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(360, 115)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(360, 115)
        Me.Name = "FrmProgress"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "请稍候..."
        CType(Me.PicProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PBProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents LblProgress As System.Windows.Forms.Label
    Friend WithEvents PicProgress As System.Windows.Forms.PictureBox
End Class
