<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PackSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PackSettings))
        Me.S_IgnoreCase = New System.Windows.Forms.CheckBox()
        Me.S_NewStr = New System.Windows.Forms.TextBox()
        Me.S_Search = New System.Windows.Forms.TextBox()
        Me.S_Suffix = New System.Windows.Forms.TextBox()
        Me.S_Prefix = New System.Windows.Forms.TextBox()
        Me.LAB007001 = New System.Windows.Forms.Label()
        Me.LAB007002 = New System.Windows.Forms.Label()
        Me.LAB007003 = New System.Windows.Forms.Label()
        Me.LAB007004 = New System.Windows.Forms.Label()
        Me.LAB007005 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.S_RenameRule = New System.Windows.Forms.TextBox()
        Me.GRP007003 = New System.Windows.Forms.GroupBox()
        Me.LAB007006 = New System.Windows.Forms.Label()
        Me.LAB007007 = New System.Windows.Forms.Label()
        Me.GRP007001 = New System.Windows.Forms.GroupBox()
        Me.S_PackLib = New System.Windows.Forms.CheckBox()
        Me.ReNameProp = New System.Windows.Forms.RadioButton()
        Me.ReNameReplace = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GRP007002 = New System.Windows.Forms.GroupBox()
        Me.GRP007003.SuspendLayout()
        Me.GRP007001.SuspendLayout()
        Me.GRP007002.SuspendLayout()
        Me.SuspendLayout()
        '
        'S_IgnoreCase
        '
        Me.S_IgnoreCase.AutoSize = True
        Me.S_IgnoreCase.Checked = True
        Me.S_IgnoreCase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_IgnoreCase.Enabled = False
        Me.S_IgnoreCase.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.S_IgnoreCase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_IgnoreCase.Location = New System.Drawing.Point(107, 27)
        Me.S_IgnoreCase.Name = "S_IgnoreCase"
        Me.S_IgnoreCase.Size = New System.Drawing.Size(84, 16)
        Me.S_IgnoreCase.TabIndex = 120
        Me.S_IgnoreCase.Text = "忽略大小写"
        Me.S_IgnoreCase.UseVisualStyleBackColor = True
        '
        'S_NewStr
        '
        Me.S_NewStr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_NewStr.Location = New System.Drawing.Point(352, 54)
        Me.S_NewStr.Name = "S_NewStr"
        Me.S_NewStr.Size = New System.Drawing.Size(138, 21)
        Me.S_NewStr.TabIndex = 119
        '
        'S_Search
        '
        Me.S_Search.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_Search.Location = New System.Drawing.Point(107, 56)
        Me.S_Search.Name = "S_Search"
        Me.S_Search.Size = New System.Drawing.Size(130, 21)
        Me.S_Search.TabIndex = 116
        '
        'S_Suffix
        '
        Me.S_Suffix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_Suffix.Location = New System.Drawing.Point(352, 22)
        Me.S_Suffix.Name = "S_Suffix"
        Me.S_Suffix.Size = New System.Drawing.Size(138, 21)
        Me.S_Suffix.TabIndex = 114
        Me.S_Suffix.Text = "-{NEW}"
        '
        'S_Prefix
        '
        Me.S_Prefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.S_Prefix.Location = New System.Drawing.Point(107, 22)
        Me.S_Prefix.Name = "S_Prefix"
        Me.S_Prefix.Size = New System.Drawing.Size(130, 21)
        Me.S_Prefix.TabIndex = 111
        '
        'LAB007001
        '
        Me.LAB007001.AutoSize = True
        Me.LAB007001.Location = New System.Drawing.Point(28, 27)
        Me.LAB007001.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LAB007001.Name = "LAB007001"
        Me.LAB007001.Size = New System.Drawing.Size(65, 12)
        Me.LAB007001.TabIndex = 121
        Me.LAB007001.Text = "添加前缀："
        '
        'LAB007002
        '
        Me.LAB007002.AutoSize = True
        Me.LAB007002.Location = New System.Drawing.Point(276, 26)
        Me.LAB007002.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LAB007002.Name = "LAB007002"
        Me.LAB007002.Size = New System.Drawing.Size(65, 12)
        Me.LAB007002.TabIndex = 122
        Me.LAB007002.Text = "添加后缀："
        '
        'LAB007003
        '
        Me.LAB007003.AutoSize = True
        Me.LAB007003.Location = New System.Drawing.Point(10, 28)
        Me.LAB007003.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LAB007003.Name = "LAB007003"
        Me.LAB007003.Size = New System.Drawing.Size(65, 12)
        Me.LAB007003.TabIndex = 123
        Me.LAB007003.Text = "字符替换："
        '
        'LAB007004
        '
        Me.LAB007004.AutoSize = True
        Me.LAB007004.Location = New System.Drawing.Point(28, 62)
        Me.LAB007004.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LAB007004.Name = "LAB007004"
        Me.LAB007004.Size = New System.Drawing.Size(65, 12)
        Me.LAB007004.TabIndex = 124
        Me.LAB007004.Text = "原字符串："
        '
        'LAB007005
        '
        Me.LAB007005.AutoSize = True
        Me.LAB007005.Location = New System.Drawing.Point(276, 58)
        Me.LAB007005.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LAB007005.Name = "LAB007005"
        Me.LAB007005.Size = New System.Drawing.Size(65, 12)
        Me.LAB007005.TabIndex = 125
        Me.LAB007005.Text = "新字符串："
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnOK.Location = New System.Drawing.Point(307, 389)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 25)
        Me.btnOK.TabIndex = 200
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'S_RenameRule
        '
        Me.S_RenameRule.Location = New System.Drawing.Point(81, 29)
        Me.S_RenameRule.Name = "S_RenameRule"
        Me.S_RenameRule.Size = New System.Drawing.Size(392, 21)
        Me.S_RenameRule.TabIndex = 202
        Me.S_RenameRule.Text = "SK-<Code>-<Name>"
        '
        'GRP007003
        '
        Me.GRP007003.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GRP007003.Controls.Add(Me.LAB007006)
        Me.GRP007003.Controls.Add(Me.LAB007007)
        Me.GRP007003.Controls.Add(Me.S_RenameRule)
        Me.GRP007003.Location = New System.Drawing.Point(9, 280)
        Me.GRP007003.Margin = New System.Windows.Forms.Padding(2)
        Me.GRP007003.Name = "GRP007003"
        Me.GRP007003.Padding = New System.Windows.Forms.Padding(2)
        Me.GRP007003.Size = New System.Drawing.Size(522, 97)
        Me.GRP007003.TabIndex = 203
        Me.GRP007003.TabStop = False
        Me.GRP007003.Text = "属性重命名"
        '
        'LAB007006
        '
        Me.LAB007006.AutoSize = True
        Me.LAB007006.Location = New System.Drawing.Point(10, 34)
        Me.LAB007006.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LAB007006.Name = "LAB007006"
        Me.LAB007006.Size = New System.Drawing.Size(65, 12)
        Me.LAB007006.TabIndex = 205
        Me.LAB007006.Text = "新文件名："
        '
        'LAB007007
        '
        Me.LAB007007.AutoSize = True
        Me.LAB007007.Location = New System.Drawing.Point(79, 65)
        Me.LAB007007.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LAB007007.Name = "LAB007007"
        Me.LAB007007.Size = New System.Drawing.Size(299, 12)
        Me.LAB007007.TabIndex = 204
        Me.LAB007007.Text = "示例：SK-<Code>-<Name>，效果：SK-P001-支架.SLDPRT"
        '
        'GRP007001
        '
        Me.GRP007001.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GRP007001.Controls.Add(Me.S_PackLib)
        Me.GRP007001.Controls.Add(Me.ReNameProp)
        Me.GRP007001.Controls.Add(Me.ReNameReplace)
        Me.GRP007001.Controls.Add(Me.S_Prefix)
        Me.GRP007001.Controls.Add(Me.S_Suffix)
        Me.GRP007001.Controls.Add(Me.LAB007001)
        Me.GRP007001.Controls.Add(Me.LAB007002)
        Me.GRP007001.Location = New System.Drawing.Point(9, 10)
        Me.GRP007001.Margin = New System.Windows.Forms.Padding(2)
        Me.GRP007001.Name = "GRP007001"
        Me.GRP007001.Padding = New System.Windows.Forms.Padding(2)
        Me.GRP007001.Size = New System.Drawing.Size(522, 147)
        Me.GRP007001.TabIndex = 206
        Me.GRP007001.TabStop = False
        Me.GRP007001.Text = "重命名规则"
        '
        'S_PackLib
        '
        Me.S_PackLib.AutoSize = True
        Me.S_PackLib.Checked = True
        Me.S_PackLib.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_PackLib.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.S_PackLib.ForeColor = System.Drawing.Color.DarkBlue
        Me.S_PackLib.Location = New System.Drawing.Point(12, 118)
        Me.S_PackLib.Margin = New System.Windows.Forms.Padding(2)
        Me.S_PackLib.Name = "S_PackLib"
        Me.S_PackLib.Size = New System.Drawing.Size(349, 16)
        Me.S_PackLib.TabIndex = 209
        Me.S_PackLib.Text = "全部打包（所有文件均打包输出，包括模块库中的文件）"
        Me.S_PackLib.UseVisualStyleBackColor = True
        '
        'ReNameProp
        '
        Me.ReNameProp.AutoSize = True
        Me.ReNameProp.Location = New System.Drawing.Point(12, 84)
        Me.ReNameProp.Margin = New System.Windows.Forms.Padding(2)
        Me.ReNameProp.Name = "ReNameProp"
        Me.ReNameProp.Size = New System.Drawing.Size(419, 16)
        Me.ReNameProp.TabIndex = 124
        Me.ReNameProp.Text = "属性重命名：提取属性值，按照规则重命名文件（规则定义参加设置页面）"
        Me.ReNameProp.UseVisualStyleBackColor = True
        '
        'ReNameReplace
        '
        Me.ReNameReplace.AutoSize = True
        Me.ReNameReplace.Checked = True
        Me.ReNameReplace.Location = New System.Drawing.Point(12, 56)
        Me.ReNameReplace.Margin = New System.Windows.Forms.Padding(2)
        Me.ReNameReplace.Name = "ReNameReplace"
        Me.ReNameReplace.Size = New System.Drawing.Size(299, 16)
        Me.ReNameReplace.TabIndex = 123
        Me.ReNameReplace.TabStop = True
        Me.ReNameReplace.Text = "替换重命名：采用字符串添加或替换方式重命名文件"
        Me.ReNameReplace.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.DarkRed
        Me.btnCancel.Location = New System.Drawing.Point(142, 389)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 25)
        Me.btnCancel.TabIndex = 207
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GRP007002
        '
        Me.GRP007002.Controls.Add(Me.S_NewStr)
        Me.GRP007002.Controls.Add(Me.LAB007004)
        Me.GRP007002.Controls.Add(Me.S_Search)
        Me.GRP007002.Controls.Add(Me.S_IgnoreCase)
        Me.GRP007002.Controls.Add(Me.LAB007003)
        Me.GRP007002.Controls.Add(Me.LAB007005)
        Me.GRP007002.Location = New System.Drawing.Point(9, 170)
        Me.GRP007002.Margin = New System.Windows.Forms.Padding(2)
        Me.GRP007002.Name = "GRP007002"
        Me.GRP007002.Padding = New System.Windows.Forms.Padding(2)
        Me.GRP007002.Size = New System.Drawing.Size(522, 96)
        Me.GRP007002.TabIndex = 208
        Me.GRP007002.TabStop = False
        Me.GRP007002.Text = "替换重命名"
        '
        'PackSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 437)
        Me.Controls.Add(Me.GRP007002)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GRP007001)
        Me.Controls.Add(Me.GRP007003)
        Me.Controls.Add(Me.btnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PackSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PackSettings"
        Me.GRP007003.ResumeLayout(False)
        Me.GRP007003.PerformLayout()
        Me.GRP007001.ResumeLayout(False)
        Me.GRP007001.PerformLayout()
        Me.GRP007002.ResumeLayout(False)
        Me.GRP007002.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents S_IgnoreCase As System.Windows.Forms.CheckBox
    Friend WithEvents S_NewStr As System.Windows.Forms.TextBox
    Friend WithEvents S_Search As System.Windows.Forms.TextBox
    Friend WithEvents S_Suffix As System.Windows.Forms.TextBox
    Friend WithEvents S_Prefix As System.Windows.Forms.TextBox
    Friend WithEvents LAB007001 As System.Windows.Forms.Label
    Friend WithEvents LAB007002 As System.Windows.Forms.Label
    Friend WithEvents LAB007003 As System.Windows.Forms.Label
    Friend WithEvents LAB007004 As System.Windows.Forms.Label
    Friend WithEvents LAB007005 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents S_RenameRule As System.Windows.Forms.TextBox
    Friend WithEvents GRP007003 As System.Windows.Forms.GroupBox
    Friend WithEvents GRP007001 As System.Windows.Forms.GroupBox
    Friend WithEvents LAB007006 As System.Windows.Forms.Label
    Friend WithEvents LAB007007 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ReNameProp As System.Windows.Forms.RadioButton
    Friend WithEvents ReNameReplace As System.Windows.Forms.RadioButton
    Friend WithEvents GRP007002 As System.Windows.Forms.GroupBox
    Friend WithEvents S_PackLib As System.Windows.Forms.CheckBox
End Class
