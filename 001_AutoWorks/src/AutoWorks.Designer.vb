Partial Class AutoWorks
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoWorks))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControlMain = New System.Windows.Forms.TabControl()
        Me.TabPageMain = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btnPackPath = New System.Windows.Forms.Button()
        Me.ComboBoxProd1 = New System.Windows.Forms.ComboBox()
        Me.LAB001004 = New System.Windows.Forms.Label()
        Me.txtPackPath = New System.Windows.Forms.TextBox()
        Me.LAB001001 = New System.Windows.Forms.Label()
        Me.CheckBoxPack = New System.Windows.Forms.CheckBox()
        Me.ComboBoxProd2 = New System.Windows.Forms.ComboBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TAB101001 = New System.Windows.Forms.TabPage()
        Me.Label_ex = New System.Windows.Forms.Label()
        Me.ProgressBarTree = New System.Windows.Forms.ProgressBar()
        Me.TreeViewProd = New System.Windows.Forms.TreeView()
        Me.LAB001002 = New System.Windows.Forms.Label()
        Me.ComboBoxProd3 = New System.Windows.Forms.ComboBox()
        Me.LAB001003 = New System.Windows.Forms.Label()
        Me.TabControlProd = New System.Windows.Forms.TabControl()
        Me.TAB001001 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ListViewKeyword = New System.Windows.Forms.ListView()
        Me.CheckBoxAutoSel = New System.Windows.Forms.CheckBox()
        Me.LAB001005 = New System.Windows.Forms.Label()
        Me.ListViewKeyToSel = New System.Windows.Forms.ListView()
        Me.LAB001007 = New System.Windows.Forms.Label()
        Me.ListViewPara = New System.Windows.Forms.ListView()
        Me.LAB001008 = New System.Windows.Forms.Label()
        Me.DataGridViewPara = New System.Windows.Forms.DataGridView()
        Me.HDT001001 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.HDT001002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT001003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LAB001006 = New System.Windows.Forms.Label()
        Me.TAB001002 = New System.Windows.Forms.TabPage()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewProd1 = New System.Windows.Forms.DataGridView()
        Me.HDT101001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT101002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT101003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT101004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT101005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT101006 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS_Para = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM001001 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM001002 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM001003 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParaPic = New System.Windows.Forms.PictureBox()
        Me.TAB001003 = New System.Windows.Forms.TabPage()
        Me.ProgressBarStatus = New System.Windows.Forms.ProgressBar()
        Me.DataGridViewProd2 = New System.Windows.Forms.DataGridView()
        Me.HDT201001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT201002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT201003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT201004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT201005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT201006 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.HDT201007 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.HDT201008 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS_Save = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TAB001004 = New System.Windows.Forms.TabPage()
        Me.ProgressBarProp = New System.Windows.Forms.ProgressBar()
        Me.DataGridViewProd3 = New System.Windows.Forms.DataGridView()
        Me.HDT301001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT301002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT301003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT301004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT301005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT301006 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT301007 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TAB001005 = New System.Windows.Forms.TabPage()
        Me.ProgressBarDim = New System.Windows.Forms.ProgressBar()
        Me.DataGridViewProd4 = New System.Windows.Forms.DataGridView()
        Me.HDT401001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT401002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT401003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT401004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT401005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT401006 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TAB001006 = New System.Windows.Forms.TabPage()
        Me.DataGridViewProd5 = New System.Windows.Forms.DataGridView()
        Me.HDT501001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT501002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT501003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT501004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT501005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS_Main = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemM1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemM2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemM3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPic = New System.Windows.Forms.PictureBox()
        Me.ProductPic = New System.Windows.Forms.PictureBox()
        Me.btnBOM = New System.Windows.Forms.Button()
        Me.btnRebuildProd = New System.Windows.Forms.Button()
        Me.btnRefreshPara = New System.Windows.Forms.Button()
        Me.btnPack = New System.Windows.Forms.Button()
        Me.btnProdOK = New System.Windows.Forms.Button()
        Me.TabPageAsm = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.PreviewAutoAsmPic = New System.Windows.Forms.PictureBox()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TreeViewAsm = New System.Windows.Forms.TreeView()
        Me.btnAsmOption = New System.Windows.Forms.Button()
        Me.DataGridViewAsm = New System.Windows.Forms.DataGridView()
        Me.HDT002001 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.HDT002002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT002003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT002004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT002005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT002006 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT002007 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT002008 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT002009 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.HDT002010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS_Asm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM102001 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM102002 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM102003 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM102004 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM102005 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM102006 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM102007 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewMate = New System.Windows.Forms.DataGridView()
        Me.HDT102002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT102003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT102004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT102005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT102006 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.HDT102007 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT102008 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT102009 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.HDT102010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS_Mate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM002001 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM002002 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextAsmPath = New System.Windows.Forms.TextBox()
        Me.btnAsmPath = New System.Windows.Forms.Button()
        Me.LAB002001 = New System.Windows.Forms.Label()
        Me.ComboBoxAsm = New System.Windows.Forms.ComboBox()
        Me.TabPageAdv = New System.Windows.Forms.TabPage()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.Preview = New System.Windows.Forms.PictureBox()
        Me.TabControlTree = New System.Windows.Forms.TabControl()
        Me.TabPageTree = New System.Windows.Forms.TabPage()
        Me.BarGetTree = New System.Windows.Forms.ProgressBar()
        Me.TreeViewTree = New System.Windows.Forms.TreeView()
        Me.TabPageSubTree = New System.Windows.Forms.TabPage()
        Me.TreeViewSubTree = New System.Windows.Forms.TreeView()
        Me.TabControlFiles = New System.Windows.Forms.TabControl()
        Me.TabPagePara = New System.Windows.Forms.TabPage()
        Me.DataGridViewFiles1 = New System.Windows.Forms.DataGridView()
        Me.HDT103001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT103002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT103003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT103004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT103005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT103006 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageDoc = New System.Windows.Forms.TabPage()
        Me.DimsProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.DataGridViewFiles2 = New System.Windows.Forms.DataGridView()
        Me.HDT203001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT203002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT203003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT203004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT203005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT203006 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.HDT203007 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.HDT203008 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageProp = New System.Windows.Forms.TabPage()
        Me.DimsProgressBar3 = New System.Windows.Forms.ProgressBar()
        Me.DataGridViewFiles3 = New System.Windows.Forms.DataGridView()
        Me.HDT303001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT303002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT303003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT303004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT303005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT303006 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT303007 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageDim = New System.Windows.Forms.TabPage()
        Me.DimsProgressBar4 = New System.Windows.Forms.ProgressBar()
        Me.DataGridViewFiles4 = New System.Windows.Forms.DataGridView()
        Me.HDT403001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT403002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT403003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT403004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT403005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT403006 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageDrw = New System.Windows.Forms.TabPage()
        Me.DataGridViewFiles5 = New System.Windows.Forms.DataGridView()
        Me.HDT503001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT503002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT503003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT503004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDT503005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS_M = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowNewDim = New System.Windows.Forms.CheckBox()
        Me.LAB003001 = New System.Windows.Forms.Label()
        Me.Status = New System.Windows.Forms.TextBox()
        Me.LAB003004 = New System.Windows.Forms.Label()
        Me.LAB003007 = New System.Windows.Forms.Label()
        Me.PropName = New System.Windows.Forms.TextBox()
        Me.SKLogo1 = New System.Windows.Forms.PictureBox()
        Me.LAB003005 = New System.Windows.Forms.Label()
        Me.ShowSubTree = New System.Windows.Forms.CheckBox()
        Me.LAB003006 = New System.Windows.Forms.Label()
        Me.DGVComboList = New System.Windows.Forms.ComboBox()
        Me.DocName = New System.Windows.Forms.TextBox()
        Me.btnSetData = New System.Windows.Forms.Button()
        Me.ConfigName = New System.Windows.Forms.TextBox()
        Me.LAB003002 = New System.Windows.Forms.Label()
        Me.LAB003003 = New System.Windows.Forms.Label()
        Me.ComboBoxSetData = New System.Windows.Forms.ComboBox()
        Me.txtBorwse = New System.Windows.Forms.TextBox()
        Me.btnGetData = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.ComboBoxGetData = New System.Windows.Forms.ComboBox()
        Me.TabPageSet = New System.Windows.Forms.TabPage()
        Me.TabControlSet = New System.Windows.Forms.TabControl()
        Me.TAB004001 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.S_WeldProfile = New System.Windows.Forms.TextBox()
        Me.S_Preview = New System.Windows.Forms.CheckBox()
        Me.S_Material = New System.Windows.Forms.TextBox()
        Me.LAB004033 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LanguageData = New System.Windows.Forms.TextBox()
        Me.btnBrowseLang = New System.Windows.Forms.Button()
        Me.S_Language = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.btnUpdateLang = New System.Windows.Forms.Button()
        Me.S_AsmRefCfg = New System.Windows.Forms.CheckBox()
        Me.S_LockSettings = New System.Windows.Forms.CheckBox()
        Me.LAB004028 = New System.Windows.Forms.Label()
        Me.S_Number = New System.Windows.Forms.TextBox()
        Me.LAB004030 = New System.Windows.Forms.Label()
        Me.S_Name = New System.Windows.Forms.TextBox()
        Me.LAB004029 = New System.Windows.Forms.Label()
        Me.LAB004031 = New System.Windows.Forms.Label()
        Me.S_Type = New System.Windows.Forms.TextBox()
        Me.LAB004032 = New System.Windows.Forms.Label()
        Me.S_ShowSwWin = New System.Windows.Forms.CheckBox()
        Me.S_ExitSldWorks = New System.Windows.Forms.CheckBox()
        Me.S_HideWin = New System.Windows.Forms.CheckBox()
        Me.S_PrjPath = New System.Windows.Forms.TextBox()
        Me.LAB004004 = New System.Windows.Forms.Label()
        Me.S_AutoOpenSW = New System.Windows.Forms.CheckBox()
        Me.S_BomName = New System.Windows.Forms.TextBox()
        Me.LAB004006 = New System.Windows.Forms.Label()
        Me.S_PrgPath = New System.Windows.Forms.TextBox()
        Me.btnBrowsePrg = New System.Windows.Forms.Button()
        Me.LAB004007 = New System.Windows.Forms.Label()
        Me.LAB004005 = New System.Windows.Forms.Label()
        Me.btnDelComProd = New System.Windows.Forms.Button()
        Me.LAB004011 = New System.Windows.Forms.Label()
        Me.S_ComName = New System.Windows.Forms.ComboBox()
        Me.LAB004010 = New System.Windows.Forms.Label()
        Me.LAB004008 = New System.Windows.Forms.Label()
        Me.S_TreeCount = New System.Windows.Forms.TextBox()
        Me.LAB004013 = New System.Windows.Forms.Label()
        Me.S_DimCount = New System.Windows.Forms.TextBox()
        Me.LAB004012 = New System.Windows.Forms.Label()
        Me.S_PackLib = New System.Windows.Forms.CheckBox()
        Me.LAB004009 = New System.Windows.Forms.Label()
        Me.LAB004015 = New System.Windows.Forms.Label()
        Me.LAB004017 = New System.Windows.Forms.Label()
        Me.S_SheetPara = New System.Windows.Forms.TextBox()
        Me.LAB004014 = New System.Windows.Forms.Label()
        Me.LAB004016 = New System.Windows.Forms.Label()
        Me.LAB004022 = New System.Windows.Forms.Label()
        Me.S_ParaCol = New System.Windows.Forms.TextBox()
        Me.S_ModlibPath = New System.Windows.Forms.TextBox()
        Me.S_RowStart = New System.Windows.Forms.TextBox()
        Me.LAB004025 = New System.Windows.Forms.Label()
        Me.S_ParaRow = New System.Windows.Forms.TextBox()
        Me.LAB004002 = New System.Windows.Forms.Label()
        Me.LAB004023 = New System.Windows.Forms.Label()
        Me.S_DataStart = New System.Windows.Forms.TextBox()
        Me.LAB004026 = New System.Windows.Forms.Label()
        Me.LAB004024 = New System.Windows.Forms.Label()
        Me.LAB004020 = New System.Windows.Forms.Label()
        Me.S_TempPath = New System.Windows.Forms.TextBox()
        Me.S_Digits = New System.Windows.Forms.TextBox()
        Me.LAB004003 = New System.Windows.Forms.Label()
        Me.LAB004027 = New System.Windows.Forms.Label()
        Me.LAB004036 = New System.Windows.Forms.Label()
        Me.LAB004018 = New System.Windows.Forms.Label()
        Me.LAB004035 = New System.Windows.Forms.Label()
        Me.S_Sheet = New System.Windows.Forms.TextBox()
        Me.S_RenameRule = New System.Windows.Forms.TextBox()
        Me.LAB004021 = New System.Windows.Forms.Label()
        Me.LAB004034 = New System.Windows.Forms.Label()
        Me.LAB004019 = New System.Windows.Forms.Label()
        Me.S_ProdPath = New System.Windows.Forms.TextBox()
        Me.LAB004001 = New System.Windows.Forms.Label()
        Me.ProductData = New System.Windows.Forms.TextBox()
        Me.btnImportProd = New System.Windows.Forms.Button()
        Me.btnBrowseProd = New System.Windows.Forms.Button()
        Me.TAB004002 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.S_DefaultMat = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.S_MatPath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LAB004046 = New System.Windows.Forms.Label()
        Me.LAB004037 = New System.Windows.Forms.Label()
        Me.LAB004045 = New System.Windows.Forms.Label()
        Me.S_Unit = New System.Windows.Forms.ComboBox()
        Me.S_SheetMetalFeat = New System.Windows.Forms.CheckBox()
        Me.S_WeldMemberFeat = New System.Windows.Forms.CheckBox()
        Me.S_NotUpdDrw = New System.Windows.Forms.CheckBox()
        Me.LAB004047 = New System.Windows.Forms.Label()
        Me.LAB004051 = New System.Windows.Forms.Label()
        Me.S_Point = New System.Windows.Forms.TextBox()
        Me.LAB004050 = New System.Windows.Forms.Label()
        Me.S_Axis = New System.Windows.Forms.TextBox()
        Me.LAB004049 = New System.Windows.Forms.Label()
        Me.S_Plane = New System.Windows.Forms.TextBox()
        Me.LAB004048 = New System.Windows.Forms.Label()
        Me.S_CS = New System.Windows.Forms.TextBox()
        Me.S_NotUpdPropty = New System.Windows.Forms.CheckBox()
        Me.S_MergeSameCfg = New System.Windows.Forms.CheckBox()
        Me.LAB004039 = New System.Windows.Forms.Label()
        Me.S_DelSuppress = New System.Windows.Forms.CheckBox()
        Me.S_ToolboxType = New System.Windows.Forms.CheckBox()
        Me.LAB004040 = New System.Windows.Forms.Label()
        Me.LAB004038 = New System.Windows.Forms.Label()
        Me.S_YesDim = New System.Windows.Forms.TextBox()
        Me.S_TypeVale = New System.Windows.Forms.TextBox()
        Me.LAB004041 = New System.Windows.Forms.Label()
        Me.S_NotGetDim = New System.Windows.Forms.CheckBox()
        Me.LAB004042 = New System.Windows.Forms.Label()
        Me.S_NoDim = New System.Windows.Forms.TextBox()
        Me.LAB004043 = New System.Windows.Forms.Label()
        Me.S_SuppressTree = New System.Windows.Forms.CheckBox()
        Me.S_NotDrivenDim = New System.Windows.Forms.CheckBox()
        Me.S_Suppress = New System.Windows.Forms.CheckBox()
        Me.S_GetAllDim = New System.Windows.Forms.CheckBox()
        Me.LAB004044 = New System.Windows.Forms.Label()
        Me.TAB004003 = New System.Windows.Forms.TabPage()
        Me.btnGetExcelPath = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.S_ExcelPath = New System.Windows.Forms.TextBox()
        Me.S_ConfigDimModify = New System.Windows.Forms.CheckBox()
        Me.S_RebuildPrj = New System.Windows.Forms.CheckBox()
        Me.S_ReplacePart = New System.Windows.Forms.CheckBox()
        Me.S_CheckReplace = New System.Windows.Forms.CheckBox()
        Me.S_SaveEach = New System.Windows.Forms.CheckBox()
        Me.S_TreeFromPara = New System.Windows.Forms.CheckBox()
        Me.BC_NewCodFile = New System.Windows.Forms.TextBox()
        Me.S_ReadExcelFirst = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.S_BatchCoding = New System.Windows.Forms.CheckBox()
        Me.S_RenameNewDim = New System.Windows.Forms.CheckBox()
        Me.S_SWVersion = New System.Windows.Forms.ComboBox()
        Me.S_TestMode = New System.Windows.Forms.CheckBox()
        Me.Save = New System.Windows.Forms.Button()
        Me.TabPageReg = New System.Windows.Forms.TabPage()
        Me.MyLogo = New System.Windows.Forms.PictureBox()
        Me.LinkMore = New System.Windows.Forms.LinkLabel()
        Me.LinkReg = New System.Windows.Forms.LinkLabel()
        Me.LabelLic = New System.Windows.Forms.Label()
        Me.Reg = New System.Windows.Forms.Button()
        Me.GRP005001 = New System.Windows.Forms.GroupBox()
        Me.Set_ComName = New System.Windows.Forms.CheckBox()
        Me.LAB005003 = New System.Windows.Forms.Label()
        Me.LAB005005 = New System.Windows.Forms.Label()
        Me.TextSWSN = New System.Windows.Forms.TextBox()
        Me.LAB005004 = New System.Windows.Forms.Label()
        Me.TextMachID = New System.Windows.Forms.TextBox()
        Me.TextSoftID = New System.Windows.Forms.TextBox()
        Me.LAB005001 = New System.Windows.Forms.Label()
        Me.LAB005002 = New System.Windows.Forms.Label()
        Me.RegComName = New System.Windows.Forms.TextBox()
        Me.btnGetID = New System.Windows.Forms.Button()
        Me.LAB005006 = New System.Windows.Forms.Label()
        Me.GRP005002 = New System.Windows.Forms.GroupBox()
        Me.New_SN = New System.Windows.Forms.CheckBox()
        Me.SN = New System.Windows.Forms.TextBox()
        Me.PictureBoxMain = New System.Windows.Forms.PictureBox()
        Me.TabPageAbout = New System.Windows.Forms.TabPage()
        Me.logo3 = New System.Windows.Forms.PictureBox()
        Me.TextAbout = New System.Windows.Forms.TextBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControlMain.SuspendLayout()
        Me.TabPageMain.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TAB101001.SuspendLayout()
        Me.TabControlProd.SuspendLayout()
        Me.TAB001001.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridViewPara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB001002.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.DataGridViewProd1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Para.SuspendLayout()
        CType(Me.ParaPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB001003.SuspendLayout()
        CType(Me.DataGridViewProd2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Save.SuspendLayout()
        Me.TAB001004.SuspendLayout()
        CType(Me.DataGridViewProd3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB001005.SuspendLayout()
        CType(Me.DataGridViewProd4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB001006.SuspendLayout()
        CType(Me.DataGridViewProd5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Main.SuspendLayout()
        CType(Me.PreviewPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAsm.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.PreviewAutoAsmPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridViewAsm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Asm.SuspendLayout()
        CType(Me.DataGridViewMate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Mate.SuspendLayout()
        Me.TabPageAdv.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.Preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlTree.SuspendLayout()
        Me.TabPageTree.SuspendLayout()
        Me.TabPageSubTree.SuspendLayout()
        Me.TabControlFiles.SuspendLayout()
        Me.TabPagePara.SuspendLayout()
        CType(Me.DataGridViewFiles1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageDoc.SuspendLayout()
        CType(Me.DataGridViewFiles2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageProp.SuspendLayout()
        CType(Me.DataGridViewFiles3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageDim.SuspendLayout()
        CType(Me.DataGridViewFiles4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageDrw.SuspendLayout()
        CType(Me.DataGridViewFiles5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_M.SuspendLayout()
        CType(Me.SKLogo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSet.SuspendLayout()
        Me.TabControlSet.SuspendLayout()
        Me.TAB004001.SuspendLayout()
        Me.TAB004002.SuspendLayout()
        Me.TAB004003.SuspendLayout()
        Me.TabPageReg.SuspendLayout()
        CType(Me.MyLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRP005001.SuspendLayout()
        Me.GRP005002.SuspendLayout()
        CType(Me.PictureBoxMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAbout.SuspendLayout()
        CType(Me.logo3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlMain
        '
        Me.TabControlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlMain.Controls.Add(Me.TabPageMain)
        Me.TabControlMain.Controls.Add(Me.TabPageAsm)
        Me.TabControlMain.Controls.Add(Me.TabPageAdv)
        Me.TabControlMain.Controls.Add(Me.TabPageSet)
        Me.TabControlMain.Controls.Add(Me.TabPageReg)
        Me.TabControlMain.Controls.Add(Me.TabPageAbout)
        Me.TabControlMain.Location = New System.Drawing.Point(4, 9)
        Me.TabControlMain.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(1474, 741)
        Me.TabControlMain.TabIndex = 1
        '
        'TabPageMain
        '
        Me.TabPageMain.AutoScroll = True
        Me.TabPageMain.Controls.Add(Me.SplitContainer1)
        Me.TabPageMain.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPageMain.Name = "TabPageMain"
        Me.TabPageMain.Size = New System.Drawing.Size(1466, 715)
        Me.TabPageMain.TabIndex = 8
        Me.TabPageMain.Text = "自动设计"
        Me.TabPageMain.ToolTipText = "自动设计"
        Me.TabPageMain.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnPackPath)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBoxProd1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LAB001004)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtPackPath)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LAB001001)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBoxPack)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBoxProd2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LAB001002)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBoxProd3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LAB001003)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControlProd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PreviewPic)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ProductPic)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnBOM)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnRebuildProd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnRefreshPara)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnPack)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnProdOK)
        Me.SplitContainer1.Size = New System.Drawing.Size(1458, 707)
        Me.SplitContainer1.SplitterDistance = 381
        Me.SplitContainer1.TabIndex = 206
        '
        'btnPackPath
        '
        Me.btnPackPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPackPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPackPath.Location = New System.Drawing.Point(312, 140)
        Me.btnPackPath.Name = "btnPackPath"
        Me.btnPackPath.Size = New System.Drawing.Size(48, 25)
        Me.btnPackPath.TabIndex = 202
        Me.btnPackPath.Text = "..."
        Me.btnPackPath.UseVisualStyleBackColor = True
        '
        'ComboBoxProd1
        '
        Me.ComboBoxProd1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxProd1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxProd1.FormattingEnabled = True
        Me.ComboBoxProd1.Location = New System.Drawing.Point(97, 17)
        Me.ComboBoxProd1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ComboBoxProd1.Name = "ComboBoxProd1"
        Me.ComboBoxProd1.Size = New System.Drawing.Size(263, 20)
        Me.ComboBoxProd1.TabIndex = 103
        '
        'LAB001004
        '
        Me.LAB001004.AutoSize = True
        Me.LAB001004.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB001004.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB001004.Location = New System.Drawing.Point(12, 147)
        Me.LAB001004.Name = "LAB001004"
        Me.LAB001004.Size = New System.Drawing.Size(57, 12)
        Me.LAB001004.TabIndex = 201
        Me.LAB001004.Text = "保存路径"
        '
        'txtPackPath
        '
        Me.txtPackPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPackPath.Location = New System.Drawing.Point(98, 141)
        Me.txtPackPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPackPath.Name = "txtPackPath"
        Me.txtPackPath.Size = New System.Drawing.Size(195, 21)
        Me.txtPackPath.TabIndex = 200
        '
        'LAB001001
        '
        Me.LAB001001.AutoSize = True
        Me.LAB001001.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB001001.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB001001.Location = New System.Drawing.Point(12, 21)
        Me.LAB001001.Name = "LAB001001"
        Me.LAB001001.Size = New System.Drawing.Size(57, 12)
        Me.LAB001001.TabIndex = 104
        Me.LAB001001.Text = "产品大类"
        '
        'CheckBoxPack
        '
        Me.CheckBoxPack.AutoSize = True
        Me.CheckBoxPack.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxPack.ForeColor = System.Drawing.Color.DarkGreen
        Me.CheckBoxPack.Location = New System.Drawing.Point(97, 184)
        Me.CheckBoxPack.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CheckBoxPack.Name = "CheckBoxPack"
        Me.CheckBoxPack.Size = New System.Drawing.Size(76, 16)
        Me.CheckBoxPack.TabIndex = 203
        Me.CheckBoxPack.Text = "命名规则"
        Me.CheckBoxPack.UseVisualStyleBackColor = True
        '
        'ComboBoxProd2
        '
        Me.ComboBoxProd2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxProd2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxProd2.FormattingEnabled = True
        Me.ComboBoxProd2.Location = New System.Drawing.Point(97, 58)
        Me.ComboBoxProd2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ComboBoxProd2.Name = "ComboBoxProd2"
        Me.ComboBoxProd2.Size = New System.Drawing.Size(263, 20)
        Me.ComboBoxProd2.TabIndex = 105
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TAB101001)
        Me.TabControl2.Location = New System.Drawing.Point(3, 225)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(373, 474)
        Me.TabControl2.TabIndex = 192
        '
        'TAB101001
        '
        Me.TAB101001.Controls.Add(Me.Label_ex)
        Me.TAB101001.Controls.Add(Me.ProgressBarTree)
        Me.TAB101001.Controls.Add(Me.TreeViewProd)
        Me.TAB101001.Location = New System.Drawing.Point(4, 22)
        Me.TAB101001.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TAB101001.Name = "TAB101001"
        Me.TAB101001.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TAB101001.Size = New System.Drawing.Size(365, 448)
        Me.TAB101001.TabIndex = 0
        Me.TAB101001.Text = "结构树"
        Me.TAB101001.UseVisualStyleBackColor = True
        '
        'Label_ex
        '
        Me.Label_ex.AutoSize = True
        Me.Label_ex.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_ex.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label_ex.Location = New System.Drawing.Point(10, 20)
        Me.Label_ex.Name = "Label_ex"
        Me.Label_ex.Size = New System.Drawing.Size(343, 238)
        Me.Label_ex.TabIndex = 205
        Me.Label_ex.Text = resources.GetString("Label_ex.Text")
        '
        'ProgressBarTree
        '
        Me.ProgressBarTree.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarTree.Location = New System.Drawing.Point(16, 162)
        Me.ProgressBarTree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ProgressBarTree.Maximum = 10
        Me.ProgressBarTree.Name = "ProgressBarTree"
        Me.ProgressBarTree.Size = New System.Drawing.Size(327, 22)
        Me.ProgressBarTree.Step = 1
        Me.ProgressBarTree.TabIndex = LOGPIXELSX
        Me.ProgressBarTree.Tag = ""
        Me.ProgressBarTree.Visible = False
        '
        'TreeViewProd
        '
        Me.TreeViewProd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeViewProd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeViewProd.Location = New System.Drawing.Point(4, 2)
        Me.TreeViewProd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TreeViewProd.Name = "TreeViewProd"
        Me.TreeViewProd.Size = New System.Drawing.Size(355, 442)
        Me.TreeViewProd.TabIndex = 72
        '
        'LAB001002
        '
        Me.LAB001002.AutoSize = True
        Me.LAB001002.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB001002.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB001002.Location = New System.Drawing.Point(12, 62)
        Me.LAB001002.Name = "LAB001002"
        Me.LAB001002.Size = New System.Drawing.Size(57, 12)
        Me.LAB001002.TabIndex = 106
        Me.LAB001002.Text = "产品小类"
        '
        'ComboBoxProd3
        '
        Me.ComboBoxProd3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxProd3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxProd3.FormattingEnabled = True
        Me.ComboBoxProd3.Location = New System.Drawing.Point(97, 102)
        Me.ComboBoxProd3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ComboBoxProd3.Name = "ComboBoxProd3"
        Me.ComboBoxProd3.Size = New System.Drawing.Size(263, 20)
        Me.ComboBoxProd3.TabIndex = 107
        '
        'LAB001003
        '
        Me.LAB001003.AutoSize = True
        Me.LAB001003.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB001003.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB001003.Location = New System.Drawing.Point(12, 106)
        Me.LAB001003.Name = "LAB001003"
        Me.LAB001003.Size = New System.Drawing.Size(57, 12)
        Me.LAB001003.TabIndex = 108
        Me.LAB001003.Text = "产品型号"
        '
        'TabControlProd
        '
        Me.TabControlProd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlProd.Controls.Add(Me.TAB001001)
        Me.TabControlProd.Controls.Add(Me.TAB001002)
        Me.TabControlProd.Controls.Add(Me.TAB001003)
        Me.TabControlProd.Controls.Add(Me.TAB001004)
        Me.TabControlProd.Controls.Add(Me.TAB001005)
        Me.TabControlProd.Controls.Add(Me.TAB001006)
        Me.TabControlProd.Location = New System.Drawing.Point(8, 225)
        Me.TabControlProd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControlProd.Name = "TabControlProd"
        Me.TabControlProd.SelectedIndex = 0
        Me.TabControlProd.Size = New System.Drawing.Size(1060, 478)
        Me.TabControlProd.TabIndex = 189
        '
        'TAB001001
        '
        Me.TAB001001.AllowDrop = True
        Me.TAB001001.AutoScroll = True
        Me.TAB001001.Controls.Add(Me.SplitContainer2)
        Me.TAB001001.Location = New System.Drawing.Point(4, 22)
        Me.TAB001001.Name = "TAB001001"
        Me.TAB001001.Size = New System.Drawing.Size(1052, 452)
        Me.TAB001001.TabIndex = 5
        Me.TAB001001.Text = "需求选型"
        Me.TAB001001.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ListViewKeyword)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CheckBoxAutoSel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LAB001005)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ListViewKeyToSel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LAB001007)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ListViewPara)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LAB001008)
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridViewPara)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LAB001006)
        Me.SplitContainer2.Size = New System.Drawing.Size(1046, 446)
        Me.SplitContainer2.SplitterDistance = 210
        Me.SplitContainer2.TabIndex = 206
        '
        'ListViewKeyword
        '
        Me.ListViewKeyword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListViewKeyword.CheckBoxes = True
        Me.ListViewKeyword.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListViewKeyword.Location = New System.Drawing.Point(10, 44)
        Me.ListViewKeyword.Name = "ListViewKeyword"
        Me.ListViewKeyword.Size = New System.Drawing.Size(370, 141)
        Me.ListViewKeyword.TabIndex = 211
        Me.ListViewKeyword.UseCompatibleStateImageBehavior = False
        Me.ListViewKeyword.View = System.Windows.Forms.View.SmallIcon
        '
        'CheckBoxAutoSel
        '
        Me.CheckBoxAutoSel.AutoSize = True
        Me.CheckBoxAutoSel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxAutoSel.ForeColor = System.Drawing.Color.DarkBlue
        Me.CheckBoxAutoSel.Location = New System.Drawing.Point(282, 13)
        Me.CheckBoxAutoSel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CheckBoxAutoSel.Name = "CheckBoxAutoSel"
        Me.CheckBoxAutoSel.Size = New System.Drawing.Size(76, 16)
        Me.CheckBoxAutoSel.TabIndex = 204
        Me.CheckBoxAutoSel.Text = "自动选型"
        Me.CheckBoxAutoSel.UseVisualStyleBackColor = True
        '
        'LAB001005
        '
        Me.LAB001005.AutoSize = True
        Me.LAB001005.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB001005.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB001005.Location = New System.Drawing.Point(22, 14)
        Me.LAB001005.Name = "LAB001005"
        Me.LAB001005.Size = New System.Drawing.Size(181, 12)
        Me.LAB001005.TabIndex = 202
        Me.LAB001005.Text = "选型关键字（中键/右键清空）"
        '
        'ListViewKeyToSel
        '
        Me.ListViewKeyToSel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewKeyToSel.CheckBoxes = True
        Me.ListViewKeyToSel.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListViewKeyToSel.Location = New System.Drawing.Point(399, 44)
        Me.ListViewKeyToSel.Name = "ListViewKeyToSel"
        Me.ListViewKeyToSel.Size = New System.Drawing.Size(628, 141)
        Me.ListViewKeyToSel.TabIndex = 209
        Me.ListViewKeyToSel.UseCompatibleStateImageBehavior = False
        Me.ListViewKeyToSel.View = System.Windows.Forms.View.SmallIcon
        '
        'LAB001007
        '
        Me.LAB001007.AutoSize = True
        Me.LAB001007.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB001007.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB001007.Location = New System.Drawing.Point(409, 13)
        Me.LAB001007.Name = "LAB001007"
        Me.LAB001007.Size = New System.Drawing.Size(70, 12)
        Me.LAB001007.TabIndex = 203
        Me.LAB001007.Text = "备选关键字"
        '
        'ListViewPara
        '
        Me.ListViewPara.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewPara.CheckBoxes = True
        Me.ListViewPara.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListViewPara.Location = New System.Drawing.Point(399, 42)
        Me.ListViewPara.Name = "ListViewPara"
        Me.ListViewPara.Size = New System.Drawing.Size(628, 175)
        Me.ListViewPara.TabIndex = 210
        Me.ListViewPara.UseCompatibleStateImageBehavior = False
        Me.ListViewPara.View = System.Windows.Forms.View.SmallIcon
        '
        'LAB001008
        '
        Me.LAB001008.AutoSize = True
        Me.LAB001008.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB001008.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB001008.Location = New System.Drawing.Point(409, 12)
        Me.LAB001008.Name = "LAB001008"
        Me.LAB001008.Size = New System.Drawing.Size(70, 12)
        Me.LAB001008.TabIndex = 206
        Me.LAB001008.Text = "备选参数名"
        '
        'DataGridViewPara
        '
        Me.DataGridViewPara.AllowDrop = True
        Me.DataGridViewPara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewPara.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewPara.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewPara.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT001001, Me.HDT001002, Me.HDT001003})
        Me.DataGridViewPara.Location = New System.Drawing.Point(10, 42)
        Me.DataGridViewPara.Name = "DataGridViewPara"
        Me.DataGridViewPara.RowHeadersVisible = False
        Me.DataGridViewPara.RowTemplate.Height = 27
        Me.DataGridViewPara.Size = New System.Drawing.Size(370, 175)
        Me.DataGridViewPara.TabIndex = 207
        '
        'HDT001001
        '
        Me.HDT001001.HeaderText = "选择"
        Me.HDT001001.Name = "HDT001001"
        Me.HDT001001.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HDT001001.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.HDT001001.Width = 80
        '
        'HDT001002
        '
        Me.HDT001002.HeaderText = "参数名"
        Me.HDT001002.Name = "HDT001002"
        Me.HDT001002.ReadOnly = True
        Me.HDT001002.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT001002.Width = 150
        '
        'HDT001003
        '
        Me.HDT001003.HeaderText = "参数值"
        Me.HDT001003.Name = "HDT001003"
        Me.HDT001003.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LAB001006
        '
        Me.LAB001006.AutoSize = True
        Me.LAB001006.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LAB001006.ForeColor = System.Drawing.Color.DarkGreen
        Me.LAB001006.Location = New System.Drawing.Point(22, 12)
        Me.LAB001006.Name = "LAB001006"
        Me.LAB001006.Size = New System.Drawing.Size(168, 12)
        Me.LAB001006.TabIndex = 208
        Me.LAB001006.Text = "选型参数（中键/右键清空）"
        '
        'TAB001002
        '
        Me.TAB001002.Controls.Add(Me.SplitContainer5)
        Me.TAB001002.Location = New System.Drawing.Point(4, 22)
        Me.TAB001002.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TAB001002.Name = "TAB001002"
        Me.TAB001002.Size = New System.Drawing.Size(1052, 452)
        Me.TAB001002.TabIndex = 4
        Me.TAB001002.Text = "关键参数"
        Me.TAB001002.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer5.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.DataGridViewProd1)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.ParaPic)
        Me.SplitContainer5.Size = New System.Drawing.Size(1046, 446)
        Me.SplitContainer5.SplitterDistance = 532
        Me.SplitContainer5.TabIndex = 47
        '
        'DataGridViewProd1
        '
        Me.DataGridViewProd1.AllowUserToAddRows = False
        Me.DataGridViewProd1.AllowUserToOrderColumns = True
        Me.DataGridViewProd1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewProd1.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewProd1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewProd1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewProd1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT101001, Me.HDT101002, Me.HDT101003, Me.HDT101004, Me.HDT101005, Me.HDT101006})
        Me.DataGridViewProd1.ContextMenuStrip = Me.CMS_Para
        Me.DataGridViewProd1.Location = New System.Drawing.Point(4, 6)
        Me.DataGridViewProd1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridViewProd1.Name = "DataGridViewProd1"
        Me.DataGridViewProd1.RowHeadersVisible = False
        Me.DataGridViewProd1.RowTemplate.Height = 27
        Me.DataGridViewProd1.Size = New System.Drawing.Size(521, 423)
        Me.DataGridViewProd1.TabIndex = 46
        '
        'HDT101001
        '
        Me.HDT101001.HeaderText = "序号"
        Me.HDT101001.Name = "HDT101001"
        Me.HDT101001.ReadOnly = True
        Me.HDT101001.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT101001.Width = 50
        '
        'HDT101002
        '
        Me.HDT101002.HeaderText = "参数名"
        Me.HDT101002.Name = "HDT101002"
        Me.HDT101002.ReadOnly = True
        Me.HDT101002.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'HDT101003
        '
        Me.HDT101003.FillWeight = 90.0!
        Me.HDT101003.HeaderText = "原始值"
        Me.HDT101003.Name = "HDT101003"
        Me.HDT101003.ReadOnly = True
        Me.HDT101003.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT101003.Width = LOGPIXELSY
        '
        'HDT101004
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.MintCream
        Me.HDT101004.DefaultCellStyle = DataGridViewCellStyle7
        Me.HDT101004.HeaderText = "新数值"
        Me.HDT101004.Name = "HDT101004"
        Me.HDT101004.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'HDT101005
        '
        Me.HDT101005.HeaderText = "取值参考"
        Me.HDT101005.Name = "HDT101005"
        Me.HDT101005.ReadOnly = True
        Me.HDT101005.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT101005.Width = LOGPIXELSY
        '
        'HDT101006
        '
        Me.HDT101006.HeaderText = "备注"
        Me.HDT101006.Name = "HDT101006"
        Me.HDT101006.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT101006.Width = 80
        '
        'CMS_Para
        '
        Me.CMS_Para.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMS_Para.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM001001, Me.TSM001002, Me.TSM001003})
        Me.CMS_Para.Name = "ContextMenuStripM"
        Me.CMS_Para.Size = New System.Drawing.Size(149, 70)
        Me.CMS_Para.Text = "表格右键"
        '
        'TSM001001
        '
        Me.TSM001001.Name = "TSM001001"
        Me.TSM001001.Size = New System.Drawing.Size(148, 22)
        Me.TSM001001.Text = "打开参数表"
        '
        'TSM001002
        '
        Me.TSM001002.Name = "TSM001002"
        Me.TSM001002.Size = New System.Drawing.Size(148, 22)
        Me.TSM001002.Text = "重读参数表"
        '
        'TSM001003
        '
        Me.TSM001003.Name = "TSM001003"
        Me.TSM001003.Size = New System.Drawing.Size(148, 22)
        Me.TSM001003.Text = "加载模型数据"
        '
        'ParaPic
        '
        Me.ParaPic.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParaPic.Location = New System.Drawing.Point(7, 7)
        Me.ParaPic.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ParaPic.Name = "ParaPic"
        Me.ParaPic.Size = New System.Drawing.Size(493, 427)
        Me.ParaPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ParaPic.TabIndex = 187
        Me.ParaPic.TabStop = False
        '
        'TAB001003
        '
        Me.TAB001003.Controls.Add(Me.ProgressBarStatus)
        Me.TAB001003.Controls.Add(Me.DataGridViewProd2)
        Me.TAB001003.Location = New System.Drawing.Point(4, 22)
        Me.TAB001003.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TAB001003.Name = "TAB001003"
        Me.TAB001003.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TAB001003.Size = New System.Drawing.Size(1052, 452)
        Me.TAB001003.TabIndex = 1
        Me.TAB001003.Text = "模型状态"
        Me.TAB001003.UseVisualStyleBackColor = True
        '
        'ProgressBarStatus
        '
        Me.ProgressBarStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarStatus.Location = New System.Drawing.Point(19, 162)
        Me.ProgressBarStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ProgressBarStatus.Maximum = 10
        Me.ProgressBarStatus.Name = "ProgressBarStatus"
        Me.ProgressBarStatus.Size = New System.Drawing.Size(1005, 22)
        Me.ProgressBarStatus.Step = 1
        Me.ProgressBarStatus.TabIndex = 89
        Me.ProgressBarStatus.Tag = ""
        Me.ProgressBarStatus.Visible = False
        '
        'DataGridViewProd2
        '
        Me.DataGridViewProd2.AllowUserToOrderColumns = True
        Me.DataGridViewProd2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewProd2.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewProd2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewProd2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewProd2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDT201001, Me.HDT201002, Me.HDT201003, Me.HDT201004, Me.HDT201005, Me.HDT201006, Me.HDT201007, Me.HDT201008, Me.Column1})
        Me.DataGridViewProd2.ContextMenuStrip = Me.CMS_Save
        Me.DataGridViewProd2.Location = New System.Drawing.Point(4, 4)
        Me.DataGridViewProd2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DataGridViewProd2.Name = "DataGridViewProd2"
        Me.DataGridViewProd2.RowHeadersVisible = False
        Me.DataGridViewProd2.RowTemplate.Height = 27
        Me.DataGridViewProd2.Size = New System.Drawing.Size(1042, 440)
        Me.DataGridViewProd2.TabIndex = 45
        '
        'HDT201001
        '
        Me.HDT201001.HeaderText = "标号"
        Me.HDT201001.Name = "HDT201001"
        Me.HDT201001.ReadOnly = True
        Me.HDT201001.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT201001.Width = 70
        '
        'HDT201002
        '
        Me.HDT201002.HeaderText = "层级路径"
        Me.HDT201002.Name = "HDT201002"
        Me.HDT201002.ReadOnly = True
        Me.HDT201002.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HDT201002.Width = 160
        '
        'HDT201003
        '
        Me.HDT201003.HeaderText = "文件名"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub
    End Class
