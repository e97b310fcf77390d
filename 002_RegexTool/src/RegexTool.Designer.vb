<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegexTool
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegexTool))
        Me.TabControlRegex = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TCount = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.OutCount = New System.Windows.Forms.TextBox()
        Me.OutputN = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ReplaceCount = New System.Windows.Forms.TextBox()
        Me.ReplaceStr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ReplaceOut = New System.Windows.Forms.TextBox()
        Me.Result = New System.Windows.Forms.CheckBox()
        Me.OutputAll = New System.Windows.Forms.TextBox()
        Me.Pattern = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Input = New System.Windows.Forms.TextBox()
        Me.RegexTest = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnFitDGView1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnFitDGView = New System.Windows.Forms.Button()
        Me.DataGridViewRegex = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UsageExample = New System.Windows.Forms.TabPage()
        Me.TabControlRegex.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridViewRegex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControlRegex
        '
        Me.TabControlRegex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlRegex.Controls.Add(Me.TabPage1)
        Me.TabControlRegex.Controls.Add(Me.TabPage2)
        Me.TabControlRegex.Controls.Add(Me.TabPage3)
        Me.TabControlRegex.Controls.Add(Me.UsageExample)
        Me.TabControlRegex.Location = New System.Drawing.Point(8, 10)
        Me.TabControlRegex.Name = "TabControlRegex"
        Me.TabControlRegex.SelectedIndex = 0
        Me.TabControlRegex.Size = New System.Drawing.Size(1103, 651)
        Me.TabControlRegex.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.TCount)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.OutCount)
        Me.TabPage1.Controls.Add(Me.OutputN)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.ReplaceCount)
        Me.TabPage1.Controls.Add(Me.ReplaceStr)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.ReplaceOut)
        Me.TabPage1.Controls.Add(Me.Result)
        Me.TabPage1.Controls.Add(Me.OutputAll)
        Me.TabPage1.Controls.Add(Me.Pattern)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Input)
        Me.TabPage1.Controls.Add(Me.RegexTest)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1095, 622)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "正则表达式"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(32, 243)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(127, 15)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "匹配输出所有内容"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(204, 211)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 15)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "总匹配次数"
        '
        'TCount
        '
        Me.TCount.Location = New System.Drawing.Point(292, 206)
        Me.TCount.Name = "TCount"
        Me.TCount.ReadOnly = True
        Me.TCount.Size = New System.Drawing.Size(64, 25)
        Me.TCount.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(160, 369)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 15)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "次匹配内容"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(32, 369)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 15)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "输出第"
        '
        'OutCount
        '
        Me.OutCount.Location = New System.Drawing.Point(90, 365)
        Me.OutCount.Name = "OutCount"
        Me.OutCount.Size = New System.Drawing.Size(64, 25)
        Me.OutCount.TabIndex = 26
        Me.OutCount.Text = "1"
        '
        'OutputN
        '
        Me.OutputN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OutputN.Location = New System.Drawing.Point(35, 400)
        Me.OutputN.Multiline = True
        Me.OutputN.Name = "OutputN"
        Me.OutputN.ReadOnly = True
        Me.OutputN.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.OutputN.Size = New System.Drawing.Size(1035, 47)
        Me.OutputN.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(428, 503)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(442, 15)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "次匹配的内容（输入有效才正确执行，否则替换所有匹配内容）。"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(291, 503)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 15)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "替换第"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(99, 503)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 15)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "替换字符"
        '
        'ReplaceCount
        '
        Me.ReplaceCount.Location = New System.Drawing.Point(349, 500)
        Me.ReplaceCount.Name = "ReplaceCount"
        Me.ReplaceCount.Size = New System.Drawing.Size(64, 25)
        Me.ReplaceCount.TabIndex = 20
        '
        'ReplaceStr
        '
        Me.ReplaceStr.Location = New System.Drawing.Point(181, 500)
        Me.ReplaceStr.Name = "ReplaceStr"
        Me.ReplaceStr.Size = New System.Drawing.Size(64, 25)
        Me.ReplaceStr.TabIndex = 19
        Me.ReplaceStr.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 470)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(825, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "替换匹配（将指定次数匹配的内容用指定字符替换。提示：巧妙运用求反^并用空字符替换可以实现将所有需要的内容输出）"
        '
        'ReplaceOut
        '
        Me.ReplaceOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReplaceOut.Location = New System.Drawing.Point(35, 534)
        Me.ReplaceOut.Multiline = True
        Me.ReplaceOut.Name = "ReplaceOut"
        Me.ReplaceOut.ReadOnly = True
        Me.ReplaceOut.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReplaceOut.Size = New System.Drawing.Size(1035, 51)
        Me.ReplaceOut.TabIndex = 17
        '
        'Result
        '
        Me.Result.AutoSize = True
        Me.Result.Enabled = False
        Me.Result.Location = New System.Drawing.Point(35, 210)
        Me.Result.Name = "Result"
        Me.Result.Size = New System.Drawing.Size(127, 19)
        Me.Result.TabIndex = 16
        Me.Result.Text = "匹配成功/失败"
        Me.Result.UseVisualStyleBackColor = True
        '
        'OutputAll
        '
        Me.OutputAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OutputAll.Location = New System.Drawing.Point(35, 271)
        Me.OutputAll.Multiline = True
        Me.OutputAll.Name = "OutputAll"
        Me.OutputAll.ReadOnly = True
        Me.OutputAll.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.OutputAll.Size = New System.Drawing.Size(1035, 78)
        Me.OutputAll.TabIndex = 15
        '
        'Pattern
        '
        Me.Pattern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pattern.Location = New System.Drawing.Point(35, 142)
        Me.Pattern.Name = "Pattern"
        Me.Pattern.Size = New System.Drawing.Size(1035, 25)
        Me.Pattern.TabIndex = 13
        Me.Pattern.Text = "\d{2,}A"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 15)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "正则表达式"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "源字符串"
        '
        'Input
        '
        Me.Input.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Input.Location = New System.Drawing.Point(35, 42)
        Me.Input.Multiline = True
        Me.Input.Name = "Input"
        Me.Input.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Input.Size = New System.Drawing.Size(1035, 53)
        Me.Input.TabIndex = 10
        Me.Input.Text = "S1A23A321B54321A123A"
        '
        'RegexTest
        '
        Me.RegexTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RegexTest.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RegexTest.ForeColor = System.Drawing.Color.Blue
        Me.RegexTest.Location = New System.Drawing.Point(431, 197)
        Me.RegexTest.Name = "RegexTest"
        Me.RegexTest.Size = New System.Drawing.Size(197, 39)
        Me.RegexTest.TabIndex = 9
        Me.RegexTest.Text = "点击进行验证"
        Me.RegexTest.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnFitDGView1)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.btnFitDGView)
        Me.TabPage2.Controls.Add(Me.DataGridViewRegex)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1095, 622)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "语法说明"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnFitDGView1
        '
        Me.btnFitDGView1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFitDGView1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFitDGView1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnFitDGView1.Location = New System.Drawing.Point(1052, 5)
        Me.btnFitDGView1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnFitDGView1.Name = "btnFitDGView1"
        Me.btnFitDGView1.Size = New System.Drawing.Size(37, 28)
        Me.btnFitDGView1.TabIndex = 164
        Me.btnFitDGView1.Text = "▇"
        Me.btnFitDGView1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(444, 15)
        Me.Label4.TabIndex = 163
        Me.Label4.Text = "注：示例中的<>是为了明确字符串边界，使用中无需输入<>符号。"
        '
        'btnFitDGView
        '
        Me.btnFitDGView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFitDGView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFitDGView.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnFitDGView.Location = New System.Drawing.Point(1052, 587)
        Me.btnFitDGView.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnFitDGView.Name = "btnFitDGView"
        Me.btnFitDGView.Size = New System.Drawing.Size(37, 28)
        Me.btnFitDGView.TabIndex = 162
        Me.btnFitDGView.Text = "▇"
        Me.btnFitDGView.UseVisualStyleBackColor = True
        '
        'DataGridViewRegex
        '
        Me.DataGridViewRegex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewRegex.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewRegex.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewRegex.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.DataGridViewRegex.Location = New System.Drawing.Point(6, 41)
        Me.DataGridViewRegex.Name = "DataGridViewRegex"
        Me.DataGridViewRegex.ReadOnly = True
        Me.DataGridViewRegex.RowTemplate.Height = 27
        Me.DataGridViewRegex.Size = New System.Drawing.Size(1083, 541)
        Me.DataGridViewRegex.TabIndex = 0
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "元字符"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "行为"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 300
        '
        'Column3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "示例"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 300
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ListBox1)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1095, 622)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "转义字符"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Items.AddRange(New Object() {"\d" & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个数字字符，等价于[0-9]", "", "\D" & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个非数字字符，等价于[^0-9]", "", "\t" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个制表符", "", "\v" & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个垂直制表符", "", "\r" & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个回车符", "", "\n" & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个换行符", "", "\f" & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个换页符", "", "\s" & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个任何空白字符，等价于[\f\t\v\r\n]", "", "\S" & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个非空白字符，等价于[^\f\t\v\r\n]", "", "\w" & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个单词字符，等价于[0-9a-zA-Z_]", Global.Microsoft.VisualBasic.ChrW(9) & "注意，这里包括了下划线_，符合编程语言中变量的命名规则：数字、字母、下划线，且不能以数字开头", "", "\W" & Global.Microsoft.VisualBasic.ChrW(9) & "匹配一个非单词字符，等价于[^0-9A-Za-z_]", "", "\A" & Global.Microsoft.VisualBasic.ChrW(9) & "从字符串开始处匹配", "", "\b" & Global.Microsoft.VisualBasic.ChrW(9) & "单词边界", "", "\B" & Global.Microsoft.VisualBasic.ChrW(9) & "非单词边界", "", "\G" & Global.Microsoft.VisualBasic.ChrW(9) & "上一个匹配的结尾", "", "\z" & Global.Microsoft.VisualBasic.ChrW(9) & "输入的结尾，仅用于最后的结束符（如果有的话）", "", "\Z" & Global.Microsoft.VisualBasic.ChrW(9) & "输入的结尾", "", "\Q" & Global.Microsoft.VisualBasic.ChrW(9) & "转义所有紧随的元字符直到\E", "", "\E" & Global.Microsoft.VisualBasic.ChrW(9) & "与\Q搭配使用，转义包含的所有元字符", "", "\xhh" & Global.Microsoft.VisualBasic.ChrW(9) & "hh为2位十六进制数字。比方说\x41可以匹配A，\x412则可以匹配A2。重点是只识别两位十六进制数", "", "\uhhhh" & Global.Microsoft.VisualBasic.ChrW(9) & "hhhh为4位十六进制数，对应的是Unicode表上的符号，", Global.Microsoft.VisualBasic.ChrW(9) & "比如，汉字匹配正则表达式为：[\u4e00-\u9fa5] 要与\xhh和\n做对比，", Global.Microsoft.VisualBasic.ChrW(9) & "前者是在ASCII码表上来进行匹配，而后者是在更大的Unicode码表上来进行匹配", "", "\n" & Global.Microsoft.VisualBasic.ChrW(9) & "n为转义值或者一个向后引用。n为hh或hhh，八进制2位或3位数字。如果\n之前至少有n个子表达式被默认命名，则\n为向后引用，", Global.Microsoft.VisualBasic.ChrW(9) & "否则，如果n为八进制数字，则n为一个八进制转义值。无论2位还是3位，只要在ASCII码表上可以找到，就默认为转义字符，", Global.Microsoft.VisualBasic.ChrW(9) & "比如\176匹配字符~，目前最大的可以为\177匹配的是delete按键。"})
        Me.ListBox1.Location = New System.Drawing.Point(13, 41)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(1067, 574)
        Me.ListBox1.TabIndex = 165
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(29, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(225, 15)
        Me.Label5.TabIndex = 164
        Me.Label5.Text = "注：\后面的字符定义为特殊含义"
        '
        'UsageExample
        '
        Me.UsageExample.Location = New System.Drawing.Point(4, 25)
        Me.UsageExample.Name = "UsageExample"
        Me.UsageExample.Size = New System.Drawing.Size(1095, 622)
        Me.UsageExample.TabIndex = 3
        Me.UsageExample.Text = "用法示例"
        Me.UsageExample.UseVisualStyleBackColor = True
        '
        'RegexTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1117, 670)
        Me.Controls.Add(Me.TabControlRegex)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RegexTool"
        Me.Text = "正则表达式 学习/速查/验证工具（By MelvoVia）"
        Me.TabControlRegex.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridViewRegex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControlRegex As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents OutputAll As System.Windows.Forms.TextBox
    Friend WithEvents Pattern As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Input As System.Windows.Forms.TextBox
    Friend WithEvents RegexTest As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Result As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewRegex As System.Windows.Forms.DataGridView
    Friend WithEvents btnFitDGView As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnFitDGView1 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents UsageExample As System.Windows.Forms.TabPage
    Friend WithEvents ReplaceOut As System.Windows.Forms.TextBox
    Friend WithEvents ReplaceStr As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ReplaceCount As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OutputN As System.Windows.Forms.TextBox
    Friend WithEvents OutCount As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TCount As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
