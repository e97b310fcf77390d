<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressWin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgressWin))
        Me.ProgressBarMain = New System.Windows.Forms.ProgressBar()
        Me.PreviewPic = New System.Windows.Forms.PictureBox()
        CType(Me.PreviewPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBarMain
        '
        Me.ProgressBarMain.Location = New System.Drawing.Point(6, 8)
        Me.ProgressBarMain.Name = "ProgressBarMain"
        Me.ProgressBarMain.Size = New System.Drawing.Size(282, 34)
        Me.ProgressBarMain.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBarMain.TabIndex = 1
        '
        'PreviewPic
        '
        Me.PreviewPic.Image = CType(resources.GetObject("PreviewPic.Image"), System.Drawing.Image)
        Me.PreviewPic.Location = New System.Drawing.Point(6, 47)
        Me.PreviewPic.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PreviewPic.Name = "PreviewPic"
        Me.PreviewPic.Size = New System.Drawing.Size(282, 192)
        Me.PreviewPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PreviewPic.TabIndex = 196
        Me.PreviewPic.TabStop = False
        '
        'ProgressWin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 244)
        Me.Controls.Add(Me.PreviewPic)
        Me.Controls.Add(Me.ProgressBarMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProgressWin"
        Me.Text = "正在执行，请耐心等待..."
        Me.TopMost = True
        CType(Me.PreviewPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBarMain As System.Windows.Forms.ProgressBar
    Friend WithEvents PreviewPic As System.Windows.Forms.PictureBox
End Class
