Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports System.Text.RegularExpressions

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "提取数据"

    ''' <summary>
    ''' 提取数据：按 ComboBoxGetData 选中的项执行。项的顺序见 g_ComboBoxGetData（与界面语言无关）：
    ''' 0 总装结构，1 顶层结构，2 选中子装，3 全部模型，4 单个模型，5 对应图纸。
    ''' </summary>
    Private Sub btnGetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetData.Click
        Try
            ' A failed connection ends the click here with the SOLIDWORKS prompt, so no branch
            ' below runs without a connected swApp.
            Try
                ConnectSldWorks(True)
            Catch ex As Exception
                msgStr = "请先启动SOLIDWORKS程序。"
                msgStr = GetLanguage(msgStr, "ERR001003")
                MsgBox(ex.Message & vbCrLf & msgStr)
                Return
            End Try

            ' The branch is chosen by comparing the displayed text with the g_ComboBoxGetData
            ' entries; text that matches none of the six falls to Case Else.
            Select Case ComboBoxGetData.Text
                Case g_ComboBoxGetData(0), g_ComboBoxGetData(1)
                    '//提取总装结构、提取顶层结构
                    swModel = swApp.ActiveDoc
                    If swModel Is Nothing Then
                        msgStr = "请先在SOLIDWORKS中打开模型。"
                        msgStr = GetLanguage(msgStr, "MSG001053")
                        MsgBox(msgStr)
                        Return
                    End If
                    g_asmPath = GetLeftStr2(swModel.GetPathName(), "\", 0) + "\"
                    ' Both structure items share this branch, and g_Top is the only thing that
                    ' tells them apart: it is True only for item 1.
                    g_Top = (ComboBoxGetData.Text = g_ComboBoxGetData(1))
                    g_Sub = False
                    ' Unchecking ShowSubTree first makes SetTree and SetConfigProp below read
                    ' g_Tree rather than g_SubTree, because both choose their array from
                    ' ShowSubTree.Checked.
                    ShowSubTree.Enabled = False
                    ShowSubTree.Checked = False
                    TabControlTree.SelectedTab = TabPageTree
                    '新的结构树：清除之前的结构树及各列表
                    g_Tree = Nothing
                    g_SubTree = Nothing
                    g_TreeList = Nothing
                    g_SubTreeList = Nothing
                    g_NewList = Nothing
                    g_NewSubList = Nothing
                    g_TreeRead = Nothing
                    g_SubTreeRead = Nothing
                    g_TreeDrw = Nothing
                    g_SubTreeDrw = Nothing
                    TreeViewSubTree.Nodes.Clear()
                    DataGridViewFiles4.Rows.Clear()

                    ' The progress bar is visible only while the components are gathered.
                    BarGetTree.Visible = True
                    Call GetAsmAllComponents()
                    BarGetTree.Visible = False
                    Call SetTree()
                    Call SetConfigProp()
                    ' SetTree and SetConfigProp both return early on a Nothing tree, so this check
                    ' comes after them; returning here leaves ShowSubTree disabled.
                    If g_Tree Is Nothing Then Return

                    ' Grid row 0 is tree row 0, the top assembly, because SetConfigProp adds rows
                    ' in tree order after clearing. Its configuration and flag cells are locked.
                    DataGridViewFiles2.Rows(0).Cells(4).ReadOnly = True
                    DataGridViewFiles2.Rows(0).Cells(5).ReadOnly = True
                    ShowSubTree.Enabled = True
                    TabControlFiles.SelectedTab = TabPageDoc

                Case g_ComboBoxGetData(2)
                    '//提取选中子装
                    Call GetSubTree()

                Case g_ComboBoxGetData(3)
                    '//提取全部模型
                    TabControlFiles.SelectedTab = TabPageDim
                    Call btnGetAllDims_Click()

                Case g_ComboBoxGetData(4)
                    '//提取单个模型：结构树中没有选中节点时，提取当前打开的模型
                    swModel = swApp.ActiveDoc
                    If swModel Is Nothing Then
                        msgStr = "请先在SOLIDWORKS中打开模型。"
                        msgStr = GetLanguage(msgStr, "MSG001053")
                        MsgBox(msgStr)
                        Return
                    End If
                    ' g_Current is True only when the visible tree has no selected node, which is
                    ' the case where the open model is read.
                    If ShowSubTree.Checked Then
                        g_Current = TreeViewSubTree.SelectedNode Is Nothing
                    Else
                        g_Current = TreeViewTree.SelectedNode Is Nothing
                    End If
                    TabControlFiles.SelectedTab = TabPageDim
                    Call GetDim_Click()
                    ' g_PartTest copies g_Current only after GetDim_Click has run.
                    g_PartTest = g_Current
                    ' Cell 1 of the property grid holds the file path and cell 3 holds tree column
                    ' 7, the same value TreeViewTree_AfterSelect shows in PropName.
                    If g_Current And DataGridViewFiles3.Rows.Count > 0 Then
                        DocName.Text = DataGridViewFiles3.Rows(0).Cells(1).Value
                        PropName.Text = DataGridViewFiles3.Rows(0).Cells(3).Value
                    End If

                Case g_ComboBoxGetData(5)
                    '//提取对应图纸：结构树中各模型同名的图纸
                    If (ShowSubTree.Checked And g_SubTree Is Nothing) Or (Not ShowSubTree.Checked And g_Tree Is Nothing) Then
                        msgStr = "请先打开对应的SW总装模型，并【提取总装结构】。"
                        msgStr = GetLanguage(msgStr, "MSG001067")
                        MsgBox(msgStr)
                        Return
                    End If
                    TabControlFiles.SelectedTab = TabPageDrw
                    ' The drawing list is built first and then written to the grid.
                    Call GetDrwList()
                    Call WriteAllDrw()

                Case Else
                    msgStr = "请重新选择正确的操作类型。"
                    msgStr = GetLanguage(msgStr, "MSG001037")
                    MsgBox(msgStr)
            End Select
        Catch ex As Exception
            ' Any error not caught inside a branch ends the click with this tagged message.
            MsgBox(ex.Message & vbCrLf & "Err: GetData")
        End Try
    End Sub

    ''' <summary>
    ''' 提取选中子装：总装结构树中选中的子装配体在SOLIDWORKS中打开，其结构写入 g_SubTree 和 TreeViewSubTree。
    ''' 子装配体保持为当前文件，g_subFullPath 为选中节点的 FullPath。
    ''' </summary>
    Private Sub GetSubTree()
        Dim row As Integer = -1
        ' Val of the tag text gives the tree row, so a tag of 3 gives row 3; row stays -1 when
        ' there is no tree or no selection. Both conditions are evaluated because the line uses
        ' And.
        If g_Tree IsNot Nothing And TreeViewTree.SelectedNode IsNot Nothing Then row = Val(TreeViewTree.SelectedNode.Tag & "")
        ' Row 0 is the top assembly and is rejected by row < 1. OrElse keeps g_Tree from being
        ' indexed when row is out of range, and the extension test accepts only .SLDASM files.
        If row < 1 OrElse row > UBound(g_Tree) OrElse GetRightStr2(g_Tree(row, Info_Path), ".", 0).ToUpper <> "SLDASM" Then
            msgStr = "请先提取总装结构，并在结构树中选中一个子装配体。"
            msgStr = GetLanguage(msgStr, "MSG001123")
            MsgBox(msgStr)
            Exit Sub
        End If

        swModel = swApp.ActiveDoc
        If swModel Is Nothing Then
            msgStr = "请先在SOLIDWORKS中打开模型。"
            msgStr = GetLanguage(msgStr, "MSG001053")
            MsgBox(msgStr)
            Exit Sub
        End If
        ' The active file name is compared in upper case, so it matches only when g_AsmFile holds
        ' the upper-case name.
        If GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper <> g_AsmFile Then
            msgStr = "请先关闭无关文件，激活匹配的总成文件窗口。"
            msgStr = GetLanguage(msgStr, "MSG001055")
            MsgBox(msgStr)
            Exit Sub
        End If

        ' Node texts carry "<config>" after each level. For example, FullPath
        ' "Asm<Default>\Sub-1<A>" becomes "Asm\Sub-1<A>" after the regex, then "Asm\Sub-1" once
        ' the last configuration is cut, and then "Asm/Sub-1" before DocNameString.
        g_subFullPath = TreeViewTree.SelectedNode.FullPath
        g_thisDoc = Regex.Replace(g_subFullPath, "<.*?>\\", "\")
        g_thisDoc = GetLeftStr(g_thisDoc, "<", 1)
        g_thisDoc = Replace(g_thisDoc, "\", "/")
        g_thisDoc = DocNameString(g_thisDoc)
        ' The component must be selected before OpenCompFile, which opens the selected component
        ' so that the sub-assembly becomes the active document read below.
        swModel.Extension.SelectByID2(g_thisDoc, "COMPONENT", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
        swModel.OpenCompFile()

        ' g_Tree and its lists are kept; only the sub-assembly arrays are reset.
        g_Top = False
        g_Sub = True
        g_SubTree = Nothing
        g_SubTreeList = Nothing
        g_NewSubList = Nothing
        g_SubTreeRead = Nothing
        g_SubTreeDrw = Nothing
        ' Checking ShowSubTree here points SetTree and SetConfigProp at g_SubTree and
        ' TreeViewSubTree.
        ShowSubTree.Checked = True
        BarGetTree.Visible = True
        Call GetAsmAllComponents()
        BarGetTree.Visible = False
        Call SetTree()
        Call SetConfigProp()
        TabControlFiles.SelectedTab = TabPageDoc
    End Sub

    ''' <summary>
    ''' 结构树：g_Tree（子装结构时 g_SubTree）写入 TreeViewTree（TreeViewSubTree），节点 Tag 为行号；
    ''' 给出 tv 时（自动设计的 TreeViewProd），g_Tree 写入 tv，示例文字不再显示。
    ''' 节点文本为层级路径中其上级节点以下的部分加“&lt;配置&gt;”，所以 FullPath 去掉各级“&lt;配置&gt;\”后即为该行第0列。
    ''' </summary>
    Private Sub SetTree(Optional ByVal tv As TreeView = Nothing)
        Dim Tree(,) As String
        ' A caller-supplied view always gets g_Tree, whatever ShowSubTree says.
        If tv IsNot Nothing Then
            Tree = g_Tree
            Label_ex.Visible = False
        ElseIf ShowSubTree.Checked Then
            Tree = g_SubTree
            tv = TreeViewSubTree
        Else
            Tree = g_Tree
            tv = TreeViewTree
        End If
        Try
            ' The view is cleared before the Nothing test, so a missing tree leaves it empty.
            tv.Nodes.Clear()
            If Tree Is Nothing Then Exit Sub
            ' Nodes are keyed by the row's path without its configuration. A later row with the
            ' same path replaces the earlier node as a parent.
            Dim nodes As New Dictionary(Of String, TreeNode)
            Dim compPath As String, parentPath As String
            Dim parentNode As TreeNode, newNode As TreeNode
            For i As Integer = 0 To UBound(Tree)
                compPath = GetLeftStr(Tree(i, Info_Comp), "<", 1)
                parentPath = compPath
                parentNode = Nothing
                '上级节点：层级路径中最近的已有节点
                Do While parentNode Is Nothing And InStr(parentPath, "\") > 0
                    parentPath = GetLeftStr2(parentPath, "\", 0)
                    If nodes.ContainsKey(parentPath) Then parentNode = nodes(parentPath)
                Loop
                If parentNode Is Nothing Then
                    newNode = tv.Nodes.Add(Tree(i, Info_Comp))
                Else
                    ' Mid removes the parent path and its backslash. With parentPath "Top\A-1" (7
                    ' characters), "Top\A-1\B-1<Default>" becomes "B-1<Default>" from position 9.
                    newNode = parentNode.Nodes.Add(Mid(Tree(i, Info_Comp), Len(parentPath) + 2))
                End If
                ' The tag is the tree row index, which GetSubTree and TreeViewTree_AfterSelect use
                ' to index the array.
                newNode.Tag = i
                nodes(compPath) = newNode
            Next
            tv.ExpandAll()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: SetTree")
        End Try
    End Sub

    ''' <summary>
    ''' 模型状态（DataGridViewFiles2）和属性信息（DataGridViewFiles3）取自 g_Tree（子装结构时 g_SubTree）。
    ''' 属性信息中同一文件同一配置只列一次（第11列为 -1 的行不列）。
    ''' </summary>
    Private Sub SetConfigProp()
        Dim Tree(,) As String
        If ShowSubTree.Checked Then
            Tree = g_SubTree
        Else
            Tree = g_Tree
        End If
        Try
            DataGridViewFiles2.Rows.Clear()
            DataGridViewFiles3.Rows.Clear()
            If Tree Is Nothing Then Exit Sub
            Dim k As Integer
            For i As Integer = 0 To UBound(Tree)
                ' The first cell holds the tree row index, linking each grid row back to its tree
                ' row.
                k = DataGridViewFiles2.Rows.Add(i.ToString)
                DataGridViewFiles2.Rows(k).Cells(1).Value = GetLeftStr(Tree(i, Info_Comp), "<", 1)
                DataGridViewFiles2.Rows(k).Cells(2).Value = Tree(i, Info_Path)
                DataGridViewFiles2.Rows(k).Cells(3).Value = Tree(i, Inst_Info)
                DataGridViewFiles2.Rows(k).Cells(4).Value = Tree(i, Info_Cfg)
                DataGridViewFiles2.Rows(k).Cells(5).Value = IIf(InStr(Tree(i, Info_Note), "压") > 0, "Y", "N")
                DataGridViewFiles2.Rows(k).Cells(7).Value = Tree(i, Info_Note)
                ' Only the property grid skips rows marked -1 in column 11; the status grid lists
                ' every row.
                If Tree(i, 11) <> "-1" Then
                    k = DataGridViewFiles3.Rows.Add(i.ToString)
                    DataGridViewFiles3.Rows(k).Cells(1).Value = Tree(i, Info_Path)
                    DataGridViewFiles3.Rows(k).Cells(2).Value = Tree(i, Info_Cfg)
                    ' Property cells 3 to 6 take tree columns 7 to 10, so cell 5 is column 9, the
                    ' value GetAllDims compares with S_TypeVale.
                    For j As Integer = 3 To 6
                        DataGridViewFiles3.Rows(k).Cells(j).Value = Tree(i, j + 4)
                    Next
                End If
            Next
            DataGridViewFiles2.AllowUserToAddRows = False
            DataGridViewFiles3.AllowUserToAddRows = False
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: SetConfigProp")
        End Try
    End Sub

    ''' <summary>
    ''' 模型的尺寸存入 g_DimList(行, 0..3)：参数说明（尺寸名）、参数全名、数值（按 S_Digits 四舍五入）、
    ''' 参数性质（从动尺寸为 Read-only）。ActiveDoc 为 True 时取当前打开的模型（swModel），否则取 cModel。
    ''' 没有尺寸时 g_DimList 为 Nothing。
    ''' </summary>
    Private Sub CollectDimensions(ByVal ActiveDoc As Boolean, Optional ByVal cModel As ModelDoc2 = Nothing)
        ' g_DimList is reset first. GetAllDims calls this once per model and tests g_DimList, so a
        ' model without dimensions cannot repeat the previous model's rows.
        g_DimList = Nothing
        Try
            ' Reading the active document also replaces swModel.
            If ActiveDoc Then
                swModel = swApp.ActiveDoc
                cModel = swModel
            End If
            If cModel Is Nothing Then Exit Sub
            ' Text that is not a number and an entry of 0 both become 2 digits. With 2 digits a
            ' value of 0.0254 is stored as "0.03".
            Dim DigitsCount As Integer = Val(S_Digits.Text)
            If DigitsCount = 0 Then DigitsCount = 2
            Dim DimList As New List(Of String())
            Dim swFeat As Feature = cModel.FirstFeature
            Dim swDispDim As DisplayDimension
            Dim swDim As Dimension
            ' Every feature is visited, and within it every display dimension, in feature order.
            Do While swFeat IsNot Nothing
                swDispDim = swFeat.GetFirstDisplayDimension
                Do While swDispDim IsNot Nothing
                    swDim = swDispDim.GetDimension2(0)
                    DimList.Add({swDim.Name, swDim.FullName, Math.Round(swDim.Value, DigitsCount).ToString,
                                 IIf(swDim.DrivenState = swDimensionDrivenState_e.swDimensionDriven, "Read-only", "")})
                    swDispDim = swFeat.GetNextDisplayDimension(swDispDim)
                Loop
                swFeat = swFeat.GetNextFeature
            Loop
            If DimList.Count = 0 Then Exit Sub
            ' The list becomes a (row, column) array only after all features are read, so an error
            ' inside the loop leaves g_DimList as Nothing.
            ReDim g_DimList(DimList.Count - 1, 3)
            For i As Integer = 0 To DimList.Count - 1
                For j As Integer = 0 To 3
                    g_DimList(i, j) = DimList(i)(j)
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: CollectDimensions")
        End Try
    End Sub

    ''' <summary>
    ''' 结构树（子装结构时子装树）中每个模型的尺寸，存入 g_TreeList（g_SubTreeList），按（列, 行）：
    ''' 0 标号（树中行号）、1 参数说明、2 参数全名、3 原参数值、4 新参数值（空）、5 参数性质。
    ''' 同文件同配置的重复行（第11列 -1）只取一次；不提取标准件：S_ToolboxType 为 Toolbox 标准件，
    ''' S_NotGetDim 为类型属性等于 S_TypeVale 中某值、或文件名符合其中 &lt;正则表达式&gt; 的模型。
    ''' swModel 须为该树的顶层装配体。
    ''' </summary>
    Private Sub GetAllDims()
        Dim Tree(,) As String
        Dim TreeList(,) As String = Nothing
        Dim n As Integer = 0
        ' The target list is cleared at the start and assigned only at the end, so an early exit
        ' or an error leaves it as Nothing.
        If ShowSubTree.Checked Then
            Tree = g_SubTree
            g_SubTreeList = Nothing
        Else
            Tree = g_Tree
            g_TreeList = Nothing
        End If
        Try
            If Tree Is Nothing Then Exit Sub
            ' swModel is not refreshed here and must already be the top assembly. The name matches
            ' only when row 0's Info_Path holds the upper-case file name.
            If GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper <> Tree(0, Info_Path) Then
                msgStr = "请先关闭无关文件，激活匹配的总成文件窗口。"
                msgStr = GetLanguage(msgStr, "MSG001055")
                MsgBox(msgStr)
                Exit Sub
            End If
            '组件按层级路径（不含顶层名）查找
            Dim Comps As New Dictionary(Of String, Object)
            swAssembly = swModel
            ' GetComponents(False) returns components at every level. Their Name2 paths use "/",
            ' which is turned into "\" and upper-cased to match the tree paths.
            For Each comp As Object In swAssembly.GetComponents(False)
                Comps(Replace(comp.Name2, "/", "\").ToUpper) = comp
            Next
            Dim TypeVale() As String = Split(S_TypeVale.Text, "/")
            Dim compPath As String
            Dim cModel As ModelDoc2
            Dim StdPart As Boolean
            DimsProgressBar4.Maximum = UBound(Tree) + 1
            For i As Integer = 0 To UBound(Tree)
                DimsProgressBar4.Value = i + 1
                ' The configuration and the top-level name are dropped and the rest is
                ' upper-cased, so "Top\Sub-1\Part-1<Default>" looks up "SUB-1\PART-1".
                compPath = GetRightStr(GetLeftStr(Tree(i, Info_Comp), "<", 1), "\", 0).ToUpper
                cModel = Nothing
                ' Row 0 is the top assembly itself and is not among its components.
                If i = 0 Then
                    cModel = swModel
                ElseIf Comps.ContainsKey(compPath) Then
                    cModel = Comps(compPath).GetModelDoc2
                End If
                StdPart = S_ToolboxType.Checked And InStr(Tree(i, Info_Note), "标") > 0
                If S_NotGetDim.Checked Then
                    ' Each "/"-separated entry either equals tree column 9 or, when written as
                    ' "<pattern>", is matched against the file path ignoring case. Empty entries
                    ' are skipped.
                    For Each t As String In TypeVale
                        If t <> "" AndAlso (t = Tree(i, 9) OrElse (Strings.Left(t, 1) = "<" AndAlso Regex.IsMatch(Tree(i, Info_Path), GetStrIn2Sign(t, "<", ">"), RegexOptions.IgnoreCase))) Then StdPart = True
                    Next
                End If
                If cModel IsNot Nothing And Tree(i, 11) <> "-1" And Not StdPart Then
                    Call CollectDimensions(False, cModel)
                    If g_DimList IsNot Nothing Then
                        For r As Integer = 0 To UBound(g_DimList)
                            ' ReDim Preserve can grow only the last dimension, so each dimension
                            ' becomes a column n of six fields, read back as tempList(field, n).
                            ReDim Preserve TreeList(5, n)
                            TreeList(0, n) = i.ToString
                            TreeList(1, n) = g_DimList(r, 0)
                            TreeList(2, n) = g_DimList(r, 1)
                            TreeList(3, n) = g_DimList(r, 2)
                            TreeList(4, n) = ""
                            TreeList(5, n) = g_DimList(r, 3)
                            n = n + 1
                        Next
                    End If
                End If
            Next
            If ShowSubTree.Checked Then
                g_SubTreeList = TreeList
            Else
                g_TreeList = TreeList
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: GetAllDims")
        End Try
    End Sub

#End Region

#Region "结构树及列表显示"

    ''' <summary>
    ''' 子装结构：结构树页及各列表（状态、属性、尺寸、图纸）在总装与子装之间切换。读取过参数文件的树显示读取的状态和属性。
    ''' </summary>
    Private Sub ShowSubTree_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowSubTree.CheckedChanged
        Try
            Dim tempList(,) As String
            ' Each view switches the tab, the grids and the drawing list together; trees loaded
            ' from a parameter file refill the grids through SetConfigPropFromExcel.
            If ShowSubTree.Checked Then
                TabControlTree.SelectedTab = TabPageSubTree
                tempList = g_SubTreeList
                If g_SubTreeRead Is Nothing Then SetConfigProp() Else SetConfigPropFromExcel()
            Else
                TabControlTree.SelectedTab = TabPageTree
                tempList = g_TreeList
                If g_TreeRead Is Nothing Then SetConfigProp() Else SetConfigPropFromExcel()
            End If
            WriteAllDrw()
            ' When comparison results exist, WriteAllDims replaces the raw list and the filter
            ' below is skipped.
            If (ShowSubTree.Checked And g_NewSubList IsNot Nothing) Or (Not ShowSubTree.Checked And g_NewList IsNot Nothing) Then
                WriteAllDims()
                Exit Sub
            End If
            DataGridViewFiles4.Rows.Clear()
            If tempList Is Nothing Then Exit Sub
            Dim k As Integer
            For i As Integer = 0 To UBound(tempList, 2)
                ' A non-empty S_YesDim keeps only names that start with it and overrides S_NoDim.
                ' For example, "D" keeps "D1@Sketch1" and drops "Length". With both boxes empty
                ' and S_GetAllDim unchecked, no row is shown.
                If S_GetAllDim.Checked Or (S_YesDim.Text <> "" And S_YesDim.Text = Strings.Left(tempList(1, i), Len(S_YesDim.Text))) Or
                   (S_YesDim.Text = "" And S_NoDim.Text <> "" And S_NoDim.Text <> Strings.Left(tempList(1, i), Len(S_NoDim.Text))) Then
                    k = DataGridViewFiles4.Rows.Add(tempList(0, i))
                    For j As Integer = 1 To 5
                        DataGridViewFiles4.Rows(k).Cells(j).Value = tempList(j, i)
                    Next
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: ShowSubTree")
        End Try
    End Sub

    ''' <summary>
    ''' 只显示新值：有尺寸对比结果（g_NewList / g_NewSubList）时重写尺寸列表。
    ''' </summary>
    Private Sub ShowNewDim_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowNewDim.CheckedChanged
        ' Without comparison results for the shown tree, toggling does nothing.
        If (ShowSubTree.Checked And g_NewSubList IsNot Nothing) Or (Not ShowSubTree.Checked And g_NewList IsNot Nothing) Then WriteAllDims()
    End Sub

    ''' <summary>
    ''' 结构树中选中的模型：文件名、配置、名称属性和状态标记显示在列表上方。
    ''' </summary>
    Private Sub TreeViewTree_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeViewTree.AfterSelect, TreeViewSubTree.AfterSelect
        Dim Tree(,) As String = g_Tree
        ' One handler serves both views, and the sender decides which array the tag indexes.
        If sender Is TreeViewSubTree Then Tree = g_SubTree
        ' The tag is compared with the array bound only when a tree and a tag exist, which keeps a
        ' node from a replaced, shorter array from indexing past its end.
        If Tree Is Nothing OrElse e.Node.Tag Is Nothing OrElse e.Node.Tag > UBound(Tree) Then Exit Sub
        DocName.Text = Tree(e.Node.Tag, Info_Path)
        ConfigName.Text = Tree(e.Node.Tag, Info_Cfg)
        PropName.Text = Tree(e.Node.Tag, 7)
        Status.Text = Tree(e.Node.Tag, Info_Note)
    End Sub

#End Region

End Class
