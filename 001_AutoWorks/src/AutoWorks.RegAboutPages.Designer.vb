Partial Class AutoWorks
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoWorks))
        Me.S_MergeSameCfg.AutoSize = True
        Me.S_MergeSameCfg.Checked = True
        Me.S_MergeSameCfg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_MergeSameCfg.Location = New System.Drawing.Point(647, 245)
        Me.S_MergeSameCfg.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_MergeSameCfg.Name = "S_MergeSameCfg"
        Me.S_MergeSameCfg.Size = New System.Drawing.Size(528, 16)
        Me.S_MergeSameCfg.TabIndex = 138
        Me.S_MergeSameCfg.Text = "智能合并选项：文件名/配置名/状态，都相同的合并，对于重复引用模型比较多的情况建议勾选"
        Me.S_MergeSameCfg.UseVisualStyleBackColor = True
        '
        'LAB004039
        '
        Me.LAB004039.AutoSize = True
        Me.LAB004039.Location = New System.Drawing.Point(64, 116)
        Me.LAB004039.Name = "LAB004039"
        Me.LAB004039.Size = New System.Drawing.Size(401, 12)
        Me.LAB004039.TabIndex = 137
        Me.LAB004039.Text = "示例：标准件/外购件/<^SD>。多个值以/分隔，支持<文件名>的正则表达式"
        '
        'S_DelSuppress
        '
        Me.S_DelSuppress.AutoSize = True
        Me.S_DelSuppress.Location = New System.Drawing.Point(648, 85)
        Me.S_DelSuppress.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_DelSuppress.Name = "S_DelSuppress"
        Me.S_DelSuppress.Size = New System.Drawing.Size(396, 16)
        Me.S_DelSuppress.TabIndex = 135
        Me.S_DelSuppress.Text = "自动删除压缩件：更新模型操作之后，自动将压缩件从结构树中删除。"
        Me.S_DelSuppress.UseVisualStyleBackColor = True
        '
        'S_ToolboxType
        '
        Me.S_ToolboxType.AutoSize = True
        Me.S_ToolboxType.Checked = True
        Me.S_ToolboxType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_ToolboxType.Location = New System.Drawing.Point(42, 145)
        Me.S_ToolboxType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_ToolboxType.Name = "S_ToolboxType"
        Me.S_ToolboxType.Size = New System.Drawing.Size(354, 16)
        Me.S_ToolboxType.TabIndex = 134
        Me.S_ToolboxType.Text = "不提取Toolbox尺寸：将内部包含该标识的零件作为标准件对待"
        Me.S_ToolboxType.UseVisualStyleBackColor = True
        '
        'LAB004040
        '
        Me.LAB004040.AutoSize = True
        Me.LAB004040.Location = New System.Drawing.Point(40, 248)
        Me.LAB004040.Name = "LAB004040"
        Me.LAB004040.Size = New System.Drawing.Size(113, 12)
        Me.LAB004040.TabIndex = 113
        Me.LAB004040.Text = "筛选的尺寸：前缀^Y"
        '
        'LAB004038
        '
        Me.LAB004038.AutoSize = True
        Me.LAB004038.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LAB004038.ForeColor = System.Drawing.Color.DarkBlue
        Me.LAB004038.Location = New System.Drawing.Point(470, 82)
        Me.LAB004038.Name = "LAB004038"
        Me.LAB004038.Size = New System.Drawing.Size(65, 12)
        Me.LAB004038.TabIndex = 133
        Me.LAB004038.Text = "正则表达式"
        '
        'S_YesDim
        '
        Me.S_YesDim.Location = New System.Drawing.Point(197, 243)
        Me.S_YesDim.Margin = New System.Windows.Forms.Padding(4)
        Me.S_YesDim.Name = "S_YesDim"
        Me.S_YesDim.Size = New System.Drawing.Size(121, 21)
        Me.S_YesDim.TabIndex = 112
        '
        'S_TypeVale
        '
        Me.S_TypeVale.Location = New System.Drawing.Point(67, 79)
        Me.S_TypeVale.Margin = New System.Windows.Forms.Padding(4)
        Me.S_TypeVale.Name = "S_TypeVale"
        Me.S_TypeVale.Size = New System.Drawing.Size(382, 21)
        Me.S_TypeVale.TabIndex = 132
        Me.S_TypeVale.Text = "标准件/外购件/<^SD>"
        '
        'LAB004041
        '
        Me.LAB004041.AutoSize = True
        Me.LAB004041.Location = New System.Drawing.Point(344, 248)
        Me.LAB004041.Name = "LAB004041"
        Me.LAB004041.Size = New System.Drawing.Size(101, 12)
        Me.LAB004041.TabIndex = 114
        Me.LAB004041.Text = "仅提取此标记尺寸"
        '
        'S_NotGetDim
        '
        Me.S_NotGetDim.AutoSize = True
        Me.S_NotGetDim.Checked = True
        Me.S_NotGetDim.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_NotGetDim.Location = New System.Drawing.Point(43, 49)
        Me.S_NotGetDim.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_NotGetDim.Name = "S_NotGetDim"
        Me.S_NotGetDim.Size = New System.Drawing.Size(372, 16)
        Me.S_NotGetDim.TabIndex = 130
        Me.S_NotGetDim.Text = "不提取标准件尺寸：符合下面<Type>属性值和文件名的不提取尺寸"
        Me.S_NotGetDim.UseVisualStyleBackColor = True
        '
        'LAB004042
        '
        Me.LAB004042.AutoSize = True
        Me.LAB004042.Location = New System.Drawing.Point(40, 284)
        Me.LAB004042.Name = "LAB004042"
        Me.LAB004042.Size = New System.Drawing.Size(113, 12)
        Me.LAB004042.TabIndex = 118
        Me.LAB004042.Text = "排除的尺寸：前缀^N"
        '
        'S_NoDim
        '
        Me.S_NoDim.Location = New System.Drawing.Point(197, 280)
        Me.S_NoDim.Margin = New System.Windows.Forms.Padding(4)
        Me.S_NoDim.Name = "S_NoDim"
        Me.S_NoDim.Size = New System.Drawing.Size(121, 21)
        Me.S_NoDim.TabIndex = 117
        Me.S_NoDim.Text = "^N"
        '
        'LAB004043
        '
        Me.LAB004043.AutoSize = True
        Me.LAB004043.Location = New System.Drawing.Point(344, 283)
        Me.LAB004043.Name = "LAB004043"
        Me.LAB004043.Size = New System.Drawing.Size(101, 12)
        Me.LAB004043.TabIndex = 119
        Me.LAB004043.Text = "此标记尺寸不提取"
        '
        'S_SuppressTree
        '
        Me.S_SuppressTree.AutoSize = True
        Me.S_SuppressTree.Checked = True
        Me.S_SuppressTree.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_SuppressTree.Location = New System.Drawing.Point(648, 23)
        Me.S_SuppressTree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_SuppressTree.Name = "S_SuppressTree"
        Me.S_SuppressTree.Size = New System.Drawing.Size(300, 16)
        Me.S_SuppressTree.TabIndex = 99
        Me.S_SuppressTree.Text = "提取压缩件写入结构树：压缩件写入结构树列表备用"
        Me.S_SuppressTree.UseVisualStyleBackColor = True
        '
        'S_NotDrivenDim
        '
        Me.S_NotDrivenDim.AutoSize = True
        Me.S_NotDrivenDim.Checked = True
        Me.S_NotDrivenDim.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_NotDrivenDim.Location = New System.Drawing.Point(42, 178)
        Me.S_NotDrivenDim.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_NotDrivenDim.Name = "S_NotDrivenDim"
        Me.S_NotDrivenDim.Size = New System.Drawing.Size(336, 16)
        Me.S_NotDrivenDim.TabIndex = 126
        Me.S_NotDrivenDim.Text = "不输出从动尺寸：勾选后，生成参数文件时不写入从动尺寸"
        Me.S_NotDrivenDim.UseVisualStyleBackColor = True
        '
        'S_Suppress
        '
        Me.S_Suppress.AutoSize = True
        Me.S_Suppress.Location = New System.Drawing.Point(648, 53)
        Me.S_Suppress.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_Suppress.Name = "S_Suppress"
        Me.S_Suppress.Size = New System.Drawing.Size(468, 16)
        Me.S_Suppress.TabIndex = 122
        Me.S_Suppress.Text = "提取压缩件写入产生列表：对于压缩件会强制打开，提取属性及尺寸，写入参数列表"
        Me.S_Suppress.UseVisualStyleBackColor = True
        '
        'S_GetAllDim
        '
        Me.S_GetAllDim.AutoSize = True
        Me.S_GetAllDim.Checked = True
        Me.S_GetAllDim.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_GetAllDim.Location = New System.Drawing.Point(18, 212)
        Me.S_GetAllDim.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_GetAllDim.Name = "S_GetAllDim"
        Me.S_GetAllDim.Size = New System.Drawing.Size(312, 16)
        Me.S_GetAllDim.TabIndex = 125
        Me.S_GetAllDim.Text = "提取全部有效尺寸：勾选后，忽略下面的尺寸前缀定义"
        Me.S_GetAllDim.UseVisualStyleBackColor = True
        '
        'LAB004044
        '
        Me.LAB004044.AutoSize = True
        Me.LAB004044.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LAB004044.Location = New System.Drawing.Point(41, 320)
        Me.LAB004044.Name = "LAB004044"
        Me.LAB004044.Size = New System.Drawing.Size(371, 24)
        Me.LAB004044.TabIndex = 124
        Me.LAB004044.Text = "注意：尺寸前缀不限位数，建议用特定字符开头，以便容易区分；" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     筛选的尺寸和排除的尺寸是互斥的，且筛选的尺寸优先级更高。"
        '
        'TAB004003
        '
        Me.TAB004003.Controls.Add(Me.btnGetExcelPath)
        Me.TAB004003.Controls.Add(Me.Label8)
        Me.TAB004003.Controls.Add(Me.S_ExcelPath)
        Me.TAB004003.Controls.Add(Me.S_ConfigDimModify)
        Me.TAB004003.Controls.Add(Me.S_RebuildPrj)
        Me.TAB004003.Controls.Add(Me.S_ReplacePart)
        Me.TAB004003.Controls.Add(Me.S_CheckReplace)
        Me.TAB004003.Controls.Add(Me.S_SaveEach)
        Me.TAB004003.Controls.Add(Me.S_TreeFromPara)
        Me.TAB004003.Controls.Add(Me.BC_NewCodFile)
        Me.TAB004003.Controls.Add(Me.S_ReadExcelFirst)
        Me.TAB004003.Controls.Add(Me.Label7)
        Me.TAB004003.Controls.Add(Me.S_BatchCoding)
        Me.TAB004003.Controls.Add(Me.S_RenameNewDim)
        Me.TAB004003.Controls.Add(Me.S_SWVersion)
        Me.TAB004003.Controls.Add(Me.S_TestMode)
        Me.TAB004003.Location = New System.Drawing.Point(4, 22)
        Me.TAB004003.Name = "TAB004003"
        Me.TAB004003.Size = New System.Drawing.Size(1439, 607)
        Me.TAB004003.TabIndex = 2
        Me.TAB004003.Text = "高级选项"
        Me.TAB004003.UseVisualStyleBackColor = True
        '
        'btnGetExcelPath
        '
        Me.btnGetExcelPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetExcelPath.Location = New System.Drawing.Point(724, 352)
        Me.btnGetExcelPath.Name = "btnGetExcelPath"
        Me.btnGetExcelPath.Size = New System.Drawing.Size(92, 23)
        Me.btnGetExcelPath.TabIndex = 285
        Me.btnGetExcelPath.Text = "自动检测"
        Me.btnGetExcelPath.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 359)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 12)
        Me.Label8.TabIndex = 284
        Me.Label8.Text = "MS Excel程序路径"
        '
        'S_ExcelPath
        '
        Me.S_ExcelPath.Location = New System.Drawing.Point(134, 354)
        Me.S_ExcelPath.Name = "S_ExcelPath"
        Me.S_ExcelPath.Size = New System.Drawing.Size(568, 21)
        Me.S_ExcelPath.TabIndex = 283
        Me.S_ExcelPath.Text = "C:\Program Files\Microsoft Office\Office16\EXCEL.EXE"
        '
        'S_ConfigDimModify
        '
        Me.S_ConfigDimModify.AutoSize = True
        Me.S_ConfigDimModify.Location = New System.Drawing.Point(17, 267)
        Me.S_ConfigDimModify.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_ConfigDimModify.Name = "S_ConfigDimModify"
        Me.S_ConfigDimModify.Size = New System.Drawing.Size(432, 16)
        Me.S_ConfigDimModify.TabIndex = 209
        Me.S_ConfigDimModify.Text = "配置尺寸更新模式：如果针对模型不同配置进行尺寸更新，则需要开启此选项"
        Me.S_ConfigDimModify.UseVisualStyleBackColor = True
        '
        'S_RebuildPrj
        '
        Me.S_RebuildPrj.AutoSize = True
        Me.S_RebuildPrj.Location = New System.Drawing.Point(18, 129)
        Me.S_RebuildPrj.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_RebuildPrj.Name = "S_RebuildPrj"
        Me.S_RebuildPrj.Size = New System.Drawing.Size(798, 16)
        Me.S_RebuildPrj.TabIndex = 282
        Me.S_RebuildPrj.Text = "强制重建项目文件：当打包项目时，如果未勾选""全部打包""，则强制打开项目文件，重建保存，以便确保批量编码工具和B" & _
    "OM工具正确识别参考引用"
        Me.S_RebuildPrj.UseVisualStyleBackColor = True
        '
        'S_ReplacePart
        '
        Me.S_ReplacePart.AutoSize = True
        Me.S_ReplacePart.Location = New System.Drawing.Point(17, 294)
        Me.S_ReplacePart.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_ReplacePart.Name = "S_ReplacePart"
        Me.S_ReplacePart.Size = New System.Drawing.Size(300, 16)
        Me.S_ReplacePart.TabIndex = 139
        Me.S_ReplacePart.Text = "同名禁止替换：勾选后，重名的零件不进行替换操作"
        Me.S_ReplacePart.UseVisualStyleBackColor = True
        '
        'S_CheckReplace
        '
        Me.S_CheckReplace.AutoSize = True
        Me.S_CheckReplace.Location = New System.Drawing.Point(18, 322)
        Me.S_CheckReplace.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_CheckReplace.Name = "S_CheckReplace"
        Me.S_CheckReplace.Size = New System.Drawing.Size(684, 16)
        Me.S_CheckReplace.TabIndex = 203
        Me.S_CheckReplace.Text = "同类替换：产品中分别安装有多个同类零部件的单独实例时，对于设计参数一致的，使用同一个模型进行替换，确保一物一码"
        Me.S_CheckReplace.UseVisualStyleBackColor = True
        '
        'S_SaveEach
        '
        Me.S_SaveEach.AutoSize = True
        Me.S_SaveEach.Location = New System.Drawing.Point(17, 240)
        Me.S_SaveEach.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_SaveEach.Name = "S_SaveEach"
        Me.S_SaveEach.Size = New System.Drawing.Size(672, 16)
        Me.S_SaveEach.TabIndex = 202
        Me.S_SaveEach.Text = "单独保存选项：零件尺寸发生变化时，该零件单独执行重建保存操作（该选项影响效率，但可确保模型保存更新后的状态）"
        Me.S_SaveEach.UseVisualStyleBackColor = True
        '
        'S_TreeFromPara
        '
        Me.S_TreeFromPara.AutoSize = True
        Me.S_TreeFromPara.Checked = True
        Me.S_TreeFromPara.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_TreeFromPara.Location = New System.Drawing.Point(17, 183)
        Me.S_TreeFromPara.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_TreeFromPara.Name = "S_TreeFromPara"
        Me.S_TreeFromPara.Size = New System.Drawing.Size(420, 16)
        Me.S_TreeFromPara.TabIndex = 201
        Me.S_TreeFromPara.Text = "快速形成结构树：结构树直接读取参数文件，不再重新提取和校验（推荐）"
        Me.S_TreeFromPara.UseVisualStyleBackColor = True
        '
        'BC_NewCodFile
        '
        Me.BC_NewCodFile.Location = New System.Drawing.Point(544, 77)
        Me.BC_NewCodFile.Name = "BC_NewCodFile"
        Me.BC_NewCodFile.Size = New System.Drawing.Size(158, 21)
        Me.BC_NewCodFile.TabIndex = 281
        Me.BC_NewCodFile.Text = "-{NEW}"
        '
        'S_ReadExcelFirst
        '
        Me.S_ReadExcelFirst.AutoSize = True
        Me.S_ReadExcelFirst.Checked = True
        Me.S_ReadExcelFirst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_ReadExcelFirst.Location = New System.Drawing.Point(18, 155)
        Me.S_ReadExcelFirst.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_ReadExcelFirst.Name = "S_ReadExcelFirst"
        Me.S_ReadExcelFirst.Size = New System.Drawing.Size(720, 16)
        Me.S_ReadExcelFirst.TabIndex = 201
        Me.S_ReadExcelFirst.Text = "预先读取参数表：开启此项，点击""完成选型""时，仅读取参数表，不加载模型（加载模型可右键手动加载或者更新产品时自动加载）"
        Me.S_ReadExcelFirst.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 12)
        Me.Label7.TabIndex = 199
        Me.Label7.Text = "SOLIDWORKS版本："
        '
        'S_BatchCoding
        '
        Me.S_BatchCoding.AutoSize = True
        Me.S_BatchCoding.Checked = True
        Me.S_BatchCoding.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_BatchCoding.Location = New System.Drawing.Point(18, 80)
        Me.S_BatchCoding.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_BatchCoding.Name = "S_BatchCoding"
        Me.S_BatchCoding.Size = New System.Drawing.Size(504, 16)
        Me.S_BatchCoding.TabIndex = 208
        Me.S_BatchCoding.Text = "启动批量编码工具：勾选后，打包操作时直接启动批量编码工具，需要编码的文件标识为："
        Me.S_BatchCoding.UseVisualStyleBackColor = True
        '
        'S_RenameNewDim
        '
        Me.S_RenameNewDim.AutoSize = True
        Me.S_RenameNewDim.Checked = True
        Me.S_RenameNewDim.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_RenameNewDim.Location = New System.Drawing.Point(18, 103)
        Me.S_RenameNewDim.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_RenameNewDim.Name = "S_RenameNewDim"
        Me.S_RenameNewDim.Size = New System.Drawing.Size(540, 16)
        Me.S_RenameNewDim.TabIndex = 202
        Me.S_RenameNewDim.Text = "重命名时识别模型：如果模型没有尺寸变化，或装配体子件没有变化，则打包时不进行重命名操作"
        Me.S_RenameNewDim.UseVisualStyleBackColor = True
        '
        'S_SWVersion
        '
        Me.S_SWVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.S_SWVersion.FormattingEnabled = True
        Me.S_SWVersion.Items.AddRange(New Object() {"2015-2021", "2014"})
        Me.S_SWVersion.Location = New System.Drawing.Point(170, 30)
        Me.S_SWVersion.Name = "S_SWVersion"
        Me.S_SWVersion.Size = New System.Drawing.Size(194, 20)
        Me.S_SWVersion.TabIndex = 200
        '
        'S_TestMode
        '
        Me.S_TestMode.AutoSize = True
        Me.S_TestMode.Checked = True
        Me.S_TestMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.S_TestMode.Location = New System.Drawing.Point(17, 212)
        Me.S_TestMode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.S_TestMode.Name = "S_TestMode"
        Me.S_TestMode.Size = New System.Drawing.Size(588, 16)
        Me.S_TestMode.TabIndex = 123
        Me.S_TestMode.Text = "快速模式：省略某些耗费时间的步骤，快速看到修改结果，可以在完成后再次执行保存命令，确保数据正确"
        Me.S_TestMode.UseVisualStyleBackColor = True
        '
        'Save
        '
        Me.Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Save.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Save.ForeColor = System.Drawing.Color.DarkBlue
        Me.Save.Location = New System.Drawing.Point(75, 651)
        Me.Save.Margin = New System.Windows.Forms.Padding(4)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(153, 34)
        Me.Save.TabIndex = 95
        Me.Save.Text = "保存设置"
        Me.Save.UseVisualStyleBackColor = True
        '
        'TabPageReg
        '
        Me.TabPageReg.AutoScroll = True
        Me.TabPageReg.Controls.Add(Me.MyLogo)
        Me.TabPageReg.Controls.Add(Me.LinkMore)
        Me.TabPageReg.Controls.Add(Me.LinkReg)
        Me.TabPageReg.Controls.Add(Me.LabelLic)
        Me.TabPageReg.Controls.Add(Me.Reg)
        Me.TabPageReg.Controls.Add(Me.GRP005001)
        Me.TabPageReg.Controls.Add(Me.btnGetID)
        Me.TabPageReg.Controls.Add(Me.LAB005006)
        Me.TabPageReg.Controls.Add(Me.GRP005002)
        Me.TabPageReg.Controls.Add(Me.PictureBoxMain)
        Me.TabPageReg.Location = New System.Drawing.Point(4, 22)
        Me.TabPageReg.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageReg.Name = "TabPageReg"
        Me.TabPageReg.Size = New System.Drawing.Size(1466, 715)
        Me.TabPageReg.TabIndex = 6
        Me.TabPageReg.Text = "授权"
        Me.TabPageReg.UseVisualStyleBackColor = True
        '
        'MyLogo
        '
        Me.MyLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyLogo.ErrorImage = Nothing
        Me.MyLogo.Image = CType(resources.GetObject("MyLogo.Image"), System.Drawing.Image)
        Me.MyLogo.InitialImage = Nothing
        Me.MyLogo.Location = New System.Drawing.Point(1234, 20)
        Me.MyLogo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MyLogo.Name = "MyLogo"
        Me.MyLogo.Size = New System.Drawing.Size(200, 50)
        Me.MyLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.MyLogo.TabIndex = 107
        Me.MyLogo.TabStop = False
        '
        'LinkMore
        '
        Me.LinkMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkMore.AutoSize = True
        Me.LinkMore.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkMore.Location = New System.Drawing.Point(962, 224)
        Me.LinkMore.Name = "LinkMore"
        Me.LinkMore.Size = New System.Drawing.Size(104, 16)
        Me.LinkMore.TabIndex = 106
        Me.LinkMore.TabStop = True
        Me.LinkMore.Text = "更多增效工具"
        Me.LinkMore.Visible = False
        '
        'LinkReg
        '
        Me.LinkReg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkReg.AutoSize = True
        Me.LinkReg.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkReg.Location = New System.Drawing.Point(1190, 224)
        Me.LinkReg.Name = "LinkReg"
        Me.LinkReg.Size = New System.Drawing.Size(72, 16)
        Me.LinkReg.TabIndex = 105
        Me.LinkReg.TabStop = True
        Me.LinkReg.Text = "我要升级"
        '
        'LabelLic
        '
        Me.LabelLic.AutoSize = True
        Me.LabelLic.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelLic.ForeColor = System.Drawing.Color.Black
        Me.LabelLic.Location = New System.Drawing.Point(275, 125)
        Me.LabelLic.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelLic.Name = "LabelLic"
        Me.LabelLic.Size = New System.Drawing.Size(129, 20)
        Me.LabelLic.TabIndex = 99
        Me.LabelLic.Text = "软件已授权："
        '
        'Reg
        '
        Me.Reg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Reg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Reg.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Reg.ForeColor = System.Drawing.Color.DarkBlue
        Me.Reg.Location = New System.Drawing.Point(1275, 462)
        Me.Reg.Margin = New System.Windows.Forms.Padding(4)
        Me.Reg.Name = "Reg"
        Me.Reg.Size = New System.Drawing.Size(128, 38)
        Me.Reg.TabIndex = 91
        Me.Reg.Text = "点击授权"
        Me.Reg.UseVisualStyleBackColor = True
        '
        'GRP005001
        '
        Me.GRP005001.Controls.Add(Me.Set_ComName)
        Me.GRP005001.Controls.Add(Me.LAB005003)
        Me.GRP005001.Controls.Add(Me.LAB005005)
        Me.GRP005001.Controls.Add(Me.TextSWSN)
        Me.GRP005001.Controls.Add(Me.LAB005004)
        Me.GRP005001.Controls.Add(Me.TextMachID)
        Me.GRP005001.Controls.Add(Me.TextSoftID)
        Me.GRP005001.Controls.Add(Me.LAB005001)
        Me.GRP005001.Controls.Add(Me.LAB005002)
        Me.GRP005001.Controls.Add(Me.RegComName)
        Me.GRP005001.Location = New System.Drawing.Point(27, 274)
        Me.GRP005001.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP005001.Name = "GRP005001"
        Me.GRP005001.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP005001.Size = New System.Drawing.Size(577, 278)
        Me.GRP005001.TabIndex = 98
        Me.GRP005001.TabStop = False
        Me.GRP005001.Text = "注册所需信息"
        '
        'Set_ComName
        '
        Me.Set_ComName.AutoSize = True
        Me.Set_ComName.ForeColor = System.Drawing.Color.DarkBlue
        Me.Set_ComName.Location = New System.Drawing.Point(460, 82)
        Me.Set_ComName.Name = "Set_ComName"
        Me.Set_ComName.Size = New System.Drawing.Size(72, 16)
        Me.Set_ComName.TabIndex = 101
        Me.Set_ComName.Text = "点击修改"
        Me.Set_ComName.UseVisualStyleBackColor = True
        '
        'LAB005003
        '
        Me.LAB005003.AutoSize = True
        Me.LAB005003.ForeColor = System.Drawing.Color.Maroon
        Me.LAB005003.Location = New System.Drawing.Point(8, 159)
        Me.LAB005003.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LAB005003.Name = "LAB005003"
        Me.LAB005003.Size = New System.Drawing.Size(263, 12)
        Me.LAB005003.TabIndex = 72
        Me.LAB005003.Text = "请根据机器码或正版SW系列号注册（可选其一）:"
        '
        'LAB005005
        '
        Me.LAB005005.AutoSize = True
        Me.LAB005005.ForeColor = System.Drawing.Color.Maroon
        Me.LAB005005.Location = New System.Drawing.Point(8, 234)
        Me.LAB005005.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LAB005005.Name = "LAB005005"
        Me.LAB005005.Size = New System.Drawing.Size(53, 12)
        Me.LAB005005.TabIndex = 75
        Me.LAB005005.Text = "系列号："
        '
        'TextSWSN
        '
        Me.TextSWSN.Location = New System.Drawing.Point(123, 229)
        Me.TextSWSN.Margin = New System.Windows.Forms.Padding(4)
        Me.TextSWSN.Name = "TextSWSN"
        Me.TextSWSN.ReadOnly = True
        Me.TextSWSN.Size = New System.Drawing.Size(426, 21)
        Me.TextSWSN.TabIndex = 74
        '
        'LAB005004
        '
        Me.LAB005004.AutoSize = True
        Me.LAB005004.ForeColor = System.Drawing.Color.Maroon
        Me.LAB005004.Location = New System.Drawing.Point(8, 197)
        Me.LAB005004.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LAB005004.Name = "LAB005004"
        Me.LAB005004.Size = New System.Drawing.Size(53, 12)
        Me.LAB005004.TabIndex = 73
        Me.LAB005004.Text = "机器码："
        '
        'TextMachID
        '
        Me.TextMachID.ForeColor = System.Drawing.Color.Blue
        Me.TextMachID.Location = New System.Drawing.Point(123, 193)
        Me.TextMachID.Margin = New System.Windows.Forms.Padding(4)
        Me.TextMachID.Name = "TextMachID"
        Me.TextMachID.ReadOnly = True
        Me.TextMachID.Size = New System.Drawing.Size(426, 21)
        Me.TextMachID.TabIndex = 72
        '
        'TextSoftID
        '
        Me.TextSoftID.Location = New System.Drawing.Point(123, 38)
        Me.TextSoftID.Margin = New System.Windows.Forms.Padding(4)
        Me.TextSoftID.Name = "TextSoftID"
        Me.TextSoftID.ReadOnly = True
        Me.TextSoftID.Size = New System.Drawing.Size(426, 21)
        Me.TextSoftID.TabIndex = 71
        '
        'LAB005001
        '
        Me.LAB005001.AutoSize = True
        Me.LAB005001.Location = New System.Drawing.Point(8, 44)
        Me.LAB005001.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LAB005001.Name = "LAB005001"
        Me.LAB005001.Size = New System.Drawing.Size(65, 12)
        Me.LAB005001.TabIndex = 70
        Me.LAB005001.Text = "软件编号："
        '
        'LAB005002
        '
        Me.LAB005002.AutoSize = True
        Me.LAB005002.Location = New System.Drawing.Point(8, 84)
        Me.LAB005002.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LAB005002.Name = "LAB005002"
        Me.LAB005002.Size = New System.Drawing.Size(65, 12)
        Me.LAB005002.TabIndex = 66
        Me.LAB005002.Text = "公司名称："
        '
        'RegComName
        '
        Me.RegComName.Location = New System.Drawing.Point(123, 78)
        Me.RegComName.Margin = New System.Windows.Forms.Padding(4)
        Me.RegComName.Name = "RegComName"
        Me.RegComName.ReadOnly = True
        Me.RegComName.Size = New System.Drawing.Size(299, 21)
        Me.RegComName.TabIndex = 34
        '
        'btnGetID
        '
        Me.btnGetID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetID.Location = New System.Drawing.Point(673, 462)
        Me.btnGetID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnGetID.Name = "btnGetID"
        Me.btnGetID.Size = New System.Drawing.Size(87, 38)
        Me.btnGetID.TabIndex = 97
        Me.btnGetID.Text = "刷新"
        Me.btnGetID.UseVisualStyleBackColor = True
        '
        'LAB005006
        '
        Me.LAB005006.AutoSize = True
        Me.LAB005006.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB005006.ForeColor = System.Drawing.Color.DarkBlue
        Me.LAB005006.Location = New System.Drawing.Point(70, 582)
        Me.LAB005006.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LAB005006.Name = "LAB005006"
        Me.LAB005006.Size = New System.Drawing.Size(427, 30)
        Me.LAB005006.TabIndex = 96
        Me.LAB005006.Text = "注意：在获取机器码时，不要插入移动硬盘、U盘等外接硬件。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "如果授权失败，请先弹出并点击刷新按钮，以便重新检查授权。"
        '
        'GRP005002
        '
        Me.GRP005002.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GRP005002.Controls.Add(Me.New_SN)
        Me.GRP005002.Controls.Add(Me.SN)
        Me.GRP005002.Location = New System.Drawing.Point(638, 274)
        Me.GRP005002.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP005002.Name = "GRP005002"
        Me.GRP005002.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP005002.Size = New System.Drawing.Size(800, 108)
        Me.GRP005002.TabIndex = 92
        Me.GRP005002.TabStop = False
        Me.GRP005002.Text = "授权码"
        '
        'New_SN
        '
        Me.New_SN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.New_SN.AutoSize = True
        Me.New_SN.Location = New System.Drawing.Point(681, 45)
        Me.New_SN.Name = "New_SN"
        Me.New_SN.Size = New System.Drawing.Size(84, 16)
        Me.New_SN.TabIndex = 100
        Me.New_SN.Text = "输入注册码"
        Me.New_SN.UseVisualStyleBackColor = True
        '
        'SN
        '
        Me.SN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SN.Location = New System.Drawing.Point(35, 41)
        Me.SN.Margin = New System.Windows.Forms.Padding(4)
        Me.SN.Name = "SN"
        Me.SN.ReadOnly = True
        Me.SN.Size = New System.Drawing.Size(595, 21)
        Me.SN.TabIndex = 34
        '
        'PictureBoxMain
        '
        Me.PictureBoxMain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxMain.ErrorImage = Nothing
        Me.PictureBoxMain.Image = CType(resources.GetObject("PictureBoxMain.Image"), System.Drawing.Image)
        Me.PictureBoxMain.InitialImage = Nothing
        Me.PictureBoxMain.Location = New System.Drawing.Point(89, 71)
        Me.PictureBoxMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBoxMain.Name = "PictureBoxMain"
        Me.PictureBoxMain.Size = New System.Drawing.Size(139, 125)
        Me.PictureBoxMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxMain.TabIndex = 93
        Me.PictureBoxMain.TabStop = False
        '
        'TabPageAbout
        '
        Me.TabPageAbout.Controls.Add(Me.logo3)
        Me.TabPageAbout.Controls.Add(Me.TextAbout)
        Me.TabPageAbout.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAbout.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageAbout.Name = "TabPageAbout"
        Me.TabPageAbout.Size = New System.Drawing.Size(1466, 715)
        Me.TabPageAbout.TabIndex = 5
        Me.TabPageAbout.Text = "关于"
        Me.TabPageAbout.UseVisualStyleBackColor = True
        '
        'logo3
        '
        Me.logo3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.logo3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.logo3.ErrorImage = Nothing
        Me.logo3.Image = CType(resources.GetObject("logo3.Image"), System.Drawing.Image)
        Me.logo3.InitialImage = Nothing
        Me.logo3.Location = New System.Drawing.Point(1284, 38)
        Me.logo3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.logo3.Name = "logo3"
        Me.logo3.Size = New System.Drawing.Size(139, 125)
        Me.logo3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.logo3.TabIndex = 73
        Me.logo3.TabStop = False
        '
        'TextAbout
        '
        Me.TextAbout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAbout.BackColor = System.Drawing.Color.White
        Me.TextAbout.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextAbout.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextAbout.Location = New System.Drawing.Point(19, 20)
        Me.TextAbout.Margin = New System.Windows.Forms.Padding(4)
        Me.TextAbout.Multiline = True
        Me.TextAbout.Name = "TextAbout"
        Me.TextAbout.ReadOnly = True
        Me.TextAbout.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextAbout.Size = New System.Drawing.Size(1442, 695)
        Me.TextAbout.TabIndex = 15
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(12, 41)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.Text = "英制：in"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(12, 19)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "公制：mm"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'AutoWorks
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1482, 753)
        Me.Controls.Add(Me.TabControlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "AutoWorks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SOLIDWORKS自动化参数设计工具（MELVOVIA）"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageMain.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TAB101001.ResumeLayout(False)
        Me.TAB101001.PerformLayout()
        Me.TabControlProd.ResumeLayout(False)
        Me.TAB001001.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridViewPara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB001002.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        CType(Me.DataGridViewProd1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Para.ResumeLayout(False)
        CType(Me.ParaPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB001003.ResumeLayout(False)
        CType(Me.DataGridViewProd2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Save.ResumeLayout(False)
        Me.TAB001004.ResumeLayout(False)
        CType(Me.DataGridViewProd3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB001005.ResumeLayout(False)
        CType(Me.DataGridViewProd4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB001006.ResumeLayout(False)
        CType(Me.DataGridViewProd5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Main.ResumeLayout(False)
        CType(Me.PreviewPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAsm.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.PreviewAutoAsmPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGridViewAsm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Asm.ResumeLayout(False)
        CType(Me.DataGridViewMate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Mate.ResumeLayout(False)
        Me.TabPageAdv.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.Preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlTree.ResumeLayout(False)
        Me.TabPageTree.ResumeLayout(False)
        Me.TabPageSubTree.ResumeLayout(False)
        Me.TabControlFiles.ResumeLayout(False)
        Me.TabPagePara.ResumeLayout(False)
        CType(Me.DataGridViewFiles1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageDoc.ResumeLayout(False)
        CType(Me.DataGridViewFiles2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageProp.ResumeLayout(False)
        CType(Me.DataGridViewFiles3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageDim.ResumeLayout(False)
        CType(Me.DataGridViewFiles4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageDrw.ResumeLayout(False)
        CType(Me.DataGridViewFiles5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_M.ResumeLayout(False)
        CType(Me.SKLogo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSet.ResumeLayout(False)
        Me.TabControlSet.ResumeLayout(False)
        Me.TAB004001.ResumeLayout(False)
        Me.TAB004001.PerformLayout()
        Me.TAB004002.ResumeLayout(False)
        Me.TAB004002.PerformLayout()
        Me.TAB004003.ResumeLayout(False)
        Me.TAB004003.PerformLayout()
        Me.TabPageReg.ResumeLayout(False)
        Me.TabPageReg.PerformLayout()
        CType(Me.MyLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GRP005001.ResumeLayout(False)
        Me.GRP005001.PerformLayout()
        Me.GRP005002.ResumeLayout(False)
        Me.GRP005002.PerformLayout()
        CType(Me.PictureBoxMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAbout.ResumeLayout(False)
        Me.TabPageAbout.PerformLayout()
        CType(Me.logo3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
