Partial Class AutoWorks
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoWorks))
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewFiles5.Size = New System.Drawing.Size(1047, 476)
        Me.DataGridViewFiles5.TabIndex = 47
        Me.HDT503001.HeaderText = "类型"
        Me.HDT503001.Name = "HDT503001"
        Me.HDT503001.ReadOnly = True
        Me.HDT503001.Width = 90
        Me.HDT503002.HeaderText = "文件名"
        Me.HDT503002.Name = "HDT503002"
        Me.HDT503002.ReadOnly = True
        Me.HDT503002.Width = 200
        Me.HDT503003.HeaderText = "图纸路径"
        Me.HDT503003.Name = "HDT503003"
        Me.HDT503003.ReadOnly = True
        Me.HDT503003.Width = 260
        Me.HDT503004.HeaderText = "图纸名称"
        Me.HDT503004.Name = "HDT503004"
        Me.HDT503004.ReadOnly = True
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.MintCream
        Me.HDT503005.DefaultCellStyle = DataGridViewCellStyle12
        Me.HDT503005.HeaderText = "状态"
        Me.HDT503005.Name = "HDT503005"
        Me.HDT503005.ReadOnly = True
        '
        'CMS_M
        '
        Me.CMS_M.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMS_M.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.CMS_M.Name = "ContextMenuStripM"
        Me.CMS_M.Size = New System.Drawing.Size(149, 70)
        Me.CMS_M.Text = "表格右键"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem1.Text = "打开选中图纸"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem2.Text = "标记选中图纸"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem3.Text = "更新全部图纸"
        '
        'ShowNewDim
        '
        Me.ShowNewDim.AutoSize = True
        Me.ShowNewDim.Location = New System.Drawing.Point(774, 141)
        Me.ShowNewDim.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ShowNewDim.Name = "ShowNewDim"
        Me.ShowNewDim.Size = New System.Drawing.Size(84, 16)
        Me.ShowNewDim.TabIndex = 188
        Me.ShowNewDim.Text = "只显示新值"
        Me.ShowNewDim.UseVisualStyleBackColor = True
        '
        'LAB003001
        '
        Me.LAB003001.AutoSize = True
        Me.LAB003001.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB003001.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB003001.Location = New System.Drawing.Point(12, 19)
        Me.LAB003001.Name = "LAB003001"
        Me.LAB003001.Size = New System.Drawing.Size(83, 12)
        Me.LAB003001.TabIndex = 102
        Me.LAB003001.Text = "提取数据信息"
        '
        'Status
        '
        Me.Status.Location = New System.Drawing.Point(621, 139)
        Me.Status.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.Size = New System.Drawing.Size(117, 21)
        Me.Status.TabIndex = 187
        '
        'LAB003004
        '
        Me.LAB003004.AutoSize = True
        Me.LAB003004.Location = New System.Drawing.Point(12, 108)
        Me.LAB003004.Name = "LAB003004"
        Me.LAB003004.Size = New System.Drawing.Size(53, 12)
        Me.LAB003004.TabIndex = 76
        Me.LAB003004.Text = "当前文件"
        '
        'LAB003007
        '
        Me.LAB003007.AutoSize = True
        Me.LAB003007.Location = New System.Drawing.Point(618, 108)
        Me.LAB003007.Name = "LAB003007"
        Me.LAB003007.Size = New System.Drawing.Size(29, 12)
        Me.LAB003007.TabIndex = 186
        Me.LAB003007.Text = "状态"
        '
        'PropName
        '
        Me.PropName.Location = New System.Drawing.Point(435, 139)
        Me.PropName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PropName.Name = "PropName"
        Me.PropName.ReadOnly = True
        Me.PropName.Size = New System.Drawing.Size(154, 21)
        Me.PropName.TabIndex = 77
        '
        'SKLogo1
        '
        Me.SKLogo1.ErrorImage = Nothing
        Me.SKLogo1.Image = CType(resources.GetObject("SKLogo1.Image"), System.Drawing.Image)
        Me.SKLogo1.InitialImage = Nothing
        Me.SKLogo1.Location = New System.Drawing.Point(905, 7)
        Me.SKLogo1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.SKLogo1.Name = "SKLogo1"
        Me.SKLogo1.Size = New System.Drawing.Size(150, 155)
        Me.SKLogo1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SKLogo1.TabIndex = 185
        Me.SKLogo1.TabStop = False
        '
        'LAB003005
        '
        Me.LAB003005.AutoSize = True
        Me.LAB003005.Location = New System.Drawing.Point(241, 108)
        Me.LAB003005.Name = "LAB003005"
        Me.LAB003005.Size = New System.Drawing.Size(29, 12)
        Me.LAB003005.TabIndex = 78
        Me.LAB003005.Text = "配置"
        '
        'ShowSubTree
        '
        Me.ShowSubTree.AutoSize = True
        Me.ShowSubTree.Enabled = False
        Me.ShowSubTree.Location = New System.Drawing.Point(495, 18)
        Me.ShowSubTree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ShowSubTree.Name = "ShowSubTree"
        Me.ShowSubTree.Size = New System.Drawing.Size(72, 16)
        Me.ShowSubTree.TabIndex = 184
        Me.ShowSubTree.Text = "子装结构"
        Me.ShowSubTree.UseVisualStyleBackColor = True
        '
        'LAB003006
        '
        Me.LAB003006.AutoSize = True
        Me.LAB003006.Location = New System.Drawing.Point(433, 108)
        Me.LAB003006.Name = "LAB003006"
        Me.LAB003006.Size = New System.Drawing.Size(29, 12)
        Me.LAB003006.TabIndex = 79
        Me.LAB003006.Text = "名称"
        '
        'DGVComboList
        '
        Me.DGVComboList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVComboList.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DGVComboList.FormattingEnabled = True
        Me.DGVComboList.ItemHeight = 14
        Me.DGVComboList.Location = New System.Drawing.Point(678, 10)
        Me.DGVComboList.Margin = New System.Windows.Forms.Padding(4)
        Me.DGVComboList.Name = "DGVComboList"
        Me.DGVComboList.Size = New System.Drawing.Size(60, 22)
        Me.DGVComboList.TabIndex = 183
        Me.DGVComboList.Visible = False
        '
        'DocName
        '
        Me.DocName.Location = New System.Drawing.Point(11, 139)
        Me.DocName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DocName.Name = "DocName"
        Me.DocName.ReadOnly = True
        Me.DocName.Size = New System.Drawing.Size(202, 21)
        Me.DocName.TabIndex = 80
        '
        'btnSetData
        '
        Me.btnSetData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetData.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSetData.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnSetData.Location = New System.Drawing.Point(304, 53)
        Me.btnSetData.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSetData.Name = "btnSetData"
        Me.btnSetData.Size = New System.Drawing.Size(174, 31)
        Me.btnSetData.TabIndex = 106
        Me.btnSetData.Text = "处理数据"
        Me.btnSetData.UseVisualStyleBackColor = True
        '
        'ConfigName
        '
        Me.ConfigName.Location = New System.Drawing.Point(244, 139)
        Me.ConfigName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ConfigName.Name = "ConfigName"
        Me.ConfigName.ReadOnly = True
        Me.ConfigName.Size = New System.Drawing.Size(163, 21)
        Me.ConfigName.TabIndex = 81
        '
        'LAB003002
        '
        Me.LAB003002.AutoSize = True
        Me.LAB003002.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB003002.ForeColor = System.Drawing.Color.DarkBlue
        Me.LAB003002.Location = New System.Drawing.Point(12, 63)
        Me.LAB003002.Name = "LAB003002"
        Me.LAB003002.Size = New System.Drawing.Size(83, 12)
        Me.LAB003002.TabIndex = 105
        Me.LAB003002.Text = "处理数据信息"
        '
        'LAB003003
        '
        Me.LAB003003.AutoSize = True
        Me.LAB003003.Location = New System.Drawing.Point(492, 61)
        Me.LAB003003.Name = "LAB003003"
        Me.LAB003003.Size = New System.Drawing.Size(77, 12)
        Me.LAB003003.TabIndex = 84
        Me.LAB003003.Text = "参数数据文件"
        '
        'ComboBoxSetData
        '
        Me.ComboBoxSetData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSetData.FormattingEnabled = True
        Me.ComboBoxSetData.Items.AddRange(New Object() {"读取参数文件", "生成参数文件", "修改尺寸名称", "更新模型状态", "更新模型属性", "更新尺寸数值", "删除压缩组件", "替换模块组件", "更新选中图纸"})
        Me.ComboBoxSetData.Location = New System.Drawing.Point(132, 58)
        Me.ComboBoxSetData.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ComboBoxSetData.Name = "ComboBoxSetData"
        Me.ComboBoxSetData.Size = New System.Drawing.Size(153, 20)
        Me.ComboBoxSetData.TabIndex = 104
        '
        'txtBorwse
        '
        Me.txtBorwse.Location = New System.Drawing.Point(621, 56)
        Me.txtBorwse.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBorwse.Name = "txtBorwse"
        Me.txtBorwse.Size = New System.Drawing.Size(180, 21)
        Me.txtBorwse.TabIndex = 93
        '
        'btnGetData
        '
        Me.btnGetData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetData.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnGetData.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnGetData.Location = New System.Drawing.Point(304, 10)
        Me.btnGetData.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnGetData.Name = "btnGetData"
        Me.btnGetData.Size = New System.Drawing.Size(174, 31)
        Me.btnGetData.TabIndex = 103
        Me.btnGetData.Text = "提取数据"
        Me.btnGetData.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Location = New System.Drawing.Point(818, 56)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(60, 26)
        Me.btnBrowse.TabIndex = 94
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'ComboBoxGetData
        '
        Me.ComboBoxGetData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGetData.FormattingEnabled = True
        Me.ComboBoxGetData.Items.AddRange(New Object() {"提取总装结构", "提取顶层结构", "提取选中子装", "提取全部模型", "提取单个模型", "提取对应图纸"})
        Me.ComboBoxGetData.Location = New System.Drawing.Point(132, 14)
        Me.ComboBoxGetData.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ComboBoxGetData.Name = "ComboBoxGetData"
        Me.ComboBoxGetData.Size = New System.Drawing.Size(153, 20)
        Me.ComboBoxGetData.TabIndex = 101
        '
        'TabPageSet
        '
        Me.TabPageSet.Controls.Add(Me.TabControlSet)
        Me.TabPageSet.Controls.Add(Me.Save)
        Me.TabPageSet.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSet.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageSet.Name = "TabPageSet"
        Me.TabPageSet.Size = New System.Drawing.Size(1466, 715)
        Me.TabPageSet.TabIndex = 3
        Me.TabPageSet.Text = "设置"
        Me.TabPageSet.UseVisualStyleBackColor = True
        '
        'TabControlSet
        '
        Me.TabControlSet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlSet.Controls.Add(Me.TAB004001)
        Me.TabControlSet.Controls.Add(Me.TAB004002)
        Me.TabControlSet.Controls.Add(Me.TAB004003)
        Me.TabControlSet.Location = New System.Drawing.Point(4, 1)
        Me.TabControlSet.Name = "TabControlSet"
        Me.TabControlSet.SelectedIndex = 0
        Me.TabControlSet.Size = New System.Drawing.Size(1447, 633)
        Me.TabControlSet.TabIndex = 96
        '
        'TAB004001
        '
        Me.TAB004001.AutoScroll = True
        Me.TAB004001.Controls.Add(Me.Label6)
        Me.TAB004001.Controls.Add(Me.Label2)
        Me.TAB004001.Controls.Add(Me.S_WeldProfile)
        Me.TAB004001.Controls.Add(Me.S_Preview)
        Me.TAB004001.Controls.Add(Me.S_Material)
        Me.TAB004001.Controls.Add(Me.LAB004033)
        Me.TAB004001.Controls.Add(Me.Label1)
        Me.TAB004001.Controls.Add(Me.LanguageData)
        Me.TAB004001.Controls.Add(Me.btnBrowseLang)
        Me.TAB004001.Controls.Add(Me.S_Language)
        Me.TAB004001.Controls.Add(Me.Label74)
        Me.TAB004001.Controls.Add(Me.btnUpdateLang)
        Me.TAB004001.Controls.Add(Me.S_AsmRefCfg)
        Me.TAB004001.Controls.Add(Me.S_LockSettings)
        Me.TAB004001.Controls.Add(Me.LAB004028)
        Me.TAB004001.Controls.Add(Me.S_Number)
        Me.TAB004001.Controls.Add(Me.LAB004030)
        Me.TAB004001.Controls.Add(Me.S_Name)
        Me.TAB004001.Controls.Add(Me.LAB004029)
        Me.TAB004001.Controls.Add(Me.LAB004031)
        Me.TAB004001.Controls.Add(Me.S_Type)
        Me.TAB004001.Controls.Add(Me.LAB004032)
        Me.TAB004001.Controls.Add(Me.S_ShowSwWin)
        Me.TAB004001.Controls.Add(Me.S_ExitSldWorks)
        Me.TAB004001.Controls.Add(Me.S_HideWin)
        Me.TAB004001.Controls.Add(Me.S_PrjPath)
        Me.TAB004001.Controls.Add(Me.LAB004004)
        Me.TAB004001.Controls.Add(Me.S_AutoOpenSW)
        Me.TAB004001.Controls.Add(Me.S_BomName)
        Me.TAB004001.Controls.Add(Me.LAB004006)
        Me.TAB004001.Controls.Add(Me.S_PrgPath)
        Me.TAB004001.Controls.Add(Me.btnBrowsePrg)
        Me.TAB004001.Controls.Add(Me.LAB004007)
        Me.TAB004001.Controls.Add(Me.LAB004005)
        Me.TAB004001.Controls.Add(Me.btnDelComProd)
        Me.TAB004001.Controls.Add(Me.LAB004011)
        Me.TAB004001.Controls.Add(Me.S_ComName)
        Me.TAB004001.Controls.Add(Me.LAB004010)
        Me.TAB004001.Controls.Add(Me.LAB004008)
        Me.TAB004001.Controls.Add(Me.S_TreeCount)
        Me.TAB004001.Controls.Add(Me.LAB004013)
        Me.TAB004001.Controls.Add(Me.S_DimCount)
        Me.TAB004001.Controls.Add(Me.LAB004012)
        Me.TAB004001.Controls.Add(Me.S_PackLib)
        Me.TAB004001.Controls.Add(Me.LAB004009)
        Me.TAB004001.Controls.Add(Me.LAB004015)
        Me.TAB004001.Controls.Add(Me.LAB004017)
        Me.TAB004001.Controls.Add(Me.S_SheetPara)
        Me.TAB004001.Controls.Add(Me.LAB004014)
        Me.TAB004001.Controls.Add(Me.LAB004016)
        Me.TAB004001.Controls.Add(Me.LAB004022)
        Me.TAB004001.Controls.Add(Me.S_ParaCol)
        Me.TAB004001.Controls.Add(Me.S_ModlibPath)
        Me.TAB004001.Controls.Add(Me.S_RowStart)
        Me.TAB004001.Controls.Add(Me.LAB004025)
        Me.TAB004001.Controls.Add(Me.S_ParaRow)
        Me.TAB004001.Controls.Add(Me.LAB004002)
        Me.TAB004001.Controls.Add(Me.LAB004023)
        Me.TAB004001.Controls.Add(Me.S_DataStart)
        Me.TAB004001.Controls.Add(Me.LAB004026)
        Me.TAB004001.Controls.Add(Me.LAB004024)
        Me.TAB004001.Controls.Add(Me.LAB004020)
        Me.TAB004001.Controls.Add(Me.S_TempPath)
        Me.TAB004001.Controls.Add(Me.S_Digits)
        Me.TAB004001.Controls.Add(Me.LAB004003)
        Me.TAB004001.Controls.Add(Me.LAB004027)
        Me.TAB004001.Controls.Add(Me.LAB004036)
        Me.TAB004001.Controls.Add(Me.LAB004018)
        Me.TAB004001.Controls.Add(Me.LAB004035)
        Me.TAB004001.Controls.Add(Me.S_Sheet)
        Me.TAB004001.Controls.Add(Me.S_RenameRule)
        Me.TAB004001.Controls.Add(Me.LAB004021)
        Me.TAB004001.Controls.Add(Me.LAB004034)
        Me.TAB004001.Controls.Add(Me.LAB004019)
        Me.TAB004001.Controls.Add(Me.S_ProdPath)
        Me.TAB004001.Controls.Add(Me.LAB004001)
        Me.TAB004001.Controls.Add(Me.ProductData)
        Me.TAB004001.Controls.Add(Me.btnImportProd)
        Me.TAB004001.Controls.Add(Me.btnBrowseProd)
        Me.TAB004001.Location = New System.Drawing.Point(4, 22)
        Me.TAB004001.Name = "TAB004001"
        Me.TAB004001.Padding = New System.Windows.Forms.Padding(3)
        Me.TAB004001.Size = New System.Drawing.Size(1439, 607)
        Me.TAB004001.TabIndex = 1
        Me.TAB004001.Text = "模板设置"
        Me.TAB004001.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label6.Location = New System.Drawing.Point(515, 552)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 12)
        Me.Label6.TabIndex = 189
        Me.Label6.Text = "留空则提取系统路径"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label2.Location = New System.Drawing.Point(19, 553)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 187
        Me.Label2.Text = "焊件轮廓路径"
        '
        'S_WeldProfile
        '
        Me.S_WeldProfile.Location = New System.Drawing.Point(136, 548)
        Me.S_WeldProfile.Margin = New System.Windows.Forms.Padding(4)
        Me.S_WeldProfile.Name = "S_WeldProfile"
        Me.S_WeldProfile.Size = New System.Drawing.Size(362, 21)
        Me.S_WeldProfile.TabIndex = 188
        '
        'S_Preview
        '
        Me.S_Preview.AutoSize = True
        Me.S_Preview.Checked = True
        Me.S_Preview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_Preview.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.S_Preview.ForeColor = System.Drawing.Color.DarkGreen
        Me.S_Preview.Location = New System.Drawing.Point(46, 376)
        Me.S_Preview.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_Preview.Name = "S_Preview"
        Me.S_Preview.Size = New System.Drawing.Size(372, 16)
        Me.S_Preview.TabIndex = 186
        Me.S_Preview.Text = "预览窗口运行：在更新模型时，将SW窗口显示在左侧查看更新过程"
        Me.S_Preview.UseVisualStyleBackColor = True
        '
        'S_Material
        '
        Me.S_Material.Location = New System.Drawing.Point(1119, 458)
        Me.S_Material.Margin = New System.Windows.Forms.Padding(4)
        Me.S_Material.Name = "S_Material"
        Me.S_Material.Size = New System.Drawing.Size(121, 21)
        Me.S_Material.TabIndex = 184
        Me.S_Material.Text = "材料"
        '
        'LAB004033
        '
        Me.LAB004033.AutoSize = True
        Me.LAB004033.Location = New System.Drawing.Point(996, 464)
        Me.LAB004033.Name = "LAB004033"
        Me.LAB004033.Size = New System.Drawing.Size(71, 12)
        Me.LAB004033.TabIndex = 185
        Me.LAB004033.Text = "<Mat>属性名"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(721, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 183
        Me.Label1.Text = "lng file"
        '
        'LanguageData
        '
        Me.LanguageData.Location = New System.Drawing.Point(844, 127)
        Me.LanguageData.Margin = New System.Windows.Forms.Padding(4)
        Me.LanguageData.Name = "LanguageData"
        Me.LanguageData.Size = New System.Drawing.Size(384, 21)
        Me.LanguageData.TabIndex = 181
        '
        'btnBrowseLang
        '
        Me.btnBrowseLang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseLang.Location = New System.Drawing.Point(1247, 125)
        Me.btnBrowseLang.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowseLang.Name = "btnBrowseLang"
        Me.btnBrowseLang.Size = New System.Drawing.Size(48, 26)
        Me.btnBrowseLang.TabIndex = 182
        Me.btnBrowseLang.Text = "..."
        Me.btnBrowseLang.UseVisualStyleBackColor = True
        '
        'S_Language
        '
        Me.S_Language.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.S_Language.FormattingEnabled = True
        Me.S_Language.Items.AddRange(New Object() {"中文简体", "English"})
        Me.S_Language.Location = New System.Drawing.Point(137, 19)
        Me.S_Language.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_Language.Name = "S_Language"
        Me.S_Language.Size = New System.Drawing.Size(362, 20)
        Me.S_Language.TabIndex = 179
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label74.Location = New System.Drawing.Point(20, 23)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(53, 12)
        Me.Label74.TabIndex = 180
        Me.Label74.Text = "Language"
        '
        'btnUpdateLang
        '
        Me.btnUpdateLang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateLang.ForeColor = System.Drawing.Color.Black
        Me.btnUpdateLang.Location = New System.Drawing.Point(1310, 123)
        Me.btnUpdateLang.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUpdateLang.Name = "btnUpdateLang"
        Me.btnUpdateLang.Size = New System.Drawing.Size(92, 28)
        Me.btnUpdateLang.TabIndex = 178
        Me.btnUpdateLang.Text = "Update Language"
        Me.btnUpdateLang.UseVisualStyleBackColor = True
        '
        'S_AsmRefCfg
        '
        Me.S_AsmRefCfg.AutoSize = True
        Me.S_AsmRefCfg.Checked = True
        Me.S_AsmRefCfg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_AsmRefCfg.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.S_AsmRefCfg.ForeColor = System.Drawing.Color.DarkGreen
        Me.S_AsmRefCfg.Location = New System.Drawing.Point(23, 515)
        Me.S_AsmRefCfg.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_AsmRefCfg.Name = "S_AsmRefCfg"
        Me.S_AsmRefCfg.Size = New System.Drawing.Size(504, 16)
        Me.S_AsmRefCfg.TabIndex = 177
        Me.S_AsmRefCfg.Text = "自动装配使用指定配置：采用指定配置装配；不勾选则忽略配置定义，仅采用激活配置装配"
        Me.S_AsmRefCfg.UseVisualStyleBackColor = True
        '
        'S_LockSettings
        '
        Me.S_LockSettings.AutoSize = True
        Me.S_LockSettings.ForeColor = System.Drawing.Color.DarkBlue
        Me.S_LockSettings.Location = New System.Drawing.Point(723, 19)
        Me.S_LockSettings.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_LockSettings.Name = "S_LockSettings"
        Me.S_LockSettings.Size = New System.Drawing.Size(384, 16)
        Me.S_LockSettings.TabIndex = 176
        Me.S_LockSettings.Text = "参数修改权限锁定：锁定后，只有高级版管理员才可以修改参数设置"
        Me.S_LockSettings.UseVisualStyleBackColor = True
        '
        'LAB004028
        '
        Me.LAB004028.AutoSize = True
        Me.LAB004028.Location = New System.Drawing.Point(721, 424)
        Me.LAB004028.Name = "LAB004028"
        Me.LAB004028.Size = New System.Drawing.Size(77, 12)
        Me.LAB004028.TabIndex = 170
        Me.LAB004028.Text = "<Code>属性名"
        '
        'S_Number
        '
        Me.S_Number.Location = New System.Drawing.Point(844, 418)
        Me.S_Number.Margin = New System.Windows.Forms.Padding(4)
        Me.S_Number.Name = "S_Number"
        Me.S_Number.Size = New System.Drawing.Size(121, 21)
        Me.S_Number.TabIndex = 169
        Me.S_Number.Text = "代号"
        '
        'LAB004030
        '
        Me.LAB004030.AutoSize = True
        Me.LAB004030.Location = New System.Drawing.Point(996, 422)
        Me.LAB004030.Name = "LAB004030"
        Me.LAB004030.Size = New System.Drawing.Size(77, 12)
        Me.LAB004030.TabIndex = 168
        Me.LAB004030.Text = "<Name>属性名"
        '
        'S_Name
        '
        Me.S_Name.Location = New System.Drawing.Point(1119, 415)
        Me.S_Name.Margin = New System.Windows.Forms.Padding(4)
        Me.S_Name.Name = "S_Name"
        Me.S_Name.Size = New System.Drawing.Size(121, 21)
        Me.S_Name.TabIndex = 167
        Me.S_Name.Text = "名称"
        '
        'LAB004029
        '
        Me.LAB004029.AutoSize = True
        Me.LAB004029.Location = New System.Drawing.Point(1267, 421)
        Me.LAB004029.Name = "LAB004029"
        Me.LAB004029.Size = New System.Drawing.Size(83, 12)
        Me.LAB004029.TabIndex = 171
        Me.LAB004029.Text = "如：代号/名称"
        '
        'LAB004031
        '
        Me.LAB004031.AutoSize = True
        Me.LAB004031.Location = New System.Drawing.Point(1268, 464)
        Me.LAB004031.Name = "LAB004031"
        Me.LAB004031.Size = New System.Drawing.Size(83, 12)
        Me.LAB004031.TabIndex = 172
        Me.LAB004031.Text = "如：类型/材料"
        '
        'S_Type
        '
        Me.S_Type.Location = New System.Drawing.Point(844, 462)
        Me.S_Type.Margin = New System.Windows.Forms.Padding(4)
        Me.S_Type.Name = "S_Type"
        Me.S_Type.Size = New System.Drawing.Size(121, 21)
        Me.S_Type.TabIndex = 173
        Me.S_Type.Text = "零件类型"
        '
        'LAB004032
        '
        Me.LAB004032.AutoSize = True
        Me.LAB004032.Location = New System.Drawing.Point(721, 468)
        Me.LAB004032.Name = "LAB004032"
        Me.LAB004032.Size = New System.Drawing.Size(77, 12)
        Me.LAB004032.TabIndex = 174
        Me.LAB004032.Text = "<Type>属性名"
        '
        'S_ShowSwWin
        '
        Me.S_ShowSwWin.AutoSize = True
        Me.S_ShowSwWin.Enabled = False
        Me.S_ShowSwWin.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.S_ShowSwWin.ForeColor = System.Drawing.Color.DarkGreen
        Me.S_ShowSwWin.Location = New System.Drawing.Point(70, 309)
        Me.S_ShowSwWin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_ShowSwWin.Name = "S_ShowSwWin"
        Me.S_ShowSwWin.Size = New System.Drawing.Size(312, 16)
        Me.S_ShowSwWin.TabIndex = 166
        Me.S_ShowSwWin.Text = "显示SW窗口：当隐藏窗口运行时，可勾选此项显示窗口"
        Me.S_ShowSwWin.UseVisualStyleBackColor = True
        '
        'S_ExitSldWorks
        '
        Me.S_ExitSldWorks.AutoSize = True
        Me.S_ExitSldWorks.Enabled = False
        Me.S_ExitSldWorks.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.S_ExitSldWorks.ForeColor = System.Drawing.Color.DarkGreen
        Me.S_ExitSldWorks.Location = New System.Drawing.Point(70, 341)
        Me.S_ExitSldWorks.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_ExitSldWorks.Name = "S_ExitSldWorks"
        Me.S_ExitSldWorks.Size = New System.Drawing.Size(384, 16)
        Me.S_ExitSldWorks.TabIndex = 165
        Me.S_ExitSldWorks.Text = "关闭SW进程：当隐藏窗口运行时，运行完毕可勾选此选项，关闭进程"
        Me.S_ExitSldWorks.UseVisualStyleBackColor = True
        '
        'S_HideWin
        '
        Me.S_HideWin.AutoSize = True
        Me.S_HideWin.Enabled = False
        Me.S_HideWin.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.S_HideWin.ForeColor = System.Drawing.Color.DarkGreen
        Me.S_HideWin.Location = New System.Drawing.Point(46, 270)
        Me.S_HideWin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_HideWin.Name = "S_HideWin"
        Me.S_HideWin.Size = New System.Drawing.Size(348, 16)
        Me.S_HideWin.TabIndex = 163
        Me.S_HideWin.Text = "隐藏窗口运行：在自动打开时，隐藏SOLIDWORKS窗口后台运行"
        Me.S_HideWin.UseVisualStyleBackColor = True
        '
        'S_PrjPath
        '
        Me.S_PrjPath.Location = New System.Drawing.Point(136, 195)
        Me.S_PrjPath.Margin = New System.Windows.Forms.Padding(4)
        Me.S_PrjPath.Name = "S_PrjPath"
        Me.S_PrjPath.Size = New System.Drawing.Size(363, 21)
        Me.S_PrjPath.TabIndex = 162
        Me.S_PrjPath.Text = "C:\SK_PRJ\"
        '
        'LAB004004
        '
        Me.LAB004004.AutoSize = True
        Me.LAB004004.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB004004.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB004004.Location = New System.Drawing.Point(19, 199)
        Me.LAB004004.Name = "LAB004004"
        Me.LAB004004.Size = New System.Drawing.Size(53, 12)
        Me.LAB004004.TabIndex = 161
        Me.LAB004004.Text = "保存路径"
        '
        'S_AutoOpenSW
        '
        Me.S_AutoOpenSW.AutoSize = True
        Me.S_AutoOpenSW.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.S_AutoOpenSW.ForeColor = System.Drawing.Color.DarkGreen
        Me.S_AutoOpenSW.Location = New System.Drawing.Point(23, 235)
        Me.S_AutoOpenSW.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_AutoOpenSW.Name = "S_AutoOpenSW"
        Me.S_AutoOpenSW.Size = New System.Drawing.Size(468, 16)
        Me.S_AutoOpenSW.TabIndex = 160
        Me.S_AutoOpenSW.Text = "允许自动启动SOLIDWORKS程序：本选项可能会导致自启动失败，也可能开启多个进程"
        Me.S_AutoOpenSW.UseVisualStyleBackColor = True
        '
        'S_BomName
        '
        Me.S_BomName.Location = New System.Drawing.Point(136, 475)
        Me.S_BomName.Margin = New System.Windows.Forms.Padding(4)
        Me.S_BomName.Name = "S_BomName"
        Me.S_BomName.Size = New System.Drawing.Size(362, 21)
        Me.S_BomName.TabIndex = 159
        Me.S_BomName.Text = "结构BOM"
        '
        'LAB004006
        '
        Me.LAB004006.AutoSize = True
        Me.LAB004006.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB004006.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB004006.Location = New System.Drawing.Point(19, 445)
        Me.LAB004006.Name = "LAB004006"
        Me.LAB004006.Size = New System.Drawing.Size(53, 12)
        Me.LAB004006.TabIndex = 156
        Me.LAB004006.Text = "程序路径"
        '
        'S_PrgPath
        '
        Me.S_PrgPath.Location = New System.Drawing.Point(136, 438)
        Me.S_PrgPath.Margin = New System.Windows.Forms.Padding(4)
        Me.S_PrgPath.Name = "S_PrgPath"
        Me.S_PrgPath.Size = New System.Drawing.Size(362, 21)
        Me.S_PrgPath.TabIndex = 157
        '
        'btnBrowsePrg
        '
        Me.btnBrowsePrg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowsePrg.Location = New System.Drawing.Point(514, 436)
        Me.btnBrowsePrg.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowsePrg.Name = "btnBrowsePrg"
        Me.btnBrowsePrg.Size = New System.Drawing.Size(48, 26)
        Me.btnBrowsePrg.TabIndex = 158
        Me.btnBrowsePrg.Text = "..."
        Me.btnBrowsePrg.UseVisualStyleBackColor = True
        '
        'LAB004007
        '
        Me.LAB004007.AutoSize = True
        Me.LAB004007.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB004007.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB004007.Location = New System.Drawing.Point(19, 482)
        Me.LAB004007.Name = "LAB004007"
        Me.LAB004007.Size = New System.Drawing.Size(53, 12)
        Me.LAB004007.TabIndex = 154
        Me.LAB004007.Text = "模板名称"
        '
        'LAB004005
        '
        Me.LAB004005.AutoSize = True
        Me.LAB004005.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB004005.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB004005.Location = New System.Drawing.Point(19, 411)
        Me.LAB004005.Name = "LAB004005"
        Me.LAB004005.Size = New System.Drawing.Size(269, 12)
        Me.LAB004005.TabIndex = 149
        Me.LAB004005.Text = "高级报表工具调用参数（留空时调用默认参数）："
        '
        'btnDelComProd
        '
        Me.btnDelComProd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelComProd.Location = New System.Drawing.Point(1247, 54)
        Me.btnDelComProd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDelComProd.Name = "btnDelComProd"
        Me.btnDelComProd.Size = New System.Drawing.Size(154, 25)
        Me.btnDelComProd.TabIndex = 148
        Me.btnDelComProd.Text = "删除该产品数据"
        Me.btnDelComProd.UseVisualStyleBackColor = True
        '
        'LAB004011
        '
        Me.LAB004011.AutoSize = True
        Me.LAB004011.Location = New System.Drawing.Point(1006, 194)
        Me.LAB004011.Name = "LAB004011"
        Me.LAB004011.Size = New System.Drawing.Size(215, 12)
        Me.LAB004011.TabIndex = 143
        Me.LAB004011.Text = "可提取的最多模型数量，不限制请设为0"
        '
        'S_ComName
        '
        Me.S_ComName.FormattingEnabled = True
        Me.S_ComName.Items.AddRange(New Object() {"MelvoVia"})
        Me.S_ComName.Location = New System.Drawing.Point(844, 56)
        Me.S_ComName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_ComName.Name = "S_ComName"
        Me.S_ComName.Size = New System.Drawing.Size(384, 20)
        Me.S_ComName.TabIndex = 140
        '
        'LAB004010
        '
        Me.LAB004010.AutoSize = True
        Me.LAB004010.Location = New System.Drawing.Point(721, 195)
        Me.LAB004010.Name = "LAB004010"
        Me.LAB004010.Size = New System.Drawing.Size(77, 12)
        Me.LAB004010.TabIndex = 142
        Me.LAB004010.Text = "最大模型数量"
        '
        'LAB004008
        '
        Me.LAB004008.AutoSize = True
        Me.LAB004008.Location = New System.Drawing.Point(720, 62)
        Me.LAB004008.Name = "LAB004008"
        Me.LAB004008.Size = New System.Drawing.Size(77, 12)
        Me.LAB004008.TabIndex = 147
        Me.LAB004008.Text = "产品分类名称"
        '
        'S_TreeCount
        '
        Me.S_TreeCount.Location = New System.Drawing.Point(845, 190)
        Me.S_TreeCount.Margin = New System.Windows.Forms.Padding(4)
        Me.S_TreeCount.Name = "S_TreeCount"
        Me.S_TreeCount.Size = New System.Drawing.Size(131, 21)
        Me.S_TreeCount.TabIndex = 141
        Me.S_TreeCount.Text = "10"
        '
        'LAB004013
        '
        Me.LAB004013.AutoSize = True
        Me.LAB004013.Location = New System.Drawing.Point(1006, 229)
        Me.LAB004013.Name = "LAB004013"
        Me.LAB004013.Size = New System.Drawing.Size(275, 12)
        Me.LAB004013.TabIndex = 146
        Me.LAB004013.Text = "可提取的每个模型的最大尺寸数量，不限制请设为0"
        '
        'S_DimCount
        '
        Me.S_DimCount.Location = New System.Drawing.Point(845, 225)
        Me.S_DimCount.Margin = New System.Windows.Forms.Padding(4)
        Me.S_DimCount.Name = "S_DimCount"
        Me.S_DimCount.Size = New System.Drawing.Size(131, 21)
        Me.S_DimCount.TabIndex = 144
        Me.S_DimCount.Text = "10"
        '
        'LAB004012
        '
        Me.LAB004012.AutoSize = True
        Me.LAB004012.Location = New System.Drawing.Point(721, 230)
        Me.LAB004012.Name = "LAB004012"
        Me.LAB004012.Size = New System.Drawing.Size(77, 12)
        Me.LAB004012.TabIndex = 145
        Me.LAB004012.Text = "最大尺寸数量"
        '
        'S_PackLib
        '
        Me.S_PackLib.AutoSize = True
        Me.S_PackLib.Checked = True
        Me.S_PackLib.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_PackLib.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.S_PackLib.ForeColor = System.Drawing.Color.DarkGreen
        Me.S_PackLib.Location = New System.Drawing.Point(23, 128)
        Me.S_PackLib.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_PackLib.Name = "S_PackLib"
        Me.S_PackLib.Size = New System.Drawing.Size(228, 16)
        Me.S_PackLib.TabIndex = 139
        Me.S_PackLib.Text = "打包到临时目录时包括模块库中的文件"
        Me.S_PackLib.UseVisualStyleBackColor = True
        '
        'LAB004009
        '
        Me.LAB004009.AutoSize = True
        Me.LAB004009.Location = New System.Drawing.Point(720, 98)
        Me.LAB004009.Name = "LAB004009"
        Me.LAB004009.Size = New System.Drawing.Size(77, 12)
        Me.LAB004009.TabIndex = 115
        Me.LAB004009.Text = "产品分类导入"
        '
        'LAB004015
        '
        Me.LAB004015.AutoSize = True
        Me.LAB004015.Location = New System.Drawing.Point(893, 271)
        Me.LAB004015.Name = "LAB004015"
        Me.LAB004015.Size = New System.Drawing.Size(137, 12)
        Me.LAB004015.TabIndex = 111
        Me.LAB004015.Text = "主参数数据所在的工作表"
        '
        'LAB004017
        '
        Me.LAB004017.AutoSize = True
        Me.LAB004017.Location = New System.Drawing.Point(893, 307)
        Me.LAB004017.Name = "LAB004017"
        Me.LAB004017.Size = New System.Drawing.Size(113, 12)
        Me.LAB004017.TabIndex = 131
        Me.LAB004017.Text = "主参数数据开始行号"
        '
        'S_SheetPara
        '
        Me.S_SheetPara.Location = New System.Drawing.Point(844, 266)
        Me.S_SheetPara.Margin = New System.Windows.Forms.Padding(4)
        Me.S_SheetPara.Name = "S_SheetPara"
        Me.S_SheetPara.Size = New System.Drawing.Size(40, 21)
        Me.S_SheetPara.TabIndex = 109
        Me.S_SheetPara.Text = "1"
        '
        'LAB004014
        '
        Me.LAB004014.AutoSize = True
        Me.LAB004014.Location = New System.Drawing.Point(721, 273)
        Me.LAB004014.Name = "LAB004014"
        Me.LAB004014.Size = New System.Drawing.Size(65, 12)
        Me.LAB004014.TabIndex = 110
        Me.LAB004014.Text = "主参表序号"
        '
        'LAB004016
        '
        Me.LAB004016.AutoSize = True
        Me.LAB004016.Location = New System.Drawing.Point(721, 309)
        Me.LAB004016.Name = "LAB004016"
        Me.LAB004016.Size = New System.Drawing.Size(65, 12)
        Me.LAB004016.TabIndex = 130
        Me.LAB004016.Text = "主参数行号"
        '
        'LAB004022
        '
        Me.LAB004022.AutoSize = True
        Me.LAB004022.Location = New System.Drawing.Point(1080, 309)
        Me.LAB004022.Name = "LAB004022"
        Me.LAB004022.Size = New System.Drawing.Size(53, 12)
        Me.LAB004022.TabIndex = 99
        Me.LAB004022.Text = "预留行数"
        '
        'S_ParaCol
        '
        Me.S_ParaCol.Location = New System.Drawing.Point(844, 338)
        Me.S_ParaCol.Margin = New System.Windows.Forms.Padding(4)
        Me.S_ParaCol.Name = "S_ParaCol"
        Me.S_ParaCol.Size = New System.Drawing.Size(40, 21)
        Me.S_ParaCol.TabIndex = 129
        Me.S_ParaCol.Text = "2"
        '
        'S_ModlibPath
        '
        Me.S_ModlibPath.Location = New System.Drawing.Point(137, 85)
        Me.S_ModlibPath.Margin = New System.Windows.Forms.Padding(4)
        Me.S_ModlibPath.Name = "S_ModlibPath"
        Me.S_ModlibPath.Size = New System.Drawing.Size(362, 21)
        Me.S_ModlibPath.TabIndex = 128
        Me.S_ModlibPath.Text = "\产品分类\lib\"
        '
        'S_RowStart
        '
        Me.S_RowStart.Location = New System.Drawing.Point(1186, 304)
        Me.S_RowStart.Margin = New System.Windows.Forms.Padding(4)
        Me.S_RowStart.Name = "S_RowStart"
        Me.S_RowStart.Size = New System.Drawing.Size(43, 21)
        Me.S_RowStart.TabIndex = 98
        Me.S_RowStart.Text = "5"
        '
        'LAB004025
        '
        Me.LAB004025.AutoSize = True
        Me.LAB004025.Location = New System.Drawing.Point(1246, 343)
        Me.LAB004025.Name = "LAB004025"
        Me.LAB004025.Size = New System.Drawing.Size(89, 12)
        Me.LAB004025.TabIndex = 114
        Me.LAB004025.Text = "主数据开始列号"
        '
        'S_ParaRow
        '
        Me.S_ParaRow.Location = New System.Drawing.Point(844, 304)
        Me.S_ParaRow.Margin = New System.Windows.Forms.Padding(4)
        Me.S_ParaRow.Name = "S_ParaRow"
        Me.S_ParaRow.Size = New System.Drawing.Size(40, 21)
        Me.S_ParaRow.TabIndex = 109
        Me.S_ParaRow.Text = "12"
        '
        'LAB004002
        '
        Me.LAB004002.AutoSize = True
        Me.LAB004002.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB004002.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB004002.Location = New System.Drawing.Point(20, 91)
        Me.LAB004002.Name = "LAB004002"
        Me.LAB004002.Size = New System.Drawing.Size(65, 12)
        Me.LAB004002.TabIndex = 127
        Me.LAB004002.Text = "模块库目录"
        '
        'LAB004023
        '
        Me.LAB004023.AutoSize = True
        Me.LAB004023.Location = New System.Drawing.Point(1246, 308)
        Me.LAB004023.Name = "LAB004023"
        Me.LAB004023.Size = New System.Drawing.Size(125, 12)
        Me.LAB004023.TabIndex = 102
        Me.LAB004023.Text = "预留行作为表头自定义"
        '
        'S_DataStart
        '
        Me.S_DataStart.Location = New System.Drawing.Point(1186, 338)
        Me.S_DataStart.Margin = New System.Windows.Forms.Padding(4)
        Me.S_DataStart.Name = "S_DataStart"
        Me.S_DataStart.Size = New System.Drawing.Size(43, 21)
        Me.S_DataStart.TabIndex = 112
        Me.S_DataStart.Text = "25"
        '
        'LAB004026
        '
        Me.LAB004026.AutoSize = True
        Me.LAB004026.Location = New System.Drawing.Point(1080, 381)
        Me.LAB004026.Name = "LAB004026"
        Me.LAB004026.Size = New System.Drawing.Size(77, 12)
        Me.LAB004026.TabIndex = 99
        Me.LAB004026.Text = "有效数字位数"
        '
        'LAB004024
        '
        Me.LAB004024.AutoSize = True
        Me.LAB004024.Location = New System.Drawing.Point(1080, 343)
        Me.LAB004024.Name = "LAB004024"
        Me.LAB004024.Size = New System.Drawing.Size(65, 12)
        Me.LAB004024.TabIndex = 113
        Me.LAB004024.Text = "主数据列号"
        '
        'LAB004020
        '
        Me.LAB004020.AutoSize = True
        Me.LAB004020.Location = New System.Drawing.Point(1080, 271)
        Me.LAB004020.Name = "LAB004020"
        Me.LAB004020.Size = New System.Drawing.Size(65, 12)
        Me.LAB004020.TabIndex = 107
        Me.LAB004020.Text = "工作表序号"
        '
        'S_TempPath
        '
        Me.S_TempPath.Location = New System.Drawing.Point(137, 160)
        Me.S_TempPath.Margin = New System.Windows.Forms.Padding(4)
        Me.S_TempPath.Name = "S_TempPath"
        Me.S_TempPath.Size = New System.Drawing.Size(363, 21)
        Me.S_TempPath.TabIndex = 126
        Me.S_TempPath.Text = "C:\TEMP\"
        '
        'S_Digits
        '
        Me.S_Digits.Location = New System.Drawing.Point(1186, 376)
        Me.S_Digits.Margin = New System.Windows.Forms.Padding(4)
        Me.S_Digits.Name = "S_Digits"
        Me.S_Digits.Size = New System.Drawing.Size(43, 21)
        Me.S_Digits.TabIndex = 98
        Me.S_Digits.Text = "2"
        '
        'LAB004003
        '
        Me.LAB004003.AutoSize = True
        Me.LAB004003.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB004003.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB004003.Location = New System.Drawing.Point(20, 163)
        Me.LAB004003.Name = "LAB004003"
        Me.LAB004003.Size = New System.Drawing.Size(53, 12)
        Me.LAB004003.TabIndex = 125
        Me.LAB004003.Text = "临时目录"
        '
        'LAB004027
        '
        Me.LAB004027.AutoSize = True
        Me.LAB004027.Location = New System.Drawing.Point(1246, 381)
        Me.LAB004027.Name = "LAB004027"
        Me.LAB004027.Size = New System.Drawing.Size(89, 12)
        Me.LAB004027.TabIndex = 105
        Me.LAB004027.Text = "尺寸值四舍五入"
        '
        'LAB004036
        '
        Me.LAB004036.AutoSize = True
        Me.LAB004036.Location = New System.Drawing.Point(850, 556)
        Me.LAB004036.Name = "LAB004036"
        Me.LAB004036.Size = New System.Drawing.Size(299, 12)
        Me.LAB004036.TabIndex = 124
        Me.LAB004036.Text = "示例：SK-<Code>_<Name>，效果：SK-P001_支架.SLDPRT"
        '
        'LAB004018
        '
        Me.LAB004018.AutoSize = True
        Me.LAB004018.Location = New System.Drawing.Point(721, 343)
        Me.LAB004018.Name = "LAB004018"
        Me.LAB004018.Size = New System.Drawing.Size(65, 12)
        Me.LAB004018.TabIndex = 110
        Me.LAB004018.Text = "主参数列号"
        '
        'LAB004035
        '
        Me.LAB004035.AutoSize = True
        Me.LAB004035.Location = New System.Drawing.Point(1099, 523)
        Me.LAB004035.Name = "LAB004035"
        Me.LAB004035.Size = New System.Drawing.Size(197, 12)
        Me.LAB004035.TabIndex = 123
        Me.LAB004035.Text = "<Code>、<Name>的含义参见上方说明"
        '
        'S_Sheet
        '
        Me.S_Sheet.Location = New System.Drawing.Point(1186, 265)
        Me.S_Sheet.Margin = New System.Windows.Forms.Padding(4)
        Me.S_Sheet.Name = "S_Sheet"
        Me.S_Sheet.Size = New System.Drawing.Size(43, 21)
        Me.S_Sheet.TabIndex = 106
        Me.S_Sheet.Text = "2"
        '
        'S_RenameRule
        '
        Me.S_RenameRule.Location = New System.Drawing.Point(844, 518)
        Me.S_RenameRule.Margin = New System.Windows.Forms.Padding(4)
        Me.S_RenameRule.Name = "S_RenameRule"
        Me.S_RenameRule.Size = New System.Drawing.Size(244, 21)
        Me.S_RenameRule.TabIndex = 122
        Me.S_RenameRule.Text = "MelvoVia_<Code>_<Name>"
        '
        'LAB004021
        '
        Me.LAB004021.AutoSize = True
        Me.LAB004021.Location = New System.Drawing.Point(1245, 268)
        Me.LAB004021.Name = "LAB004021"
        Me.LAB004021.Size = New System.Drawing.Size(125, 12)
        Me.LAB004021.TabIndex = 108
        Me.LAB004021.Text = "参数数据所在的工作表"
        '
        'LAB004034
        '
        Me.LAB004034.AutoSize = True
        Me.LAB004034.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB004034.ForeColor = System.Drawing.Color.Black
        Me.LAB004034.Location = New System.Drawing.Point(721, 525)
        Me.LAB004034.Name = "LAB004034"
        Me.LAB004034.Size = New System.Drawing.Size(65, 12)
        Me.LAB004034.TabIndex = 121
        Me.LAB004034.Text = "重命名规则"
        '
        'LAB004019
        '
        Me.LAB004019.AutoSize = True
        Me.LAB004019.Location = New System.Drawing.Point(893, 343)
        Me.LAB004019.Name = "LAB004019"
        Me.LAB004019.Size = New System.Drawing.Size(113, 12)
        Me.LAB004019.TabIndex = 111
        Me.LAB004019.Text = "主参数数据开始列号"
        '
        'S_ProdPath
        '
        Me.S_ProdPath.Location = New System.Drawing.Point(137, 52)
        Me.S_ProdPath.Margin = New System.Windows.Forms.Padding(4)
        Me.S_ProdPath.Name = "S_ProdPath"
        Me.S_ProdPath.Size = New System.Drawing.Size(363, 21)
        Me.S_ProdPath.TabIndex = 120
        Me.S_ProdPath.Text = "\产品分类\"
        '
        'LAB004001
        '
        Me.LAB004001.AutoSize = True
        Me.LAB004001.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB004001.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB004001.Location = New System.Drawing.Point(20, 55)
        Me.LAB004001.Name = "LAB004001"
        Me.LAB004001.Size = New System.Drawing.Size(53, 12)
        Me.LAB004001.TabIndex = 119
        Me.LAB004001.Text = "产品目录"
        '
        'ProductData
        '
        Me.ProductData.Location = New System.Drawing.Point(844, 92)
        Me.ProductData.Margin = New System.Windows.Forms.Padding(4)
        Me.ProductData.Name = "ProductData"
        Me.ProductData.Size = New System.Drawing.Size(384, 21)
        Me.ProductData.TabIndex = 116
        '
        'btnImportProd
        '
        Me.btnImportProd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportProd.Location = New System.Drawing.Point(1310, 87)
        Me.btnImportProd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportProd.Name = "btnImportProd"
        Me.btnImportProd.Size = New System.Drawing.Size(91, 28)
        Me.btnImportProd.TabIndex = 118
        Me.btnImportProd.Text = "导入分类"
        Me.btnImportProd.UseVisualStyleBackColor = True
        '
        'btnBrowseProd
        '
        Me.btnBrowseProd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseProd.Location = New System.Drawing.Point(1248, 89)
        Me.btnBrowseProd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowseProd.Name = "btnBrowseProd"
        Me.btnBrowseProd.Size = New System.Drawing.Size(48, 26)
        Me.btnBrowseProd.TabIndex = 117
        Me.btnBrowseProd.Text = "..."
        Me.btnBrowseProd.UseVisualStyleBackColor = True
        '
        'TAB004002
        '
        Me.TAB004002.AutoScroll = True
        Me.TAB004002.Controls.Add(Me.Label5)
        Me.TAB004002.Controls.Add(Me.S_DefaultMat)
        Me.TAB004002.Controls.Add(Me.Label4)
        Me.TAB004002.Controls.Add(Me.S_MatPath)
        Me.TAB004002.Controls.Add(Me.Label3)
        Me.TAB004002.Controls.Add(Me.LAB004046)
        Me.TAB004002.Controls.Add(Me.LAB004037)
        Me.TAB004002.Controls.Add(Me.LAB004045)
        Me.TAB004002.Controls.Add(Me.S_Unit)
        Me.TAB004002.Controls.Add(Me.S_SheetMetalFeat)
        Me.TAB004002.Controls.Add(Me.S_WeldMemberFeat)
        Me.TAB004002.Controls.Add(Me.S_NotUpdDrw)
        Me.TAB004002.Controls.Add(Me.LAB004047)
        Me.TAB004002.Controls.Add(Me.LAB004051)
        Me.TAB004002.Controls.Add(Me.S_Point)
        Me.TAB004002.Controls.Add(Me.LAB004050)
        Me.TAB004002.Controls.Add(Me.S_Axis)
        Me.TAB004002.Controls.Add(Me.LAB004049)
        Me.TAB004002.Controls.Add(Me.S_Plane)
        Me.TAB004002.Controls.Add(Me.LAB004048)
        Me.TAB004002.Controls.Add(Me.S_CS)
        Me.TAB004002.Controls.Add(Me.S_NotUpdPropty)
        Me.TAB004002.Controls.Add(Me.S_MergeSameCfg)
        Me.TAB004002.Controls.Add(Me.LAB004039)
        Me.TAB004002.Controls.Add(Me.S_DelSuppress)
        Me.TAB004002.Controls.Add(Me.S_ToolboxType)
        Me.TAB004002.Controls.Add(Me.LAB004040)
        Me.TAB004002.Controls.Add(Me.LAB004038)
        Me.TAB004002.Controls.Add(Me.S_YesDim)
        Me.TAB004002.Controls.Add(Me.S_TypeVale)
        Me.TAB004002.Controls.Add(Me.LAB004041)
        Me.TAB004002.Controls.Add(Me.S_NotGetDim)
        Me.TAB004002.Controls.Add(Me.LAB004042)
        Me.TAB004002.Controls.Add(Me.S_NoDim)
        Me.TAB004002.Controls.Add(Me.LAB004043)
        Me.TAB004002.Controls.Add(Me.S_SuppressTree)
        Me.TAB004002.Controls.Add(Me.S_NotDrivenDim)
        Me.TAB004002.Controls.Add(Me.S_Suppress)
        Me.TAB004002.Controls.Add(Me.S_GetAllDim)
        Me.TAB004002.Controls.Add(Me.LAB004044)
        Me.TAB004002.Location = New System.Drawing.Point(4, 22)
        Me.TAB004002.Name = "TAB004002"
        Me.TAB004002.Padding = New System.Windows.Forms.Padding(3)
        Me.TAB004002.Size = New System.Drawing.Size(1439, 607)
        Me.TAB004002.TabIndex = 0
        Me.TAB004002.Text = "模型选项"
        Me.TAB004002.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(309, 490)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(221, 12)
        Me.Label5.TabIndex = 207
        Me.Label5.Text = "当指定的材质名称不存在时，使用该材质"
        '
        'S_DefaultMat
        '
        Me.S_DefaultMat.Location = New System.Drawing.Point(151, 485)
        Me.S_DefaultMat.Margin = New System.Windows.Forms.Padding(4)
        Me.S_DefaultMat.Name = "S_DefaultMat"
        Me.S_DefaultMat.Size = New System.Drawing.Size(111, 21)
        Me.S_DefaultMat.TabIndex = 206
        Me.S_DefaultMat.Text = "45"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 492)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 205
        Me.Label4.Text = "默认材质名"
        '
        'S_MatPath
        '
        Me.S_MatPath.Location = New System.Drawing.Point(151, 451)
        Me.S_MatPath.Margin = New System.Windows.Forms.Padding(4)
        Me.S_MatPath.Name = "S_MatPath"
        Me.S_MatPath.Size = New System.Drawing.Size(449, 21)
        Me.S_MatPath.TabIndex = 204
        Me.S_MatPath.Text = "C:/ProgramData/SolidWorks/SOLIDWORKS 2018/自定义材料/自定义材料.sldmat"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 454)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 12)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "自定义材质库路径"
        '
        'LAB004046
        '
        Me.LAB004046.AutoSize = True
        Me.LAB004046.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LAB004046.Location = New System.Drawing.Point(41, 415)
        Me.LAB004046.Name = "LAB004046"
        Me.LAB004046.Size = New System.Drawing.Size(317, 12)
        Me.LAB004046.TabIndex = 200
        Me.LAB004046.Text = "坐标参数、焊件参数、钣金参数，需要根据单位进行换算。"
        '
        'LAB004037
        '
        Me.LAB004037.AutoSize = True
        Me.LAB004037.Location = New System.Drawing.Point(16, 23)
        Me.LAB004037.Name = "LAB004037"
        Me.LAB004037.Size = New System.Drawing.Size(161, 12)
        Me.LAB004037.TabIndex = 199
        Me.LAB004037.Text = "特殊零部件及特殊尺寸选项："
        '
        'LAB004045
        '
        Me.LAB004045.AutoSize = True
        Me.LAB004045.Location = New System.Drawing.Point(16, 379)
        Me.LAB004045.Name = "LAB004045"
        Me.LAB004045.Size = New System.Drawing.Size(89, 12)
        Me.LAB004045.TabIndex = 197
        Me.LAB004045.Text = "模型长度单位："
        '
        'S_Unit
        '
        Me.S_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.S_Unit.FormattingEnabled = True
        Me.S_Unit.Items.AddRange(New Object() {"毫米(mm)", "厘米(cm)", "米(m)", "英寸(in)", "英尺(ft)"})
        Me.S_Unit.Location = New System.Drawing.Point(150, 376)
        Me.S_Unit.Name = "S_Unit"
        Me.S_Unit.Size = New System.Drawing.Size(121, 20)
        Me.S_Unit.TabIndex = 198
        '
        'S_SheetMetalFeat
        '
        Me.S_SheetMetalFeat.AutoSize = True
        Me.S_SheetMetalFeat.Location = New System.Drawing.Point(648, 214)
        Me.S_SheetMetalFeat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_SheetMetalFeat.Name = "S_SheetMetalFeat"
        Me.S_SheetMetalFeat.Size = New System.Drawing.Size(384, 16)
        Me.S_SheetMetalFeat.TabIndex = 152
        Me.S_SheetMetalFeat.Text = "提取钣金参数：用于钣金参数修改（支持多实体钣金参数分别定义）"
        Me.S_SheetMetalFeat.UseVisualStyleBackColor = True
        '
        'S_WeldMemberFeat
        '
        Me.S_WeldMemberFeat.AutoSize = True
        Me.S_WeldMemberFeat.Location = New System.Drawing.Point(648, 182)
        Me.S_WeldMemberFeat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_WeldMemberFeat.Name = "S_WeldMemberFeat"
        Me.S_WeldMemberFeat.Size = New System.Drawing.Size(444, 16)
        Me.S_WeldMemberFeat.TabIndex = 151
        Me.S_WeldMemberFeat.Text = "提取焊件特征：用于焊件轮廓修改（此选项耗时较多，无此需求时请慎重开启）"
        Me.S_WeldMemberFeat.UseVisualStyleBackColor = True
        '
        'S_NotUpdDrw
        '
        Me.S_NotUpdDrw.AutoSize = True
        Me.S_NotUpdDrw.Location = New System.Drawing.Point(648, 152)
        Me.S_NotUpdDrw.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_NotUpdDrw.Name = "S_NotUpdDrw"
        Me.S_NotUpdDrw.Size = New System.Drawing.Size(552, 16)
        Me.S_NotUpdDrw.TabIndex = 150
        Me.S_NotUpdDrw.Text = "不更新工程图：勾选后，更新模型时不更新工程图（提高改型效率，工程图可需要时右键批量更新）"
        Me.S_NotUpdDrw.UseVisualStyleBackColor = True
        '
        'LAB004047
        '
        Me.LAB004047.AutoSize = True
        Me.LAB004047.Location = New System.Drawing.Point(646, 376)
        Me.LAB004047.Name = "LAB004047"
        Me.LAB004047.Size = New System.Drawing.Size(449, 12)
        Me.LAB004047.TabIndex = 149
        Me.LAB004047.Text = "自动装配定位类型规范名称预定义（不在预定义范围中的定位名称可以手工输入）："
        '
        'LAB004051
        '
        Me.LAB004051.AutoSize = True
        Me.LAB004051.Location = New System.Drawing.Point(1184, 410)
        Me.LAB004051.Name = "LAB004051"
        Me.LAB004051.Size = New System.Drawing.Size(41, 12)
        Me.LAB004051.TabIndex = 148
        Me.LAB004051.Text = "基准点"
        '
        'S_Point
        '
        Me.S_Point.Location = New System.Drawing.Point(1187, 434)
        Me.S_Point.Margin = New System.Windows.Forms.Padding(4)
        Me.S_Point.Multiline = True
        Me.S_Point.Name = "S_Point"
        Me.S_Point.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.S_Point.Size = New System.Drawing.Size(153, 75)
        Me.S_Point.TabIndex = 147
        Me.S_Point.Text = "PT0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PT1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PT2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PT3"
        '
        'LAB004050
        '
        Me.LAB004050.AutoSize = True
        Me.LAB004050.Location = New System.Drawing.Point(1002, 410)
        Me.LAB004050.Name = "LAB004050"
        Me.LAB004050.Size = New System.Drawing.Size(41, 12)
        Me.LAB004050.TabIndex = 146
        Me.LAB004050.Text = "基准轴"
        '
        'S_Axis
        '
        Me.S_Axis.Location = New System.Drawing.Point(1005, 434)
        Me.S_Axis.Margin = New System.Windows.Forms.Padding(4)
        Me.S_Axis.Multiline = True
        Me.S_Axis.Name = "S_Axis"
        Me.S_Axis.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.S_Axis.Size = New System.Drawing.Size(153, 75)
        Me.S_Axis.TabIndex = 145
        Me.S_Axis.Text = "AX0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AX1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AX2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AX3"
        '
        'LAB004049
        '
        Me.LAB004049.AutoSize = True
        Me.LAB004049.Location = New System.Drawing.Point(816, 410)
        Me.LAB004049.Name = "LAB004049"
        Me.LAB004049.Size = New System.Drawing.Size(41, 12)
        Me.LAB004049.TabIndex = 144
        Me.LAB004049.Text = "基准面"
        '
        'S_Plane
        '
        Me.S_Plane.Location = New System.Drawing.Point(819, 434)
        Me.S_Plane.Margin = New System.Windows.Forms.Padding(4)
        Me.S_Plane.Multiline = True
        Me.S_Plane.Name = "S_Plane"
        Me.S_Plane.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.S_Plane.Size = New System.Drawing.Size(159, 75)
        Me.S_Plane.TabIndex = 143
        Me.S_Plane.Text = "上视" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "前视" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右视" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PA1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PA2"
        '
        'LAB004048
        '
        Me.LAB004048.AutoSize = True
        Me.LAB004048.Location = New System.Drawing.Point(646, 410)
        Me.LAB004048.Name = "LAB004048"
        Me.LAB004048.Size = New System.Drawing.Size(41, 12)
        Me.LAB004048.TabIndex = 142
        Me.LAB004048.Text = "坐标系"
        '
        'S_CS
        '
        Me.S_CS.Location = New System.Drawing.Point(649, 434)
        Me.S_CS.Margin = New System.Windows.Forms.Padding(4)
        Me.S_CS.Multiline = True
        Me.S_CS.Name = "S_CS"
        Me.S_CS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.S_CS.Size = New System.Drawing.Size(142, 75)
        Me.S_CS.TabIndex = 141
        Me.S_CS.Text = "CS0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CS1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CS2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CS3"
        '
        'S_NotUpdPropty
        '
        Me.S_NotUpdPropty.AutoSize = True
        Me.S_NotUpdPropty.Checked = True
        Me.S_NotUpdPropty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_NotUpdPropty.Location = New System.Drawing.Point(648, 120)
        Me.S_NotUpdPropty.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_NotUpdPropty.Name = "S_NotUpdPropty"
        Me.S_NotUpdPropty.Size = New System.Drawing.Size(498, 16)
        Me.S_NotUpdPropty.TabIndex = 140
        Me.S_NotUpdPropty.Text = "不更新属性值：勾选后，更新模型时不更新属性值（以后需要时可使用高级BOM工具更新）"
        Me.S_NotUpdPropty.UseVisualStyleBackColor = True
    End Sub

End Class
