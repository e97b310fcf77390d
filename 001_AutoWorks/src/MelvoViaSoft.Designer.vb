<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MelvoViaSoft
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MelvoViaSoft))
    Me.PictureSKS = New System.Windows.Forms.PictureBox()
    Me.LinkReg = New System.Windows.Forms.LinkLabel()
    Me.LinkAdv = New System.Windows.Forms.LinkLabel()
    Me.LinkAbout = New System.Windows.Forms.LinkLabel()
    Me.RichTextInfo = New System.Windows.Forms.RichTextBox()
    CType(Me.PictureSKS, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'PictureSKS
    '
    Me.PictureSKS.Cursor = System.Windows.Forms.Cursors.Hand
    Me.PictureSKS.ErrorImage = Nothing
    Me.PictureSKS.Image = CType(resources.GetObject("PictureSKS.Image"), System.Drawing.Image)
    Me.PictureSKS.InitialImage = Nothing
    Me.PictureSKS.Location = New System.Drawing.Point(9, 21)
    Me.PictureSKS.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
    Me.PictureSKS.Name = "PictureSKS"
    Me.PictureSKS.Size = New System.Drawing.Size(128, 127)
    Me.PictureSKS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
    Me.PictureSKS.TabIndex = 199
    Me.PictureSKS.TabStop = False
    '
    'LinkReg
    '
    Me.LinkReg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.LinkReg.AutoSize = True
    Me.LinkReg.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.LinkReg.Location = New System.Drawing.Point(295, 177)
    Me.LinkReg.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
    Me.LinkReg.Name = "LinkReg"
    Me.LinkReg.Size = New System.Drawing.Size(72, 16)
    Me.LinkReg.TabIndex = 200
    Me.LinkReg.TabStop = True
    Me.LinkReg.Text = "我要升级"
    '
    'LinkAdv
    '
    Me.LinkAdv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.LinkAdv.AutoSize = True
    Me.LinkAdv.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.LinkAdv.Location = New System.Drawing.Point(164, 177)
    Me.LinkAdv.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
    Me.LinkAdv.Name = "LinkAdv"
    Me.LinkAdv.Size = New System.Drawing.Size(72, 16)
    Me.LinkAdv.TabIndex = 202
    Me.LinkAdv.TabStop = True
    Me.LinkAdv.Text = "了解更多"
    '
    'LinkAbout
    '
    Me.LinkAbout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.LinkAbout.AutoSize = True
    Me.LinkAbout.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.LinkAbout.Location = New System.Drawing.Point(18, 177)
    Me.LinkAbout.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
    Me.LinkAbout.Name = "LinkAbout"
    Me.LinkAbout.Size = New System.Drawing.Size(112, 16)
    Me.LinkAbout.TabIndex = 203
    Me.LinkAbout.TabStop = True
    Me.LinkAbout.Text = "关于MelvoVia"
    '
    'RichTextInfo
    '
    Me.RichTextInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.RichTextInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.RichTextInfo.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.RichTextInfo.ForeColor = System.Drawing.Color.Red
    Me.RichTextInfo.Location = New System.Drawing.Point(148, 56)
    Me.RichTextInfo.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
    Me.RichTextInfo.Name = "RichTextInfo"
    Me.RichTextInfo.ReadOnly = True
    Me.RichTextInfo.Size = New System.Drawing.Size(232, 81)
    Me.RichTextInfo.TabIndex = 204
    Me.RichTextInfo.Text = ""
    '
    'MelvoViaSoft
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(398, 218)
    Me.Controls.Add(Me.RichTextInfo)
    Me.Controls.Add(Me.LinkAbout)
    Me.Controls.Add(Me.LinkAdv)
    Me.Controls.Add(Me.LinkReg)
    Me.Controls.Add(Me.PictureSKS)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "MelvoViaSoft"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "MelvoVia"
    CType(Me.PictureSKS, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents PictureSKS As System.Windows.Forms.PictureBox
  Friend WithEvents LinkReg As System.Windows.Forms.LinkLabel
  Friend WithEvents LinkAdv As System.Windows.Forms.LinkLabel
  Friend WithEvents LinkAbout As System.Windows.Forms.LinkLabel
  Friend WithEvents RichTextInfo As System.Windows.Forms.RichTextBox
End Class
