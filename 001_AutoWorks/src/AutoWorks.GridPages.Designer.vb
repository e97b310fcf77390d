Option Strict Off
Option Explicit On
Imports SolidWorks.Interop.swdocumentmgr
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    '注意：以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoWorks))
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'HDT201003
        '
        Me.HDT201003.Name = "HDT201003"
        Me.HDT201003.ReadOnly = True
        Me.HDT201003.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT201003.Width = 140
        '
        'HDT201004
        '
        Me.HDT201004.HeaderText = "替换文件名"
        Me.HDT201004.Name = "HDT201004"
        Me.HDT201004.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT201004.Width = 140
        '
        'HDT201005
        '
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.White
        Me.HDT201005.DefaultCellStyle = DataGridViewCellStyle37
        Me.HDT201005.HeaderText = "配置"
        Me.HDT201005.Name = "HDT201005"
        Me.HDT201005.ReadOnly = True
        Me.HDT201005.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT201005.Width = LOGPIXELSY
        '
        'HDT201006
        '
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.White
        Me.HDT201006.DefaultCellStyle = DataGridViewCellStyle38
        Me.HDT201006.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HDT201006.HeaderText = "压缩"
        Me.HDT201006.Items.AddRange(New Object() {"N", "Y"})
        Me.HDT201006.Name = "HDT201006"
        Me.HDT201006.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT201006.Width = LOGPIXELSY
        '
        'HDT201007
        '
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.White
        Me.HDT201007.DefaultCellStyle = DataGridViewCellStyle39
        Me.HDT201007.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HDT201007.HeaderText = "状态"
        Me.HDT201007.Items.AddRange(New Object() {"0-不改变", "1-变配置", "2-变压缩"})
        Me.HDT201007.Name = "HDT201007"
        Me.HDT201007.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT201007.Width = LOGPIXELSY
        '
        'HDT201008
        '
        Me.HDT201008.HeaderText = "备注"
        Me.HDT201008.Name = "HDT201008"
        Me.HDT201008.ReadOnly = True
        Me.HDT201008.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT201008.Width = 70
        '
        'Column1
        '
        Me.Column1.HeaderText = "选项"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Visible = False
        '
        'CMS_Save
        '
        Me.CMS_Save.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMS_Save.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4})
        Me.CMS_Save.Name = "ContextMenuStripM"
        Me.CMS_Save.Size = New System.Drawing.Size(161, 26)
        Me.CMS_Save.Text = "表格右键"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripMenuItem4.Text = "重建并保存模型"
        '
        'TAB001004
        '
        Me.TAB001004.Controls.Add(Me.ProgressBarProp)
        Me.TAB001004.Controls.Add(Me.DataGridViewProd3)
        Me.TAB001004.Location = New System.Drawing.Point(4, 22)
        Me.TAB001004.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TAB001004.Name = "TAB001004"
        Me.TAB001004.Size = New System.Drawing.Size(1052, 452)
        Me.TAB001004.TabIndex = 2
        Me.TAB001004.Text = "属性信息"
        Me.TAB001004.UseVisualStyleBackColor = True
        '
        'ProgressBarProp
        '
        Me.ProgressBarProp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarProp.Location = New System.Drawing.Point(19, 162)
        Me.ProgressBarProp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ProgressBarProp.Maximum = 10
        Me.ProgressBarProp.Name = "ProgressBarProp"
        Me.ProgressBarProp.Size = New System.Drawing.Size(990, 22)
        Me.ProgressBarProp.Step = 1
        Me.ProgressBarProp.TabIndex = LOGPIXELSX
        Me.ProgressBarProp.Tag = ""
        Me.ProgressBarProp.Visible = False
        '
        'DataGridViewProd3
        '
        Me.DataGridViewProd3.AllowUserToOrderColumns = True
        Me.DataGridViewProd3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewProd3.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewProd3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewProd3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewProd3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT301001, Me.HDT301002, Me.HDT301003, Me.HDT301004, Me.HDT301005, Me.HDT301006, Me.HDT301007})
        Me.DataGridViewProd3.Location = New System.Drawing.Point(4, 4)
        Me.DataGridViewProd3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridViewProd3.Name = "DataGridViewProd3"
        Me.DataGridViewProd3.RowHeadersVisible = False
        Me.DataGridViewProd3.RowTemplate.Height = 27
        Me.DataGridViewProd3.Size = New System.Drawing.Size(1045, 440)
        Me.DataGridViewProd3.TabIndex = 46
        '
        'HDT301001
        '
        Me.HDT301001.HeaderText = "标号"
        Me.HDT301001.Name = "HDT301001"
        Me.HDT301001.ReadOnly = True
        Me.HDT301001.Width = 70
        '
        'HDT301002
        '
        Me.HDT301002.HeaderText = "文件名"
        Me.HDT301002.Name = "HDT301002"
        Me.HDT301002.ReadOnly = True
        Me.HDT301002.Width = 190
        '
        'HDT301003
        '
        Me.HDT301003.HeaderText = "配置"
        Me.HDT301003.Name = "HDT301003"
        Me.HDT301003.ReadOnly = True
        '
        'HDT301004
        '
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.MintCream
        Me.HDT301004.DefaultCellStyle = DataGridViewCellStyle40
        Me.HDT301004.HeaderText = "名称"
        Me.HDT301004.Name = "HDT301004"
        Me.HDT301004.Width = 120
        '
        'HDT301005
        '
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.MintCream
        Me.HDT301005.DefaultCellStyle = DataGridViewCellStyle41
        Me.HDT301005.HeaderText = "代号"
        Me.HDT301005.Name = "HDT301005"
        Me.HDT301005.Width = 200
        '
        'HDT301006
        '
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.MintCream
        Me.HDT301006.DefaultCellStyle = DataGridViewCellStyle42
        Me.HDT301006.HeaderText = "类型"
        Me.HDT301006.Name = "HDT301006"
        '
        'HDT301007
        '
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.MintCream
        Me.HDT301007.DefaultCellStyle = DataGridViewCellStyle43
        Me.HDT301007.HeaderText = "材质"
        Me.HDT301007.Name = "HDT301007"
        '
        'TAB001005
        '
        Me.TAB001005.Controls.Add(Me.ProgressBarDim)
        Me.TAB001005.Controls.Add(Me.DataGridViewProd4)
        Me.TAB001005.Location = New System.Drawing.Point(4, 22)
        Me.TAB001005.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TAB001005.Name = "TAB001005"
        Me.TAB001005.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TAB001005.Size = New System.Drawing.Size(1052, 452)
        Me.TAB001005.TabIndex = 0
        Me.TAB001005.Text = "尺寸信息"
        Me.TAB001005.UseVisualStyleBackColor = True
        '
        'ProgressBarDim
        '
        Me.ProgressBarDim.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarDim.Location = New System.Drawing.Point(19, 162)
        Me.ProgressBarDim.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ProgressBarDim.Maximum = 10
        Me.ProgressBarDim.Name = "ProgressBarDim"
        Me.ProgressBarDim.Size = New System.Drawing.Size(990, 22)
        Me.ProgressBarDim.Step = 1
        Me.ProgressBarDim.TabIndex = 87
        Me.ProgressBarDim.Tag = ""
        Me.ProgressBarDim.Visible = False
        '
        'DataGridViewProd4
        '
        Me.DataGridViewProd4.AllowUserToAddRows = False
        Me.DataGridViewProd4.AllowUserToOrderColumns = True
        Me.DataGridViewProd4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewProd4.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewProd4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewProd4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewProd4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT401001, Me.HDT401002, Me.HDT401003, Me.HDT401004, Me.HDT401005, Me.HDT401006})
        Me.DataGridViewProd4.Location = New System.Drawing.Point(4, 4)
        Me.DataGridViewProd4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridViewProd4.Name = "DataGridViewProd4"
        Me.DataGridViewProd4.RowHeadersVisible = False
        Me.DataGridViewProd4.RowTemplate.Height = 27
        Me.DataGridViewProd4.Size = New System.Drawing.Size(1042, 440)
        Me.DataGridViewProd4.TabIndex = 44
        '
        'HDT401001
        '
        Me.HDT401001.HeaderText = "标号"
        Me.HDT401001.Name = "HDT401001"
        Me.HDT401001.ReadOnly = True
        Me.HDT401001.Width = 70
        '
        'HDT401002
        '
        DataGridViewCellStyle44.BackColor = System.Drawing.Color.White
        Me.HDT401002.DefaultCellStyle = DataGridViewCellStyle44
        Me.HDT401002.HeaderText = "参数说明"
        Me.HDT401002.Name = "HDT401002"
        Me.HDT401002.ReadOnly = True
        Me.HDT401002.Width = 110
        '
        'HDT401003
        '
        Me.HDT401003.HeaderText = "参数全名"
        Me.HDT401003.Name = "HDT401003"
        Me.HDT401003.ReadOnly = True
        Me.HDT401003.Width = 280
        '
        'HDT401004
        '
        Me.HDT401004.HeaderText = "原参数值"
        Me.HDT401004.Name = "HDT401004"
        Me.HDT401004.ReadOnly = True
        Me.HDT401004.Width = 110
        '
        'HDT401005
        '
        DataGridViewCellStyle45.BackColor = System.Drawing.Color.MintCream
        Me.HDT401005.DefaultCellStyle = DataGridViewCellStyle45
        Me.HDT401005.HeaderText = "新参数值"
        Me.HDT401005.Name = "HDT401005"
        Me.HDT401005.Width = 110
        '
        'HDT401006
        '
        Me.HDT401006.HeaderText = "参数性质"
        Me.HDT401006.Name = "HDT401006"
        Me.HDT401006.ReadOnly = True
        '
        'TAB001006
        '
        Me.TAB001006.Controls.Add(Me.DataGridViewProd5)
        Me.TAB001006.Location = New System.Drawing.Point(4, 22)
        Me.TAB001006.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TAB001006.Name = "TAB001006"
        Me.TAB001006.Size = New System.Drawing.Size(1052, 452)
        Me.TAB001006.TabIndex = 3
        Me.TAB001006.Text = "图纸信息"
        Me.TAB001006.UseVisualStyleBackColor = True
        '
        'DataGridViewProd5
        '
        Me.DataGridViewProd5.AllowUserToOrderColumns = True
        Me.DataGridViewProd5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewProd5.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewProd5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewProd5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewProd5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT501001, Me.HDT501002, Me.HDT501003, Me.HDT501004, Me.HDT501005})
        Me.DataGridViewProd5.ContextMenuStrip = Me.CMS_Main
        Me.DataGridViewProd5.Location = New System.Drawing.Point(4, 4)
        Me.DataGridViewProd5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridViewProd5.Name = "DataGridViewProd5"
        Me.DataGridViewProd5.RowHeadersVisible = False
        Me.DataGridViewProd5.RowTemplate.Height = 27
        Me.DataGridViewProd5.Size = New System.Drawing.Size(1045, 440)
        Me.DataGridViewProd5.TabIndex = 47
        '
        'HDT501001
        '
        Me.HDT501001.HeaderText = "类型"
        Me.HDT501001.Name = "HDT501001"
        Me.HDT501001.ReadOnly = True
        Me.HDT501001.Width = LOGPIXELSY
        '
        'HDT501002
        '
        Me.HDT501002.HeaderText = "文件名"
        Me.HDT501002.Name = "HDT501002"
        Me.HDT501002.ReadOnly = True
        Me.HDT501002.Width = 210
        '
        'HDT501003
        '
        Me.HDT501003.HeaderText = "图纸路径"
        Me.HDT501003.Name = "HDT501003"
        Me.HDT501003.ReadOnly = True
        Me.HDT501003.Width = 260
        '
        'HDT501004
        '
        Me.HDT501004.HeaderText = "图纸名称"
        Me.HDT501004.Name = "HDT501004"
        Me.HDT501004.ReadOnly = True
        Me.HDT501004.Width = 120
        '
        'HDT501005
        '
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.MintCream
        Me.HDT501005.DefaultCellStyle = DataGridViewCellStyle46
        Me.HDT501005.HeaderText = "状态"
        Me.HDT501005.Name = "HDT501005"
        Me.HDT501005.ReadOnly = True
        '
        'CMS_Main
        '
        Me.CMS_Main.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMS_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemM1, Me.ToolStripMenuItemM2, Me.ToolStripMenuItemM3})
        Me.CMS_Main.Name = "ContextMenuStripM"
        Me.CMS_Main.Size = New System.Drawing.Size(149, 70)
        Me.CMS_Main.Text = "表格右键"
        '
        'ToolStripMenuItemM1
        '
        Me.ToolStripMenuItemM1.Name = "ToolStripMenuItemM1"
        Me.ToolStripMenuItemM1.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItemM1.Text = "打开选中图纸"
        '
        'ToolStripMenuItemM2
        '
        Me.ToolStripMenuItemM2.Name = "ToolStripMenuItemM2"
        Me.ToolStripMenuItemM2.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItemM2.Text = "标记选中图纸"
        '
        'ToolStripMenuItemM3
        '
        Me.ToolStripMenuItemM3.Name = "ToolStripMenuItemM3"
        Me.ToolStripMenuItemM3.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItemM3.Text = "更新全部图纸"
        '
        'PreviewPic
        '
        Me.PreviewPic.Image = CType(resources.GetObject("PreviewPic.Image"), System.Drawing.Image)
        Me.PreviewPic.Location = New System.Drawing.Point(294, 5)
        Me.PreviewPic.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PreviewPic.Name = "PreviewPic"
        Me.PreviewPic.Size = New System.Drawing.Size(315, 216)
        Me.PreviewPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PreviewPic.TabIndex = 195
        Me.PreviewPic.TabStop = False
        '
        'ProductPic
        '
        Me.ProductPic.Location = New System.Drawing.Point(615, 5)
        Me.ProductPic.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ProductPic.Name = "ProductPic"
        Me.ProductPic.Size = New System.Drawing.Size(367, 216)
        Me.ProductPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ProductPic.TabIndex = 186
        Me.ProductPic.TabStop = False
        '
        'btnBOM
        '
        Me.btnBOM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBOM.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnBOM.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnBOM.Location = New System.Drawing.Point(22, 174)
        Me.btnBOM.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnBOM.Name = "btnBOM"
        Me.btnBOM.Size = New System.Drawing.Size(251, 31)
        Me.btnBOM.TabIndex = 205
        Me.btnBOM.Text = "生成报表"
        Me.btnBOM.UseVisualStyleBackColor = True
        '
        'btnRebuildProd
        '
        Me.btnRebuildProd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRebuildProd.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnRebuildProd.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnRebuildProd.Location = New System.Drawing.Point(22, 93)
        Me.btnRebuildProd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnRebuildProd.Name = "btnRebuildProd"
        Me.btnRebuildProd.Size = New System.Drawing.Size(251, 31)
        Me.btnRebuildProd.TabIndex = 197
        Me.btnRebuildProd.Text = "更新产品"
        Me.btnRebuildProd.UseVisualStyleBackColor = True
        '
        'btnRefreshPara
        '
        Me.btnRefreshPara.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshPara.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnRefreshPara.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnRefreshPara.Location = New System.Drawing.Point(22, 53)
        Me.btnRefreshPara.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnRefreshPara.Name = "btnRefreshPara"
        Me.btnRefreshPara.Size = New System.Drawing.Size(251, 31)
        Me.btnRefreshPara.TabIndex = 190
        Me.btnRefreshPara.Text = "计算参数"
        Me.btnRefreshPara.UseVisualStyleBackColor = True
        '
        'btnPack
        '
        Me.btnPack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPack.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnPack.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnPack.Location = New System.Drawing.Point(22, 133)
        Me.btnPack.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnPack.Name = "btnPack"
        Me.btnPack.Size = New System.Drawing.Size(251, 31)
        Me.btnPack.TabIndex = 199
        Me.btnPack.Text = "打包项目"
        Me.btnPack.UseVisualStyleBackColor = True
        '
        'btnProdOK
        '
        Me.btnProdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProdOK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnProdOK.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnProdOK.Location = New System.Drawing.Point(22, 13)
        Me.btnProdOK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnProdOK.Name = "btnProdOK"
        Me.btnProdOK.Size = New System.Drawing.Size(251, 31)
        Me.btnProdOK.TabIndex = 193
        Me.btnProdOK.Text = "完成选型"
        Me.btnProdOK.UseVisualStyleBackColor = True
        '
        'TabPageAsm
        '
        Me.TabPageAsm.AutoScroll = True
        Me.TabPageAsm.Controls.Add(Me.SplitContainer3)
        Me.TabPageAsm.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAsm.Name = "TabPageAsm"
        Me.TabPageAsm.Size = New System.Drawing.Size(1466, 715)
        Me.TabPageAsm.TabIndex = 9
        Me.TabPageAsm.Text = "自动装配"
        Me.TabPageAsm.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Location = New System.Drawing.Point(4, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.PreviewAutoAsmPic)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TabControl3)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.AutoScroll = True
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnAsmOption)
        Me.SplitContainer3.Panel2.Controls.Add(Me.DataGridViewAsm)
        Me.SplitContainer3.Panel2.Controls.Add(Me.DataGridViewMate)
        Me.SplitContainer3.Panel2.Controls.Add(Me.TextAsmPath)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnAsmPath)
        Me.SplitContainer3.Panel2.Controls.Add(Me.LAB002001)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ComboBoxAsm)
        Me.SplitContainer3.Size = New System.Drawing.Size(1458, 707)
        Me.SplitContainer3.SplitterDistance = 380
        Me.SplitContainer3.TabIndex = 209
        '
        'PreviewAutoAsmPic
        '
        Me.PreviewAutoAsmPic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewAutoAsmPic.Location = New System.Drawing.Point(3, 6)
        Me.PreviewAutoAsmPic.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PreviewAutoAsmPic.Name = "PreviewAutoAsmPic"
        Me.PreviewAutoAsmPic.Size = New System.Drawing.Size(372, 196)
        Me.PreviewAutoAsmPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PreviewAutoAsmPic.TabIndex = 208
        Me.PreviewAutoAsmPic.TabStop = False
        '
        'TabControl3
        '
        Me.TabControl3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl3.Controls.Add(Me.TabPage3)
        Me.TabControl3.Location = New System.Drawing.Point(3, 206)
        Me.TabControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(372, 500)
        Me.TabControl3.TabIndex = 193
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TreeViewAsm)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage3.Size = New System.Drawing.Size(364, 474)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "结构树"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TreeViewAsm
        '
        Me.TreeViewAsm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeViewAsm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeViewAsm.Location = New System.Drawing.Point(4, 2)
        Me.TreeViewAsm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TreeViewAsm.Name = "TreeViewAsm"
        Me.TreeViewAsm.Size = New System.Drawing.Size(357, 495)
        Me.TreeViewAsm.TabIndex = 72
        '
        'btnAsmOption
        '
        Me.btnAsmOption.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAsmOption.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnAsmOption.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnAsmOption.Location = New System.Drawing.Point(270, 15)
        Me.btnAsmOption.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnAsmOption.Name = "btnAsmOption"
        Me.btnAsmOption.Size = New System.Drawing.Size(131, 31)
        Me.btnAsmOption.TabIndex = 206
        Me.btnAsmOption.Text = "操作类型"
        Me.btnAsmOption.UseVisualStyleBackColor = True
        '
        'DataGridViewAsm
        '
        Me.DataGridViewAsm.AllowUserToAddRows = False
        Me.DataGridViewAsm.AllowUserToDeleteRows = False
        Me.DataGridViewAsm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewAsm.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewAsm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewAsm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAsm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT002001, Me.HDT002002, Me.HDT002003, Me.HDT002004, Me.HDT002005, Me.HDT002006, Me.HDT002007, Me.HDT002008, Me.HDT002009, Me.HDT002010})
        Me.DataGridViewAsm.ContextMenuStrip = Me.CMS_Asm
        Me.DataGridViewAsm.Location = New System.Drawing.Point(12, 172)
        Me.DataGridViewAsm.Name = "DataGridViewAsm"
        Me.DataGridViewAsm.ReadOnly = True
        Me.DataGridViewAsm.RowHeadersVisible = False
        Me.DataGridViewAsm.RowTemplate.Height = 27
        Me.DataGridViewAsm.Size = New System.Drawing.Size(1044, 530)
        Me.DataGridViewAsm.TabIndex = 201
        '
        'HDT002001
        '
        Me.HDT002001.HeaderText = "状态"
        Me.HDT002001.Name = "HDT002001"
        Me.HDT002001.ReadOnly = True
        Me.HDT002001.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT002001.Width = 70
        '
        'HDT002002
        '
        Me.HDT002002.HeaderText = "序号"
        Me.HDT002002.Name = "HDT002002"
        Me.HDT002002.ReadOnly = True
        Me.HDT002002.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT002002.Width = 70
        '
        'HDT002003
        '
        Me.HDT002003.HeaderText = "子件"
        Me.HDT002003.Name = "HDT002003"
        Me.HDT002003.ReadOnly = True
        Me.HDT002003.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT002003.Width = 120
        '
        'HDT002004
        '
        Me.HDT002004.HeaderText = "配置"
        Me.HDT002004.Name = "HDT002004"
        Me.HDT002004.ReadOnly = True
        Me.HDT002004.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'HDT002005
        '
        Me.HDT002005.HeaderText = "父件"
        Me.HDT002005.Name = "HDT002005"
        Me.HDT002005.ReadOnly = True
        Me.HDT002005.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT002005.Width = 120
        '
        'HDT002006
        '
        Me.HDT002006.HeaderText = "定位类型"
        Me.HDT002006.Name = "HDT002006"
        Me.HDT002006.ReadOnly = True
        Me.HDT002006.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT002006.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'HDT002007
        '
        Me.HDT002007.HeaderText = "子件参考"
        Me.HDT002007.Name = "HDT002007"
        Me.HDT002007.ReadOnly = True
        Me.HDT002007.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT002007.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT002007.Width = LOGPIXELSY
        '
        'HDT002008
        '
        Me.HDT002008.HeaderText = "父件参考"
        Me.HDT002008.Name = "HDT002008"
        Me.HDT002008.ReadOnly = True
        Me.HDT002008.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT002008.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT002008.Width = LOGPIXELSY
        '
        'HDT002009
        '
        Me.HDT002009.HeaderText = "反向"
        Me.HDT002009.Name = "HDT002009"
        Me.HDT002009.ReadOnly = True
        Me.HDT002009.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT002009.Width = 70
        '
        'HDT002010
        '
        Me.HDT002010.HeaderText = "路径"
        Me.HDT002010.Name = "HDT002010"
        Me.HDT002010.ReadOnly = True
        Me.HDT002010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT002010.Width = 200
        '
        'CMS_Asm
        '
        Me.CMS_Asm.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMS_Asm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM102001, Me.TSM102002, Me.TSM102003, Me.TSM102004, Me.TSM102005, Me.TSM102006, Me.TSM102007})
        Me.CMS_Asm.Name = "ContextMenuStripM"
        Me.CMS_Asm.Size = New System.Drawing.Size(137, 158)
        Me.CMS_Asm.Text = "表格右键"
        '
        'TSM102001
        '
        Me.TSM102001.Name = "TSM102001"
        Me.TSM102001.Size = New System.Drawing.Size(136, 22)
        Me.TSM102001.Text = "向上移"
        '
        'TSM102002
        '
        Me.TSM102002.Name = "TSM102002"
        Me.TSM102002.Size = New System.Drawing.Size(136, 22)
        Me.TSM102002.Text = "向下移"
        '
        'TSM102003
        '
        Me.TSM102003.Name = "TSM102003"
        Me.TSM102003.Size = New System.Drawing.Size(136, 22)
        Me.TSM102003.Text = "删除行"
        '
        'TSM102004
        '
        Me.TSM102004.Name = "TSM102004"
        Me.TSM102004.Size = New System.Drawing.Size(136, 22)
        Me.TSM102004.Text = "全清空"
        '
        'TSM102005
        '
        Me.TSM102005.Name = "TSM102005"
        Me.TSM102005.Size = New System.Drawing.Size(136, 22)
        Me.TSM102005.Text = "重置状态"
        '
        'TSM102006
        '
        Me.TSM102006.Name = "TSM102006"
        Me.TSM102006.Size = New System.Drawing.Size(136, 22)
        Me.TSM102006.Text = "只装配此行"
        '
        'TSM102007
        '
        Me.TSM102007.Name = "TSM102007"
        Me.TSM102007.Size = New System.Drawing.Size(136, 22)
        Me.TSM102007.Text = "装配到此行"
        '
        'DataGridViewMate
        '
        Me.DataGridViewMate.AllowUserToAddRows = False
        Me.DataGridViewMate.AllowUserToDeleteRows = False
        Me.DataGridViewMate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewMate.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewMate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewMate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewMate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT102002, Me.HDT102003, Me.HDT102004, Me.HDT102005, Me.HDT102006, Me.HDT102007, Me.HDT102008, Me.HDT102009, Me.HDT102010})
        Me.DataGridViewMate.ContextMenuStrip = Me.CMS_Mate
        Me.DataGridViewMate.Location = New System.Drawing.Point(12, 71)
        Me.DataGridViewMate.Name = "DataGridViewMate"
        Me.DataGridViewMate.RowHeadersVisible = False
        Me.DataGridViewMate.RowTemplate.Height = 27
        Me.DataGridViewMate.Size = New System.Drawing.Size(1044, 79)
        Me.DataGridViewMate.TabIndex = 200
        '
        'HDT102002
        '
        Me.HDT102002.HeaderText = "序号"
        Me.HDT102002.Name = "HDT102002"
        Me.HDT102002.ReadOnly = True
        Me.HDT102002.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT102002.Width = 70
        '
        'HDT102003
        '
        Me.HDT102003.HeaderText = "子件"
        Me.HDT102003.Name = "HDT102003"
        Me.HDT102003.ReadOnly = True
        Me.HDT102003.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT102003.Width = 190
        '
        'HDT102004
        '
        Me.HDT102004.HeaderText = "配置"
        Me.HDT102004.Name = "HDT102004"
        '
        'HDT102005
        '
        Me.HDT102005.HeaderText = "父件"
        Me.HDT102005.Name = "HDT102005"
        Me.HDT102005.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT102005.Width = 120
        '
        'HDT102006
        '
        Me.HDT102006.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HDT102006.HeaderText = "定位类型"
        Me.HDT102006.Items.AddRange(New Object() {"坐标系", "基准面", "基准轴", "基准点"})
        Me.HDT102006.Name = "HDT102006"
        Me.HDT102006.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'HDT102007
        '
        Me.HDT102007.HeaderText = "子件参考"
        Me.HDT102007.Name = "HDT102007"
        Me.HDT102007.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT102007.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT102007.Width = LOGPIXELSY
        '
        'HDT102008
        '
        Me.HDT102008.HeaderText = "父件参考"
        Me.HDT102008.Name = "HDT102008"
        Me.HDT102008.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT102008.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT102008.Width = LOGPIXELSY
        '
        'HDT102009
        '
        Me.HDT102009.HeaderText = "反向"
        Me.HDT102009.Name = "HDT102009"
        Me.HDT102009.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT102009.Width = 70
        '
        'HDT102010
        '
        Me.HDT102010.HeaderText = "路径"
        Me.HDT102010.Name = "HDT102010"
        Me.HDT102010.ReadOnly = True
        Me.HDT102010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT102010.Width = 200
        '
        'CMS_Mate
        '
        Me.CMS_Mate.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMS_Mate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM002001, Me.TSM002002})
        Me.CMS_Mate.Name = "ContextMenuStripM"
        Me.CMS_Mate.Size = New System.Drawing.Size(137, 48)
        Me.CMS_Mate.Text = "表格右键"
        '
        'TSM002001
        '
        Me.TSM002001.Name = "TSM002001"
        Me.TSM002001.Size = New System.Drawing.Size(136, 22)
        Me.TSM002001.Text = "指定新文件"
        '
        'TSM002002
        '
        Me.TSM002002.Name = "TSM002002"
        Me.TSM002002.Size = New System.Drawing.Size(136, 22)
        Me.TSM002002.Text = "更新装配表"
        '
        'TextAsmPath
        '
        Me.TextAsmPath.AllowDrop = True
        Me.TextAsmPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAsmPath.Location = New System.Drawing.Point(533, 19)
        Me.TextAsmPath.Margin = New System.Windows.Forms.Padding(4)
        Me.TextAsmPath.Name = "TextAsmPath"
        Me.TextAsmPath.Size = New System.Drawing.Size(523, 21)
        Me.TextAsmPath.TabIndex = 202
        '
        'btnAsmPath
        '
        Me.btnAsmPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAsmPath.Location = New System.Drawing.Point(431, 18)
        Me.btnAsmPath.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAsmPath.Name = "btnAsmPath"
        Me.btnAsmPath.Size = New System.Drawing.Size(79, 26)
        Me.btnAsmPath.TabIndex = 203
        Me.btnAsmPath.Text = "..."
        Me.btnAsmPath.UseVisualStyleBackColor = True
        '
        'LAB002001
        '
        Me.LAB002001.AutoSize = True
        Me.LAB002001.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB002001.ForeColor = System.Drawing.Color.DarkBlue
        Me.LAB002001.Location = New System.Drawing.Point(14, 25)
        Me.LAB002001.Name = "LAB002001"
        Me.LAB002001.Size = New System.Drawing.Size(57, 12)
        Me.LAB002001.TabIndex = 205
        Me.LAB002001.Text = "选择操作"
        '
        'ComboBoxAsm
        '
        Me.ComboBoxAsm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAsm.FormattingEnabled = True
        Me.ComboBoxAsm.Items.AddRange(New Object() {"指定总成文件", "追加子装文件", "导出装配数据", "导入装配数据", "执行自动装配"})
        Me.ComboBoxAsm.Location = New System.Drawing.Point(111, 20)
        Me.ComboBoxAsm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ComboBoxAsm.Name = "ComboBoxAsm"
        Me.ComboBoxAsm.Size = New System.Drawing.Size(140, 20)
        Me.ComboBoxAsm.TabIndex = 204
        '
        'TabPageAdv
        '
        Me.TabPageAdv.AutoScroll = True
        Me.TabPageAdv.Controls.Add(Me.SplitContainer4)
        Me.TabPageAdv.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAdv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageAdv.Name = "TabPageAdv"
        Me.TabPageAdv.Size = New System.Drawing.Size(1466, 715)
        Me.TabPageAdv.TabIndex = 7
        Me.TabPageAdv.Text = "高级管理"
        Me.TabPageAdv.UseVisualStyleBackColor = True
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer4.Location = New System.Drawing.Point(4, 3)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.Preview)
        Me.SplitContainer4.Panel1.Controls.Add(Me.TabControlTree)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.AutoScroll = True
        Me.SplitContainer4.Panel2.Controls.Add(Me.TabControlFiles)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ShowNewDim)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LAB003001)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Status)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LAB003004)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LAB003007)
        Me.SplitContainer4.Panel2.Controls.Add(Me.PropName)
        Me.SplitContainer4.Panel2.Controls.Add(Me.SKLogo1)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LAB003005)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ShowSubTree)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LAB003006)
        Me.SplitContainer4.Panel2.Controls.Add(Me.DGVComboList)
        Me.SplitContainer4.Panel2.Controls.Add(Me.DocName)
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnSetData)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ConfigName)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LAB003002)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LAB003003)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ComboBoxSetData)
        Me.SplitContainer4.Panel2.Controls.Add(Me.txtBorwse)
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnGetData)
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnBrowse)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ComboBoxGetData)
        Me.SplitContainer4.Size = New System.Drawing.Size(1458, 709)
        Me.SplitContainer4.SplitterDistance = 383
        Me.SplitContainer4.TabIndex = 189
        '
        'Preview
        '
        Me.Preview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Preview.Location = New System.Drawing.Point(3, 2)
        Me.Preview.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Preview.Name = "Preview"
        Me.Preview.Size = New System.Drawing.Size(371, 197)
        Me.Preview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview.TabIndex = 185
        Me.Preview.TabStop = False
        '
        'TabControlTree
        '
        Me.TabControlTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlTree.Controls.Add(Me.TabPageTree)
        Me.TabControlTree.Controls.Add(Me.TabPageSubTree)
        Me.TabControlTree.Location = New System.Drawing.Point(3, 203)
        Me.TabControlTree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControlTree.Name = "TabControlTree"
        Me.TabControlTree.SelectedIndex = 0
        Me.TabControlTree.Size = New System.Drawing.Size(375, 502)
        Me.TabControlTree.TabIndex = 100
        '
        'TabPageTree
        '
        Me.TabPageTree.Controls.Add(Me.BarGetTree)
        Me.TabPageTree.Controls.Add(Me.TreeViewTree)
        Me.TabPageTree.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageTree.Name = "TabPageTree"
        Me.TabPageTree.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageTree.Size = New System.Drawing.Size(367, 476)
        Me.TabPageTree.TabIndex = 0
        Me.TabPageTree.Text = "总装结构"
        Me.TabPageTree.UseVisualStyleBackColor = True
        '
        'BarGetTree
        '
        Me.BarGetTree.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BarGetTree.Location = New System.Drawing.Point(16, 162)
        Me.BarGetTree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarGetTree.Maximum = 10
        Me.BarGetTree.Name = "BarGetTree"
        Me.BarGetTree.Size = New System.Drawing.Size(330, 22)
        Me.BarGetTree.Step = 1
        Me.BarGetTree.TabIndex = LOGPIXELSX
        Me.BarGetTree.Tag = ""
        Me.BarGetTree.Visible = False
        '
        'TreeViewTree
        '
        Me.TreeViewTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeViewTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeViewTree.Location = New System.Drawing.Point(5, 2)
        Me.TreeViewTree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TreeViewTree.Name = "TreeViewTree"
        Me.TreeViewTree.Size = New System.Drawing.Size(355, 470)
        Me.TreeViewTree.TabIndex = 72
        '
        'TabPageSubTree
        '
        Me.TabPageSubTree.Controls.Add(Me.TreeViewSubTree)
        Me.TabPageSubTree.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSubTree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageSubTree.Name = "TabPageSubTree"
        Me.TabPageSubTree.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageSubTree.Size = New System.Drawing.Size(367, 476)
        Me.TabPageSubTree.TabIndex = 1
        Me.TabPageSubTree.Text = "子装结构"
        Me.TabPageSubTree.UseVisualStyleBackColor = True
        '
        'TreeViewSubTree
        '
        Me.TreeViewSubTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeViewSubTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeViewSubTree.Location = New System.Drawing.Point(5, 2)
        Me.TreeViewSubTree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TreeViewSubTree.Name = "TreeViewSubTree"
        Me.TreeViewSubTree.Size = New System.Drawing.Size(356, 468)
        Me.TreeViewSubTree.TabIndex = 73
        '
        'TabControlFiles
        '
        Me.TabControlFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlFiles.Controls.Add(Me.TabPagePara)
        Me.TabControlFiles.Controls.Add(Me.TabPageDoc)
        Me.TabControlFiles.Controls.Add(Me.TabPageProp)
        Me.TabControlFiles.Controls.Add(Me.TabPageDim)
        Me.TabControlFiles.Controls.Add(Me.TabPageDrw)
        Me.TabControlFiles.Location = New System.Drawing.Point(3, 191)
        Me.TabControlFiles.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControlFiles.Name = "TabControlFiles"
        Me.TabControlFiles.SelectedIndex = 0
        Me.TabControlFiles.Size = New System.Drawing.Size(1063, 514)
        Me.TabControlFiles.TabIndex = 107
        '
        'TabPagePara
        '
        Me.TabPagePara.Controls.Add(Me.DataGridViewFiles1)
        Me.TabPagePara.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePara.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPagePara.Name = "TabPagePara"
        Me.TabPagePara.Size = New System.Drawing.Size(1055, 488)
        Me.TabPagePara.TabIndex = 4
        Me.TabPagePara.Text = "关键参数"
        Me.TabPagePara.UseVisualStyleBackColor = True
        '
        'DataGridViewFiles1
        '
        Me.DataGridViewFiles1.AllowUserToOrderColumns = True
        Me.DataGridViewFiles1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewFiles1.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewFiles1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewFiles1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFiles1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT103001, Me.HDT103002, Me.HDT103003, Me.HDT103004, Me.HDT103005, Me.HDT103006})
        Me.DataGridViewFiles1.Location = New System.Drawing.Point(4, 5)
        Me.DataGridViewFiles1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridViewFiles1.Name = "DataGridViewFiles1"
        Me.DataGridViewFiles1.RowHeadersVisible = False
        Me.DataGridViewFiles1.RowTemplate.Height = 27
        Me.DataGridViewFiles1.Size = New System.Drawing.Size(1048, 476)
        Me.DataGridViewFiles1.TabIndex = 46
        '
        'HDT103001
        '
        Me.HDT103001.HeaderText = "序号"
        Me.HDT103001.Name = "HDT103001"
        Me.HDT103001.ReadOnly = True
        Me.HDT103001.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT103001.Width = 70
        '
        'HDT103002
        '
        Me.HDT103002.HeaderText = "参数名"
        Me.HDT103002.Name = "HDT103002"
        Me.HDT103002.ReadOnly = True
        Me.HDT103002.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'HDT103003
        '
        Me.HDT103003.HeaderText = "原始值"
        Me.HDT103003.Name = "HDT103003"
        Me.HDT103003.ReadOnly = True
        Me.HDT103003.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'HDT103004
        '
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.White
        Me.HDT103004.DefaultCellStyle = DataGridViewCellStyle47
        Me.HDT103004.HeaderText = "新数值"
        Me.HDT103004.Name = "HDT103004"
        Me.HDT103004.ReadOnly = True
        Me.HDT103004.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'HDT103005
        '
        Me.HDT103005.HeaderText = "取值参考"
        Me.HDT103005.Name = "HDT103005"
        Me.HDT103005.ReadOnly = True
        Me.HDT103005.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT103005.Width = 180
        '
        'HDT103006
        '
        Me.HDT103006.HeaderText = "备注"
        Me.HDT103006.Name = "HDT103006"
        Me.HDT103006.ReadOnly = True
        Me.HDT103006.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT103006.Width = 200
        '
        'TabPageDoc
        '
        Me.TabPageDoc.Controls.Add(Me.DimsProgressBar2)
        Me.TabPageDoc.Controls.Add(Me.DataGridViewFiles2)
        Me.TabPageDoc.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDoc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageDoc.Name = "TabPageDoc"
        Me.TabPageDoc.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageDoc.Size = New System.Drawing.Size(1055, 488)
        Me.TabPageDoc.TabIndex = 1
        Me.TabPageDoc.Text = "模型状态"
        Me.TabPageDoc.UseVisualStyleBackColor = True
        '
        'DimsProgressBar2
        '
        Me.DimsProgressBar2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DimsProgressBar2.Location = New System.Drawing.Point(20, 162)
        Me.DimsProgressBar2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DimsProgressBar2.Maximum = 10
        Me.DimsProgressBar2.Name = "DimsProgressBar2"
        Me.DimsProgressBar2.Size = New System.Drawing.Size(1007, 22)
        Me.DimsProgressBar2.Step = 1
        Me.DimsProgressBar2.TabIndex = LOGPIXELSX
        Me.DimsProgressBar2.Tag = ""
        Me.DimsProgressBar2.Visible = False
        '
        'DataGridViewFiles2
        '
        Me.DataGridViewFiles2.AllowUserToOrderColumns = True
        Me.DataGridViewFiles2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewFiles2.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewFiles2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewFiles2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFiles2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT203001, Me.HDT203002, Me.HDT203003, Me.HDT203004, Me.HDT203005, Me.HDT203006, Me.HDT203007, Me.HDT203008, Me.Column2})
        Me.DataGridViewFiles2.Location = New System.Drawing.Point(4, 4)
        Me.DataGridViewFiles2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridViewFiles2.Name = "DataGridViewFiles2"
        Me.DataGridViewFiles2.RowHeadersVisible = False
        Me.DataGridViewFiles2.RowTemplate.Height = 27
        Me.DataGridViewFiles2.Size = New System.Drawing.Size(1047, 476)
        Me.DataGridViewFiles2.TabIndex = 45
        '
        'HDT203001
        '
        Me.HDT203001.HeaderText = "标号"
        Me.HDT203001.Name = "HDT203001"
        Me.HDT203001.ReadOnly = True
        Me.HDT203001.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT203001.Width = 70
        '
        'HDT203002
        '
        Me.HDT203002.HeaderText = "层级路径"
        Me.HDT203002.Name = "HDT203002"
        Me.HDT203002.ReadOnly = True
        Me.HDT203002.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT203002.Width = 170
        '
        'HDT203003
        '
        Me.HDT203003.HeaderText = "文件名"
        Me.HDT203003.Name = "HDT203003"
        Me.HDT203003.ReadOnly = True
        Me.HDT203003.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT203003.Width = 120
        '
        'HDT203004
        '
        Me.HDT203004.HeaderText = "替换文件名"
        Me.HDT203004.Name = "HDT203004"
        Me.HDT203004.Width = 120
        '
        'HDT203005
        '
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.White
        Me.HDT203005.DefaultCellStyle = DataGridViewCellStyle48
        Me.HDT203005.HeaderText = "配置"
        Me.HDT203005.Name = "HDT203005"
        Me.HDT203005.ReadOnly = True
        Me.HDT203005.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT203005.Width = LOGPIXELSY
        '
        'HDT203006
        '
        DataGridViewCellStyle49.BackColor = System.Drawing.Color.White
        Me.HDT203006.DefaultCellStyle = DataGridViewCellStyle49
        Me.HDT203006.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HDT203006.HeaderText = "压缩"
        Me.HDT203006.Items.AddRange(New Object() {"N", "Y"})
        Me.HDT203006.Name = "HDT203006"
        Me.HDT203006.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT203006.Width = LOGPIXELSY
        '
        'HDT203007
        '
        DataGridViewCellStyle50.BackColor = System.Drawing.Color.White
        Me.HDT203007.DefaultCellStyle = DataGridViewCellStyle50
        Me.HDT203007.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HDT203007.HeaderText = "状态"
        Me.HDT203007.Items.AddRange(New Object() {"0-不改变", "1-变配置", "2-变压缩"})
        Me.HDT203007.Name = "HDT203007"
        Me.HDT203007.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT203007.Width = LOGPIXELSY
        '
        'HDT203008
        '
        Me.HDT203008.HeaderText = "备注"
        Me.HDT203008.Name = "HDT203008"
        Me.HDT203008.ReadOnly = True
        Me.HDT203008.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT203008.Width = 70
        '
        'Column2
        '
        Me.Column2.HeaderText = "选项"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Visible = False
        '
        'TabPageProp
        '
        Me.TabPageProp.Controls.Add(Me.DimsProgressBar3)
        Me.TabPageProp.Controls.Add(Me.DataGridViewFiles3)
        Me.TabPageProp.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageProp.Name = "TabPageProp"
        Me.TabPageProp.Size = New System.Drawing.Size(1055, 488)
        Me.TabPageProp.TabIndex = 2
        Me.TabPageProp.Text = "属性信息"
        Me.TabPageProp.UseVisualStyleBackColor = True
        '
        'DimsProgressBar3
        '
        Me.DimsProgressBar3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DimsProgressBar3.Location = New System.Drawing.Point(20, 162)
        Me.DimsProgressBar3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DimsProgressBar3.Maximum = 10
        Me.DimsProgressBar3.Name = "DimsProgressBar3"
        Me.DimsProgressBar3.Size = New System.Drawing.Size(1007, 22)
        Me.DimsProgressBar3.Step = 1
        Me.DimsProgressBar3.TabIndex = LOGPIXELSX
        Me.DimsProgressBar3.Tag = ""
        Me.DimsProgressBar3.Visible = False
        '
        'DataGridViewFiles3
        '
        Me.DataGridViewFiles3.AllowUserToOrderColumns = True
        Me.DataGridViewFiles3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewFiles3.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewFiles3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewFiles3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFiles3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT303001, Me.HDT303002, Me.HDT303003, Me.HDT303004, Me.HDT303005, Me.HDT303006, Me.HDT303007})
        Me.DataGridViewFiles3.Location = New System.Drawing.Point(4, 4)
        Me.DataGridViewFiles3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridViewFiles3.Name = "DataGridViewFiles3"
        Me.DataGridViewFiles3.RowHeadersVisible = False
        Me.DataGridViewFiles3.RowTemplate.Height = 27
        Me.DataGridViewFiles3.Size = New System.Drawing.Size(1047, 476)
        Me.DataGridViewFiles3.TabIndex = 46
        '
        'HDT303001
        '
        Me.HDT303001.HeaderText = "标号"
        Me.HDT303001.Name = "HDT303001"
        Me.HDT303001.ReadOnly = True
        Me.HDT303001.Width = 70
        '
        'HDT303002
        '
        Me.HDT303002.HeaderText = "文件名"
        Me.HDT303002.Name = "HDT303002"
        Me.HDT303002.ReadOnly = True
        Me.HDT303002.Width = 180
        '
        'HDT303003
        '
        Me.HDT303003.HeaderText = "配置"
        Me.HDT303003.Name = "HDT303003"
        Me.HDT303003.ReadOnly = True
        '
        'HDT303004
        '
        DataGridViewCellStyle51.BackColor = System.Drawing.Color.MintCream
        Me.HDT303004.DefaultCellStyle = DataGridViewCellStyle51
        Me.HDT303004.HeaderText = "名称"
        Me.HDT303004.Name = "HDT303004"
        '
        'HDT303005
        '
        DataGridViewCellStyle52.BackColor = System.Drawing.Color.MintCream
        Me.HDT303005.DefaultCellStyle = DataGridViewCellStyle52
        Me.HDT303005.HeaderText = "代号"
        Me.HDT303005.Name = "HDT303005"
        Me.HDT303005.Width = 200
        '
        'HDT303006
        '
        DataGridViewCellStyle53.BackColor = System.Drawing.Color.MintCream
        Me.HDT303006.DefaultCellStyle = DataGridViewCellStyle53
        Me.HDT303006.HeaderText = "类型"
        Me.HDT303006.Name = "HDT303006"
        '
        'HDT303007
        '
        DataGridViewCellStyle54.BackColor = System.Drawing.Color.MintCream
        Me.HDT303007.DefaultCellStyle = DataGridViewCellStyle54
        Me.HDT303007.HeaderText = "材质"
        Me.HDT303007.Name = "HDT303007"
        '
        'TabPageDim
        '
        Me.TabPageDim.Controls.Add(Me.DimsProgressBar4)
        Me.TabPageDim.Controls.Add(Me.DataGridViewFiles4)
        Me.TabPageDim.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDim.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageDim.Name = "TabPageDim"
        Me.TabPageDim.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageDim.Size = New System.Drawing.Size(1055, 488)
        Me.TabPageDim.TabIndex = 0
        Me.TabPageDim.Text = "尺寸信息"
        Me.TabPageDim.UseVisualStyleBackColor = True
        '
        'DimsProgressBar4
        '
        Me.DimsProgressBar4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DimsProgressBar4.Location = New System.Drawing.Point(20, 162)
        Me.DimsProgressBar4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DimsProgressBar4.Maximum = 10
        Me.DimsProgressBar4.Name = "DimsProgressBar4"
        Me.DimsProgressBar4.Size = New System.Drawing.Size(1007, 22)
        Me.DimsProgressBar4.Step = 1
        Me.DimsProgressBar4.TabIndex = 87
        Me.DimsProgressBar4.Tag = ""
        Me.DimsProgressBar4.Visible = False
        '
        'DataGridViewFiles4
        '
        Me.DataGridViewFiles4.AllowUserToAddRows = False
        Me.DataGridViewFiles4.AllowUserToOrderColumns = True
        Me.DataGridViewFiles4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewFiles4.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewFiles4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewFiles4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFiles4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT403001, Me.HDT403002, Me.HDT403003, Me.HDT403004, Me.HDT403005, Me.HDT403006})
        Me.DataGridViewFiles4.Location = New System.Drawing.Point(4, 4)
        Me.DataGridViewFiles4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridViewFiles4.Name = "DataGridViewFiles4"
        Me.DataGridViewFiles4.RowHeadersVisible = False
        Me.DataGridViewFiles4.RowTemplate.Height = 27
        Me.DataGridViewFiles4.Size = New System.Drawing.Size(1047, 476)
        Me.DataGridViewFiles4.TabIndex = 44
        '
        'HDT403001
        '
        Me.HDT403001.HeaderText = "标号"
        Me.HDT403001.Name = "HDT403001"
        Me.HDT403001.ReadOnly = True
        Me.HDT403001.Width = 70
        '
        'HDT403002
        '
        DataGridViewCellStyle55.BackColor = System.Drawing.Color.MintCream
        Me.HDT403002.DefaultCellStyle = DataGridViewCellStyle55
        Me.HDT403002.HeaderText = "参数说明"
        Me.HDT403002.Name = "HDT403002"
        '
        'HDT403003
        '
        Me.HDT403003.HeaderText = "参数全名"
        Me.HDT403003.Name = "HDT403003"
        Me.HDT403003.ReadOnly = True
        Me.HDT403003.Width = 280
        '
        'HDT403004
        '
        Me.HDT403004.HeaderText = "原参数值"
        Me.HDT403004.Name = "HDT403004"
        Me.HDT403004.ReadOnly = True
        '
        'HDT403005
        '
        DataGridViewCellStyle56.BackColor = System.Drawing.Color.MintCream
        Me.HDT403005.DefaultCellStyle = DataGridViewCellStyle56
        Me.HDT403005.HeaderText = "新参数值"
        Me.HDT403005.Name = "HDT403005"
        '
        'HDT403006
        '
        Me.HDT403006.HeaderText = "参数性质"
        Me.HDT403006.Name = "HDT403006"
        Me.HDT403006.ReadOnly = True
        '
        'TabPageDrw
        '
        Me.TabPageDrw.Controls.Add(Me.DataGridViewFiles5)
        Me.TabPageDrw.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDrw.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageDrw.Name = "TabPageDrw"
        Me.TabPageDrw.Size = New System.Drawing.Size(1055, 488)
        Me.TabPageDrw.TabIndex = 3
        Me.TabPageDrw.Text = "图纸信息"
        Me.TabPageDrw.UseVisualStyleBackColor = True
        '
        'DataGridViewFiles5
        '
        Me.DataGridViewFiles5.AllowUserToOrderColumns = True
        Me.DataGridViewFiles5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewFiles5.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewFiles5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewFiles5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFiles5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT503001, Me.HDT503002, Me.HDT503003, Me.HDT503004, Me.HDT503005})
        Me.DataGridViewFiles5.ContextMenuStrip = Me.CMS_M
        Me.DataGridViewFiles5.Location = New System.Drawing.Point(4, 4)
        Me.DataGridViewFiles5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridViewFiles5.Name = "DataGridViewFiles5"
        Me.DataGridViewFiles5.RowHeadersVisible = False
        Me.DataGridViewFiles5.RowTemplate.Height = 27

    End Sub

#End Region

End Class
