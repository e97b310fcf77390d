' Tab 高级管理, 提取数据 (btnGetData) and the structure trees: an assembly TOP with a sub-assembly SUB
' (a part and a Toolbox bolt) and the part once more, written in the SolidWorks stand-in's format in the
' test's folder. The tab's gate (G_RegOK) and G_RegEdition(3) are set here.
Imports SolidWorks.Interop.sldworks

Public Class GetDataTests
    Inherits FormTest
    Private ReadOnly Sw As New SldWorks()
    ''' <summary>
    ''' Dir in backslash form with a trailing separator, as the form reports file paths; OpenDoc6
    ''' gets D &amp; name.
    ''' </summary>
    Private ReadOnly D As String

    Public Sub New()
        ' ExitApp comes before anything is opened; MistakesTheCodeChecks needs no model open at
        ' its start.
        Sw.ExitApp()
        D = Dir.Replace("/", "\") & "\"
        ' PLATE carries 名称 and 代号 and two sketch dimensions in metres; D2 is driven, which shows
        ' up as Read-only, and the values are listed as 200 and 100.
        Model("PLATE.SLDPRT", "[Configuration Default]", "名称 = 底板", "代号 = PL-1", "[Feature Sketch1]", "Type = ProfileFeature", "Dim ^YL = 0.2", "Dim D2 = 0.1 driven")
        ' BOLT is a Toolbox part: listed with state 标 and, while S_ToolboxType is on, giving no
        ' dimensions.
        Model("BOLT.SLDPRT", "[Document]", "Toolbox = standard", "[Feature Boss1]", "Type = Extrusion", "Dim D1 = 0.01")
        ' SUB holds PLATE-1 as a pattern member (state 阵) and BOLT-1.
        Model("SUB.SLDASM", "[Component PLATE-1]", "Path = PLATE.SLDPRT", "State = pattern", "[Component BOLT-1]", "Path = BOLT.SLDPRT")
        ' TOP holds SUB-1 and a fixed PLATE-1 (固), so PLATE.SLDPRT <Default> appears twice in the
        ' tree.
        Model("TOP.SLDASM", "[Configuration Default]", "名称 = 总装", "[Component SUB-1]", "Path = SUB.SLDASM", "[Component PLATE-1]", "Path = PLATE.SLDPRT", "State = fixed")
        ' Only PLATE and SUB have drawings, which is what option 5 lists.
        Model("PLATE.SLDDRW", "[Document]", "Reference = PLATE.SLDPRT")
        Model("SUB.SLDDRW", "[Document]", "Reference = SUB.SLDASM")
        ' The advanced tab opens; G_RegEdition(3) stays off, so option 3 is refused until a test
        ' sets it.
        Global.AutoWorks.G_RegOK = True
        Form.TabControlMain.SelectedTab = Form.TabPageAdv
        Application.DoEvents()
    End Sub

    Public Overrides Sub Dispose()
        Sw.ExitApp()
        MyBase.Dispose()
    End Sub

    Private Sub Model(name As String, ParamArray lines() As String)
        File.WriteAllLines(Path.Combine(Dir, name), lines)
    End Sub

    Private Sub Open(name As String)
        Sw.OpenDoc6(D & name, 0, 0, "", 0, 0)
    End Sub

    ''' <summary>
    ''' As the tests use them, option 0 reads the whole structure, 1 the top level, 2 the selected
    ''' sub-assembly, 3 the dimensions of all models, 4 those of one model and 5 the models'
    ''' drawings.
    ''' </summary>
    Private Sub GetData(item As Integer)
        Form.ComboBoxGetData.SelectedIndex = item
        Form.btnGetData.PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function Texts(nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    Private Shared Function Column(grid As DataGridView, col As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToArray()
    End Function

    <Fact>
    Public Sub WholeAndTopLevelStructure()
        Open("TOP.SLDASM")
        GetData(0)
        Dim root = Form.TreeViewTree.Nodes(0)
        Assert.Equal("TOP<Default>", root.Text)
        ' Children are in name order, not file order: TOP lists SUB-1 before PLATE-1, and SUB
        ' lists PLATE-1 before BOLT-1.
        Assert.Equal({"PLATE-1<Default>", "SUB-1<Default>"}, Texts(root.Nodes))
        Assert.Equal({"BOLT-1<Default>", "PLATE-1<Default>"}, Texts(root.Nodes(1).Nodes))
        Assert.Equal("TOP<Default>\SUB-1<Default>\PLATE-1<Default>", root.Nodes(1).Nodes(1).FullPath)
        ' One row per tree node, path without configuration; these row indices (0 to 4) are what
        ' DataGridViewFiles4's column 0 refers to later.
        Assert.Equal({"TOP", "TOP\PLATE-1", "TOP\SUB-1", "TOP\SUB-1\BOLT-1", "TOP\SUB-1\PLATE-1"}, Column(Form.DataGridViewFiles2, 1))
        ' Column 7 holds the state marks: 固 for the fixed PLATE-1, 标 for the Toolbox bolt, 阵 for
        ' the patterned PLATE-1.
        Assert.Equal({"", "固", "", "标", "阵"}, Column(Form.DataGridViewFiles2, 7).Select(Function(s) s & "").ToArray())
        ' The second PLATE.SLDPRT <Default> lists its properties once.
        Assert.Equal({"0", "1", "2", "3"}, Column(Form.DataGridViewFiles3, 0))
        Assert.Equal({"总装", "底板", "", ""}, Column(Form.DataGridViewFiles3, 3))
        Assert.True(Form.ShowSubTree.Enabled)

        ' Selecting a node fills the document, configuration and property boxes.
        Form.TreeViewTree.SelectedNode = root.Nodes(1).Nodes(1)
        Assert.Equal({"PLATE.SLDPRT", "Default", "底板"}, {Form.DocName.Text, Form.ConfigName.Text, Form.PropName.Text})

        ' Option 1 reads only TOP's own components: SUB-1 keeps no children and the list has three
        ' rows.
        Form.S_MergeSameCfg.Checked = False
        GetData(1)
        Assert.Equal({"PLATE-1<Default>", "SUB-1<Default>"}, Texts(Form.TreeViewTree.Nodes(0).Nodes))
        Assert.Empty(Form.TreeViewTree.Nodes(0).Nodes(1).Nodes)
        Assert.Equal(3, Form.DataGridViewFiles2.Rows.Count)

        ' A lightweight component (its model not loaded) is listed from the component itself.
        Model("LITE.SLDASM", "[Component PLATE-1]", "Path = PLATE.SLDPRT", "State = lightweight", "[Component BOLT-1]", "Path = BOLT.SLDPRT")
        Open("LITE.SLDASM")
        GetData(0)
        Assert.Equal({"LITE", "LITE\BOLT-1", "LITE\PLATE-1"}, Column(Form.DataGridViewFiles2, 1))
    End Sub

    <Fact>
    Public Sub SelectedSubAssemblyAndSwitchingViews()
        Open("TOP.SLDASM")
        GetData(0)
        Form.TreeViewTree.SelectedNode = Form.TreeViewTree.Nodes(0).Nodes(0)
        ' PLATE-1 is a part, so option 2 refuses it.
        GetData(2)
        Assert.Equal("请先提取总装结构，并在结构树中选中一个子装配体。", Dialogs.Texts.Last())

        ' For SUB-1, option 2 switches to the sub-tree tab, makes SUB the active document, stores
        ' the node's full path in g_subFullPath and replaces DataGridViewFiles2 with SUB's three
        ' rows.
        Form.TreeViewTree.SelectedNode = Form.TreeViewTree.Nodes(0).Nodes(1)
        GetData(2)
        Assert.True(Form.ShowSubTree.Checked)
        Assert.Same(Form.TabPageSubTree, Form.TabControlTree.SelectedTab)
        Assert.Equal("SUB<Default>", Form.TreeViewSubTree.Nodes(0).Text)
        Assert.Equal({"BOLT-1<Default>", "PLATE-1<Default>"}, Texts(Form.TreeViewSubTree.Nodes(0).Nodes))
        Assert.Equal({"SUB", "SUB\BOLT-1", "SUB\PLATE-1"}, Column(Form.DataGridViewFiles2, 1))
        Assert.EndsWith("SUB.SLDASM", Sw.ActiveDoc.GetPathName())
        Assert.Equal("TOP<Default>\SUB-1<Default>", Field("g_subFullPath"))

        Global.AutoWorks.G_RegEdition(3) = True
        ' In the sub view the dimension rows refer to row 2 (SUB\PLATE-1) of the sub list, where
        ' the whole tree gives row 1.
        GetData(3)
        Assert.Equal({"2", "2"}, Column(Form.DataGridViewFiles4, 0))

        ' Unchecking ShowSubTree returns to the whole tree, five rows and no dimensions; checking
        ' it again brings back SUB's dimensions.
        Form.ShowSubTree.Checked = False
        Assert.Same(Form.TabPageTree, Form.TabControlTree.SelectedTab)
        Assert.Equal(5, Form.DataGridViewFiles2.Rows.Count)
        Assert.Equal(0, Form.DataGridViewFiles4.Rows.Count)
        Form.ShowSubTree.Checked = True
        Assert.Equal({"^YL", "D2"}, Column(Form.DataGridViewFiles4, 1))
    End Sub

    <Fact>
    Public Sub AllModelsBehindEditionGate()
        Open("TOP.SLDASM")
        ' Without edition 3 one message is shown and g_TreeList is never built.
        GetData(3)
        Assert.Single(Dialogs.Texts)
        Assert.Null(Field("g_TreeList"))

        Global.AutoWorks.G_RegEdition(3) = True
        GetData(3)
        ' Built the tree first; the bolt (Toolbox) and the repeated PLATE row give no dimensions.
        Assert.Equal(5, Form.TreeViewTree.GetNodeCount(True))
        ' Both rows point at row 1 (TOP\PLATE-1); values are in millimetres (0.2 m as 200, 0.1 m
        ' as 100), the driven D2 is Read-only, and the closing message holds the count [2].
        Assert.Equal({"1", "1"}, Column(Form.DataGridViewFiles4, 0))
        Assert.Equal({"^YL", "D2"}, Column(Form.DataGridViewFiles4, 1))
        Assert.Equal({"^YL@Sketch1", "D2@Sketch1"}, Column(Form.DataGridViewFiles4, 2))
        Assert.Equal({"200", "100"}, Column(Form.DataGridViewFiles4, 3))
        Assert.Equal({"", "Read-only"}, Column(Form.DataGridViewFiles4, 5))
        Assert.Contains("[2]", Dialogs.Texts.Last())

        ' With the Toolbox filter off and S_TypeVale set to <^PL>, the only dimension row comes
        ' from the bolt, row 3.
        Form.S_ToolboxType.Checked = False
        Form.S_TypeVale.Text = "<^PL>"
        GetData(3)
        Assert.Equal({"3"}, Column(Form.DataGridViewFiles4, 0))
        Assert.Equal(6, CType(Field("g_TreeList"), String(,)).GetLength(0))
    End Sub

    <Fact>
    Public Sub SingleModelFromDocumentOrTree()
        Open("PLATE.SLDPRT")
        ' With S_GetAllDim off and S_YesDim "^Y", only ^YL@Sketch1 is read and D2 is dropped.
        Form.S_GetAllDim.Checked = False
        Form.S_YesDim.Text = "^Y"
        GetData(4)
        ' A document opened directly has no tree row, so column 0 is -1; 代号 PL-1 goes into column
        ' 4 of DataGridViewFiles3.
        Assert.Equal({"-1"}, Column(Form.DataGridViewFiles4, 0))
        Assert.Equal({"^YL@Sketch1"}, Column(Form.DataGridViewFiles4, 2))
        Assert.Equal({"PLATE.SLDPRT", "底板"}, {Form.DocName.Text, Form.PropName.Text})
        Assert.Equal("PL-1", Form.DataGridViewFiles3.Rows(0).Cells(4).Value)

        Sw.ExitApp()
        Open("TOP.SLDASM")
        GetData(0)
        Form.S_GetAllDim.Checked = True
        ' Option 4 on a tree node activates that node's file and tags its rows with the node's
        ' row, 4 (TOP\SUB-1\PLATE-1); g_DimList row 1 holds D2's name, full name, value and state.
        Form.TreeViewTree.SelectedNode = Form.TreeViewTree.Nodes(0).Nodes(1).Nodes(1)
        GetData(4)
        Assert.EndsWith("PLATE.SLDPRT", Sw.ActiveDoc.GetPathName())
        Assert.Equal({"4", "4"}, Column(Form.DataGridViewFiles4, 0))
        Dim dims = CType(Field("g_DimList"), String(,))
        Assert.Equal({"D2", "D2@Sketch1", "100", "Read-only"}, Enumerable.Range(0, 4).Select(Function(j) dims(1, j)))
    End Sub

    <Fact>
    Public Sub DrawingsOfTheTreesModels()
        ' With no structure read, option 5 asks for one first.
        GetData(5)
        Assert.Equal("请先打开对应的SW总装模型，并【提取总装结构】。", Dialogs.Texts.Last())
        Open("TOP.SLDASM")
        GetData(0)
        GetData(5)
        ' Column 0 marks part or assembly drawing, 1 the model, 2 the drawing path under D, 3 the
        ' model's 名称; TOP and BOLT, without drawings, are absent.
        Assert.Equal({"<零件图>", "<装配图>"}, Column(Form.DataGridViewFiles5, 0))
        Assert.Equal({"PLATE", "SUB"}, Column(Form.DataGridViewFiles5, 1))
        Assert.Equal({D & "PLATE.SLDDRW", "底板"}, {Form.DataGridViewFiles5.Rows(0).Cells(2).Value, Form.DataGridViewFiles5.Rows(0).Cells(3).Value})
        Form.TreeViewTree.SelectedNode = Form.TreeViewTree.Nodes(0).Nodes(1)
        GetData(2)
        GetData(5)
        ' In the sub view the list follows SUB's tree, so SUB comes first; leaving it restores the
        ' whole-tree order.
        Assert.Equal({"SUB", "PLATE"}, Column(Form.DataGridViewFiles5, 1))
        Form.ShowSubTree.Checked = False
        Assert.Equal({"PLATE", "SUB"}, Column(Form.DataGridViewFiles5, 1))
    End Sub

    <Fact>
    Public Sub ShowOnlyNewValues()
        ' Each g_NewList row: tree row, name, full name, current value, new value, state; only the
        ' first row has a new value.
        Dim list(,) As String = {{"1", "^YL", "^YL@Sketch1", "200", "250", ""}, {"1", "D2", "D2@Sketch1", "100", "", "Read-only"}}
        Field("g_NewList") = list
        ' ShowNewDim on lists only rows with a new value; off lists them all, the empty one as "".
        Form.ShowNewDim.Checked = True
        Assert.Equal({"250"}, Column(Form.DataGridViewFiles4, 4))
        Form.ShowNewDim.Checked = False
        Assert.Equal({"250", ""}, Column(Form.DataGridViewFiles4, 4).Select(Function(s) s & ""))
    End Sub

    <Fact>
    Public Sub MistakesTheCodeChecks()
        ' Nothing open, a part open, and an assembly naming a missing file each get their own
        ' message; the broken assembly leaves the tree empty and ShowSubTree disabled.
        GetData(0)
        Assert.Equal("请先在SOLIDWORKS中打开模型。", Dialogs.Texts.Last())
        Open("PLATE.SLDPRT")
        GetData(0)
        Assert.Equal("只能对SOLIDWORKS装配体提取总装结构。", Dialogs.Texts.Last())
        Model("BAD.SLDASM", "[Component GONE-1]", "Path = GONE.SLDPRT")
        Open("BAD.SLDASM")
        GetData(0)
        Assert.Equal("该装配体结构树发现无效信息，请重建并修正错误后再次尝试。", Dialogs.Texts.Last())
        Assert.Equal(0, Form.TreeViewTree.Nodes.Count)
        Assert.False(Form.ShowSubTree.Enabled)
        ' With no option selected btnGetData asks for one.
        Form.ComboBoxGetData.SelectedIndex = -1
        Form.btnGetData.PerformClick()
        Assert.Equal("请重新选择正确的操作类型。", Dialogs.Texts.Last())
    End Sub
End Class
