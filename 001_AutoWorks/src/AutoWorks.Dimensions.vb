' Drives dimension extraction between this form and the open SolidWorks session, then shows the
' results in grids for single models, whole trees and drawings. The ShowSubTree check box chooses
' which set of global arrays every routine reads: the sub-tree arrays or the full-tree ones.
' GetDim_Click makes the active SolidWorks document agree with the tree selection, reads four
' custom properties and lists the dimensions that CollectDimensions leaves in g_DimList.
' btnGetAllDims_Click builds the tree on first use, runs GetAllDims and lists g_TreeList or
' g_SubTreeList; WriteAllDims and WriteAllDrw redisplay stored comparison and drawing arrays. The
' context-menu handlers write status into row DrwIndex of both DataGridViewFiles5 and
' DataGridViewProd5, so both grids must keep the same row order.
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Drawing.Drawing2D
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swdocumentmgr
Imports SolidWorks.Interop.swconst
Imports System.ComponentModel
Imports System.Text.RegularExpressions


Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form


#Region "获取模型尺寸"

    ''' <summary>
    ''' Decides which model to read, possibly closing or opening documents, and then fills grid 3
    ''' with one property row and grid 4 with the filtered dimensions. Whether the property row is
    ''' refreshed depends on g_Current, which only some paths set.
    ''' </summary>
    Private Sub GetDim_Click()
        Try
            ' 当前打开的模型
            Dim thisModel As String = ""
            Dim selNode As String

            ' 取消树节点的选择
            Dim selIndex As Integer = -1
            ' 从树节点获取的模型
            Dim selectPart As String = ""

            Dim tv As TreeView
            Dim tree(,) As String

            ' Both the tree view and the matching array must come from the same mode, because node
            ' paths are looked up in that array's Info_Comp column.
            If ShowSubTree.Checked = True Then
                tv = TreeViewSubTree
                tree = g_SubTree
            Else
                tv = TreeViewTree
                tree = g_Tree
            End If

            ' swModel must already hold a document: if it is Nothing this call throws, and the
            ' Catch shows the message.
            thisModel = GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper()
            If tv.Nodes.Count > 0 Then
                ' When nodes exist but the array is Nothing, the handler stops without a message
                ' or any grid change.
                If tree Is Nothing Then
                    Exit Sub
                End If

                ' 选中的节点不为空
                If tv.SelectedNode IsNot Nothing Then
                    selNode = tv.SelectedNode.FullPath
                    ' Lazily strips each "<...>" tag that is followed by a backslash, so
                    ' "A<1>\B<2>\C<3>" becomes "A\B\C<3>"; the last segment keeps its tag for the
                    ' lookup below.
                    selNode = Regex.Replace(selNode, "<.*?>\\", "\")
                    ' selectPart is the cleaned path cut at the remaining "<", which removes the
                    ' final tag; it is used to select the component in SolidWorks.
                    selectPart = GetLeftStr(selNode, "<", 1)
                    ' 0.  获取文件所对应的配置信息  得到 文件在树中对应的行
                    For i As Integer = 0 To UBound(tree)
                        ' The full tagged path must match exactly; if no row matches, selIndex
                        ' stays -1 and ConfigName is not changed.
                        If selNode = tree(i, Info_Comp) Then
                            ConfigName.Text = tree(i, Info_Cfg)
                            ' 得到当前树节点的文件选择号
                            selIndex = i
                            Exit For
                        End If
                    Next
                    ' 如果树上选定的文件与现在SW 中打开的不是一个文件
                    If GetLeftStr2(thisModel, ".", 0) <> GetLeftStr2(GetRightStr2(selectPart, "\", 0), "-", 0).ToUpper() Then
                        ' This document
                        If thisModel = GetLeftStr(tv.Nodes(0).Text, "<", 1) & ".SLDASM" Then
                            ' 如果SW 中打开的文件 = 组件 则认为操作的是组件里的零件
                            g_thisDoc = selectPart
                            ' Backslashes become slashes before DocNameString builds the name that
                            ' SelectByID2 needs for a "COMPONENT" selection; OpenCompFile then
                            ' opens whatever that selection picked.
                            g_thisDoc = Replace(g_thisDoc, "\", "/")
                            g_thisDoc = DocNameString(g_thisDoc)
                            swModel.Extension.SelectByID2(g_thisDoc, "COMPONENT", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                            swModel.OpenCompFile
                        Else
                            msgStr = "当前打开的模型与左侧结构树中选中模型不同，请选择操作：" & vbCrLf &
                                     "选择【是】，自动关闭所有无关模型，打开并提取选中模型尺寸信息。" & vbCrLf &
                                     "选择【否】，直接提取当前模型尺寸信息。" & vbCrLf &
                                     "选择【取消】，不进行任何操作。"
                            msgStr = GetLanguage(msgStr, "MSG001120")
                            ' Yes closes documents until the selection or the assembly is active,
                            ' No keeps the active model, and Cancel leaves everything unchanged.
                            Select Case MsgBox(msgStr, MsgBoxStyle.YesNoCancel)
                                Case MsgBoxResult.Yes
                                    ' Each pass closes the active document and re-reads ActiveDoc,
                                    ' so the loop walks back through open windows until it reaches
                                    ' the selected part or g_AsmFile. If no document is left, it
                                    ' stops with a message.
                                    Do While GetLeftStr2(thisModel, ".", 0) <> GetLeftStr2(GetRightStr2(selectPart, "\", 0), "-", 0).ToUpper() And thisModel <> g_AsmFile
                                        swApp.CloseDoc(thisModel)
                                        swModel = swApp.ActiveDoc
                                        If swModel Is Nothing Then
                                            msgStr = "请先在SOLIDWORKS中打开模型。"
                                            msgStr = GetLanguage(msgStr, "MSG001053")
                                            MsgBox(msgStr, MsgBoxStyle.OkOnly)
                                            Exit Sub
                                        End If
                                        thisModel = GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper()
                                    Loop

                                    ' In sub-tree mode the selection path is relative to the
                                    ' sub-assembly, so when the top assembly is active, that
                                    ' sub-assembly (g_subFullPath, cleaned the same way) is opened
                                    ' first.
                                    If ShowSubTree.Checked = True Then
                                        If thisModel = g_AsmFile Then
                                            Dim subDoc As String = g_subFullPath
                                            subDoc = Regex.Replace(subDoc, "<.*?>\\", "\")
                                            subDoc = GetLeftStr(subDoc, "<", 1)
                                            g_thisDoc = subDoc
                                            ' This document
                                            g_thisDoc = Replace(g_thisDoc, "\", "/")
                                            g_thisDoc = DocNameString(g_thisDoc)
                                            swModel.Extension.SelectByID2(g_thisDoc, "COMPONENT", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                                            swModel.OpenCompFile
                                            ' swModel is refreshed so the next SelectByID2 runs
                                            ' inside the sub-assembly and not the top assembly.
                                            swModel = swApp.ActiveDoc
                                        End If
                                    End If

                                    ' This document
                                    g_thisDoc = selectPart
                                    g_thisDoc = Replace(g_thisDoc, "\", "/")
                                    g_thisDoc = DocNameString(g_thisDoc)
                                    swModel.Extension.SelectByID2(g_thisDoc, "COMPONENT", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                                    swModel.OpenCompFile
                                    ' g_Current False skips the property block below, so grid 3
                                    ' keeps its previous contents on this path.
                                    g_Current = False
                                Case MsgBoxResult.No
                                    ' "No" works on whatever is active now, which may differ from
                                    ' swModel if the user switched windows.
                                    swModel = swApp.ActiveDoc
                                    If swModel Is Nothing Then
                                        msgStr = "请先在SOLIDWORKS中打开模型。"
                                        msgStr = GetLanguage(msgStr, "MSG001053")
                                        MsgBox(msgStr, MsgBoxStyle.OkOnly)
                                        Exit Sub
                                    End If
                                    g_Current = True
                                Case Else
                                    Exit Sub
                            End Select
                        End If
                    End If
                End If
            Else
                ' With an empty tree there is nothing to reconcile, so the active model is always
                ' treated as current.
                g_Current = True
            End If

            If g_Current Then
                ' 自定义属性
                Dim swCustProp As CustomPropertyManager
                Dim swCfgMgr As SolidWorks.Interop.sldworks.ConfigurationManager
                Dim cfgName As String
                Dim strval As String = ""
                Dim strVal0 As String = ""

                ' The four text boxes hold property field names, not values; each value is
                ' resolved into the matching *Val variable.
                Dim NoStr As String = S_Number.Text
                Dim NaStr As String = S_Name.Text
                Dim TyStr As String = S_Type.Text
                Dim MAStr As String = S_Material.Text
                Dim NoVal As String = ""
                Dim NaVal As String = ""
                Dim TyVal As String = ""
                Dim MAVal As String = ""
                ' The current model has no tree row, so each dimension row added to grid 4 gets
                ' "-1" in its first cell.
                selIndex = -1

                ' This document
                swCfgMgr = swModel.ConfigurationManager
                ' Properties are read first from the active configuration's manager, then from the
                ' document-level manager passed "".
                cfgName = swCfgMgr.ActiveConfiguration.Name
                swCustProp = swModel.Extension.CustomPropertyManager(cfgName)
                ' Get2 puts the raw text in its second argument and the evaluated text in its
                ' third; only the evaluated text (NaVal and the others) is kept.
                swCustProp.Get2(NaStr, strval, NaVal)     ' 名称
                swCustProp.Get2(NoStr, strval0, NoVal)     ' 图号
                swCustProp.Get2(TyStr, strval0, TyVal)     ' 规格
                swCustProp.Get2(MAStr, strval0, MAVal)     ' 材料
                ' Global 属性
                If NaVal = "" Then
                    swCustProp = swModel.Extension.CustomPropertyManager("")
                    swCustProp.Get2(NaStr, strval, NaVal)     ' 名称
                End If
                If NoVal = "" Then
                    swCustProp = swModel.Extension.CustomPropertyManager("")
                    swCustProp.Get2(NoStr, strval0, NoVal)     ' 图号
                End If
                If TyVal = "" Then
                    swCustProp = swModel.Extension.CustomPropertyManager("")
                    swCustProp.Get2(TyStr, strval0, TyVal)     ' 规格
                End If
                If MAVal = "" Then
                    swCustProp = swModel.Extension.CustomPropertyManager("")
                    swCustProp.Get2(MAStr, strval0, MAVal)     ' 材料
                End If

                ' These globals record which document, configuration and name field the shown
                ' property row belongs to, for use elsewhere in the class.
                g_CurrentDoc = swModel.GetPathName
                g_CurrentDocCfg = cfgName
                g_CurrentDocPropName = NaStr

                ' Grid 3 is reduced to a single row, tagged "-1" like the dimension rows, with the
                ' file, configuration and four property values in cells 1 to 6.
                DataGridViewFiles3.Rows.Clear()
                DataGridViewFiles3.Rows.Add("-1")
                DataGridViewFiles3.Rows(0).Cells(1).Value = thisModel
                DataGridViewFiles3.Rows(0).Cells(2).Value = cfgName
                DataGridViewFiles3.Rows(0).Cells(3).Value = NaVal
                DataGridViewFiles3.Rows(0).Cells(4).Value = NoVal
                DataGridViewFiles3.Rows(0).Cells(5).Value = TyVal
                DataGridViewFiles3.Rows(0).Cells(6).Value = MAVal

                ConfigName.Text = cfgName
            End If

            ' 将模型中尺寸信息存入数组中
            Call CollectDimensions(True)

            Dim GetDim As Boolean = False
            Dim k As Integer
            ' 将获取到的模型尺寸信息放置到UI中
            DataGridViewFiles4.Rows.Clear()
            ' g_DimList is row-major: index i is the dimension and columns 0 to 3 are its fields.
            If g_DimList IsNot Nothing Then
                For i As Integer = 0 To UBound(g_DimList)
                    GetDim = False
                    ' 如果选中了“追溯所有层级”
                    If S_GetAllDim.Checked Then
                        GetDim = True
                    Else
                        If S_YesDim.Text <> "" Then
                            ' Prefix test: with S_YesDim "D1", "D1@Sketch1" passes; "D" fails
                            ' because Left("D", 2) gives "D". If both boxes are empty and the
                            ' all-levels option is off, no row passes.
                            If S_YesDim.Text = Strings.Left(g_DimList(i, 0), Len(S_YesDim.Text)) Then
                                GetDim = True
                            End If
                        ElseIf S_NoDim.Text <> "" Then
                            If S_NoDim.Text <> Strings.Left(g_DimList(i, 0), Len(S_NoDim.Text)) Then
                                GetDim = True
                            End If
                        End If
                    End If

                    If GetDim Then
                        ' The first cell holds the tree row index found above, or -1 when the
                        ' current model was read directly.
                        DataGridViewFiles4.Rows.Add(selIndex.ToString())
                        k = DataGridViewFiles4.Rows.Count - 1
                        DataGridViewFiles4.Rows(k).Cells(1).Value = g_DimList(i, 0)
                        DataGridViewFiles4.Rows(k).Cells(2).Value = g_DimList(i, 1)
                        DataGridViewFiles4.Rows(k).Cells(3).Value = g_DimList(i, 2)
                        ' Column 3 goes to cell 5, so cell 4 is left empty for dimension rows from
                        ' a single model.
                        DataGridViewFiles4.Rows(k).Cells(5).Value = g_DimList(i, 3)
                    End If
                Next
            Else
                msgStr = "选中的模型没有可供提取的尺寸信息。"
                msgStr = GetLanguage(msgStr, "MSG001121")
                MsgBox(msgStr)
            End If

            DataGridViewFiles4.AllowUserToAddRows = False

        Catch xE As Exception
            MsgBox(xE.Message & vbCrLf & "Err: GetDim")
        End Try
    End Sub

    ''' <summary>
    ''' Requires edition flag 3 and an open document. It builds the tree if none exists yet,
    ''' extracts dimensions for every model, lists them and reports counts and elapsed seconds.
    ''' </summary>
    Private Sub btnGetAllDims_Click()
        Try
            ' 考察功能授权
            If G_RegEdition(3) = False Then
                G_SksInfo = "当前版本不支持管理功能。"
                G_SksInfo = GetLanguage(G_SksInfo, "MSG001148")
                Dim editionForm As New MelvoViaSoft()
                editionForm.ShowDialog()
                Exit Sub
            End If

            swModel = swApp.ActiveDoc
            If swModel Is Nothing Then
                msgStr = "请先在SOLIDWORKS中打开模型。"
                msgStr = GetLanguage(msgStr, "MSG001053")
                MsgBox(msgStr, MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            ' The tree is built only when TreeViewTree is empty; later calls reuse the existing
            ' tree and arrays.
            If TreeViewTree.Nodes.Count = 0 Then
                g_asmPath = swModel.GetPathName()
                ' g_asmPath becomes the part of the active document's path that GetLeftStr2
                ' returns for "\", plus a trailing "\".
                g_asmPath = GetLeftStr2(g_asmPath, "\", 0) + "\"
                g_Top = False
                g_Sub = False

                ShowSubTree.Enabled = False
                ' Forcing full-tree mode here means the selection below reads g_TreeList and
                ' g_Tree.
                ShowSubTree.Checked = False
                TabControlTree.SelectedTab = TabPageTree

                BarGetTree.Visible = True
                ' 获取当前模型的结构树第一层
                Call GetAsmAllComponents()
                BarGetTree.Visible = False

                Call SetTree()

                '设置列表中的配置信息
                Call SetConfigProp()

                ' Cached dimension, comparison and read-back arrays are cleared so nothing from a
                ' previous model is shown with the new tree.
                g_TreeList = Nothing
                g_SubTreeList = Nothing

                If DataGridViewFiles2.Rows.Count = 0 Then
                Else
                    DataGridViewFiles2.Rows(0).Cells(4).ReadOnly = True
                    DataGridViewFiles2.Rows(0).Cells(5).ReadOnly = True
                End If

                g_NewList = Nothing
                g_NewSubList = Nothing

                g_TreeRead = Nothing
                g_SubTreeRead = Nothing

                DataGridViewFiles4.Rows.Clear()
            End If

            DataGridViewFiles4.Rows.Clear()

            ' 获取开始时间
            Dim bTime As Date = Format(Now, "yyyy/MM/dd HH:mm:ss")

            DimsProgressBar4.Visible = True

            ' 获取所有尺寸
            Call GetAllDims()

            Dim tempList As String(,)
            Dim treeList As String(,)
            ' The comparison list for the shown tree is cleared, so WriteAllDims shows nothing for
            ' it until a new comparison fills it again.
            If ShowSubTree.Checked = True Then
                g_NewSubList = Nothing
                tempList = g_SubTreeList
                treeList = g_SubTree
            Else
                g_NewList = Nothing
                tempList = g_TreeList
                treeList = g_Tree
            End If

            ' A Nothing list means no dimensions were found; the progress bar is hidden and no
            ' summary is shown.
            If tempList Is Nothing Then
                DimsProgressBar4.Visible = False
                Exit Sub
            End If

            Dim k As Integer = 0
            Dim GetDim As Boolean = False
            ' 将获取到的模型尺寸信息放置到UI中
            DataGridViewFiles4.Rows.Clear()
            ' Unlike g_DimList, this list is column-major: the second index is the dimension and
            ' the first index (0 to 5) is the field, so field 1 holds the name used by the prefix
            ' filter.
            For i As Integer = 0 To UBound(tempList, 2)
                GetDim = False
                ' 如果选中了“追溯所有层级”
                If S_GetAllDim.Checked Then
                    GetDim = True
                Else
                    If S_YesDim.Text <> "" Then
                        If S_YesDim.Text = Strings.Left(tempList(1, i), Len(S_YesDim.Text)) Then
                            GetDim = True
                        End If
                    ElseIf S_NoDim.Text <> "" Then
                        If S_NoDim.Text <> Strings.Left(tempList(1, i), Len(S_NoDim.Text)) Then
                            GetDim = True
                        End If
                    End If
                End If

                If GetDim Then
                    ' Field 0 becomes the row's first cell and fields 1 to 5 fill cells 1 to 5.
                    DataGridViewFiles4.Rows.Add(tempList(0, i))
                    k = DataGridViewFiles4.Rows.Count - 1
                    For j = 1 To 5
                        DataGridViewFiles4.Rows(k).Cells(j).Value = tempList(j, i)
                    Next
                End If
            Next

            DimsProgressBar4.Visible = False

            '获取当前时间
            Dim cTime As Date = Format(Now, "yyyy/MM/dd HH:mm:ss")
            Dim xTime As Long
            ' The model count is the number of rows in the tree array, and the dimension count is
            ' the number of rows in grid 4.
            xTime = DateDiff("s", bTime, cTime)
            msgStr = "尺寸提取情况：" & "检查了" &
                "[" & CStr(UBound(treeList) + 1) & "]个模型，" & vbCrLf & "提取到" &
                "[" & CStr(DataGridViewFiles4.Rows.Count) & "]个尺寸，" & vbCrLf & "共耗时：" & "[" & xTime & "]S。"
            msgStr = GetLanguage(msgStr, "MSG001122")
            ' The placeholders are filled only if GetLanguage returns text that contains them; the
            ' built-in text already includes the numbers.
            msgStr = Replace(msgStr, "$#1#$", UBound(treeList) + 1)
            msgStr = Replace(msgStr, "$#2#$", DataGridViewFiles4.Rows.Count)
            msgStr = Replace(msgStr, "$#3#$", xTime)
            MsgBox(msgStr)
        Catch err As Exception
            ' The bar is hidden here as well, so a failure in GetAllDims or while filling the grid
            ' does not leave it showing.
            DimsProgressBar4.Visible = False
            MsgBox(err.Message & vbCrLf & "Err: btnGetAllDims")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the stored comparison list for the current mode in grid 4 and, in full-tree mode only,
    ''' copies the same rows into DataGridViewProd4. Both grids are cleared even when there is
    ''' nothing to show.
    ''' </summary>
    Private Sub WriteAllDims()
        DataGridViewFiles4.Rows.Clear()

        DataGridViewProd4.Rows.Clear()

        Dim tempList As String(,)
        Dim treeList As String(,)
        If ShowSubTree.Checked = True Then
            ' These lists are row-major (dimension i, field j), unlike g_TreeList.
            tempList = g_NewSubList
            treeList = g_SubTreeRead
        Else
            tempList = g_NewList
            treeList = g_TreeRead
        End If

        If tempList Is Nothing Then
            Exit Sub
        End If

        Dim k As Integer = 0
        Dim GetDim As Boolean = False
        If tempList IsNot Nothing Then
            For i As Integer = 0 To UBound(tempList)
                GetDim = False
                ' 如果选中了“追溯所有层级”
                If S_GetAllDim.Checked Then
                    GetDim = True
                Else
                    If S_YesDim.Text <> "" Then
                        If S_YesDim.Text = Strings.Left(tempList(i, 1), Len(S_YesDim.Text)) Then
                            GetDim = True
                        End If
                    ElseIf S_NoDim.Text <> "" Then
                        If S_NoDim.Text <> Strings.Left(tempList(i, 1), Len(S_NoDim.Text)) Then
                            GetDim = True
                        End If
                    End If
                End If
                ' 如果选中尺寸对比
                If ShowNewDim.Checked Then
                    ' 如果没有尺寸对比结果，跳过
                    If tempList(i, 4) = "" Then
                        ' Column 4 holds the comparison result; with ShowNewDim checked, rows
                        ' without one are dropped even when they passed the prefix filter.
                        GetDim = False
                    End If
                End If

                If GetDim Then
                    DataGridViewFiles4.Rows.Add(tempList(i, 0))
                    k = DataGridViewFiles4.Rows.Count - 1
                    For j = 1 To 5
                        DataGridViewFiles4.Rows(k).Cells(j).Value = tempList(i, j)
                    Next

                    ' DataGridViewProd4 mirrors grid 4 only for the full tree; in sub-tree mode it
                    ' stays empty after the clear above.
                    If ShowSubTree.Checked = False Then
                        DataGridViewProd4.Rows.Add(tempList(i, 0))
                        k = DataGridViewProd4.Rows.Count - 1
                        For j = 1 To 5
                            DataGridViewProd4.Rows(k).Cells(j).Value = tempList(i, j)
                        Next
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies every column of the current mode's drawing array into grid 5; a Nothing array leaves
    ''' the grid empty.
    ''' </summary>
    Private Sub WriteAllDrw()
        DataGridViewFiles5.Rows.Clear()

        Dim tempDrw As String(,)
        If ShowSubTree.Checked = True Then
            tempDrw = g_SubTreeDrw
        Else
            tempDrw = g_TreeDrw
        End If

        If tempDrw Is Nothing Then
            Exit Sub
        End If

        ' The grid was cleared first, so grid row i is array row i, which the Rows(i) lookup
        ' relies on.
        For i As Integer = 0 To UBound(tempDrw)
            DataGridViewFiles5.Rows.Add(tempDrw(i, 0))
            For k As Integer = 1 To UBound(tempDrw, 2)
                DataGridViewFiles5.Rows(i).Cells(k).Value = tempDrw(i, k)
            Next
        Next
        DataGridViewFiles5.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Loads the tree rows into DataGridViewFiles2 and the property rows into DataGridViewFiles3.
    ''' If tempList is Nothing, UBound throws after grid 2 is cleared, and the exception is
    ''' shown.
    ''' </summary>
    Private Sub SetConfigPropFromExcel()
        Try
            Dim tempList As String(,)
            Dim treeList As String(,)
            Dim proList As String(,)

            If ShowSubTree.Checked = True Then
                tempList = g_SubTreeRead
                proList = g_SubPropRead
                treeList = g_SubTreeList
            Else
                tempList = g_TreeRead
                proList = g_PropRead
                treeList = g_TreeList
            End If

            DataGridViewFiles2.Rows.Clear()
            ' tempList is Nothing when nothing was read back, and UBound then throws into the
            ' Catch below.
            For i As Integer = 0 To UBound(tempList)
                DataGridViewFiles2.Rows.Add(tempList(i, 0))
                For j = 1 To 6
                    DataGridViewFiles2.Rows(i).Cells(j).Value = tempList(i, j)
                Next
            Next

            DataGridViewFiles2.AllowUserToAddRows = False

            DataGridViewFiles3.Rows.Clear()
            For i As Integer = 0 To UBound(proList)
                ' Rows marked "#" in column 2 are not shown. Columns 0, 2, 4, 7, 8, 9 and 10 map to
                ' cells 0 to 6.
                If proList(i, 2) <> "#" Then
                    ' Rows marked "#" are skipped, so the grid index can differ from i; the index
                    ' returned by Add is used for that reason.
                    Dim rowIndex As Integer = DataGridViewFiles3.Rows.Add(proList(i, 0))
                    DataGridViewFiles3.Rows(rowIndex).Cells(1).Value = proList(i, 2)
                    DataGridViewFiles3.Rows(rowIndex).Cells(2).Value = proList(i, 4)
                    For j = 3 To 6
                        DataGridViewFiles3.Rows(rowIndex).Cells(j).Value = proList(i, j + 4)
                    Next
                End If
            Next

            DataGridViewFiles3.AllowUserToAddRows = False

        Catch err As Exception
            MsgBox(err.Message & vbCrLf & "Err: SetConfigPropFromExcel")
        End Try
    End Sub

#End Region

#Region "设置列表中的配置信息"
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' Only a non-empty result replaces the text box, so an empty return keeps the previous
        ' path.
        Dim str As String = BrowseExcel("xlsx")
        If str <> "" Then
            txtBorwse.Text = str
        End If
    End Sub
#End Region

#Region "生成设置"

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Try
            Dim DrwState As String
            DrwState = GetLanguage("3-已打开", "STR001012")
            Dim DrwIndex As Integer
            ' With no current cell this throws, and the Catch shows the message; the path is read
            ' from cell 2 of the selected row.
            DrwIndex = DataGridViewFiles5.CurrentCell.RowIndex
            Dim sFilePath As String = DataGridViewFiles5.Rows(DrwIndex).Cells(2).Value

            Dim spec As DocumentSpecification
            spec = swApp.GetOpenDocSpec(sFilePath)
            Dim drwModel As ModelDoc2 = swApp.OpenDoc7(spec)
            ' The status is written only when the drawing opened; otherwise swModel keeps its
            ' document.
            If drwModel Is Nothing Then Exit Sub
            swModel = drwModel
            DataGridViewFiles5.Rows(DrwIndex).Cells(4).Value = DrwState
            ' The same row index is written in DataGridViewProd5, which works only while both
            ' grids list the drawings in the same order; if it fails, grid 5 has already been
            ' updated when the error appears.
            DataGridViewProd5.Rows(DrwIndex).Cells(4).Value = DrwState
        Catch err As Exception
            MsgBox(err.Message & vbCrLf & "Err: ToolStripMenuItem1")
        End Try
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Try
            Dim DrwIndex As Integer
            DrwIndex = DataGridViewFiles5.CurrentCell.RowIndex
            Dim DrwState As String
            DrwState = GetLanguage("5-已更新", "STR001014")
            DataGridViewFiles5.Rows(DrwIndex).Cells(4).Value = DrwState
            DataGridViewProd5.Rows(DrwIndex).Cells(4).Value = DrwState

            ' Any failure here, such as no current cell, is swallowed by the empty Catch without a
            ' message.
            DataGridViewProd5.Rows(DrwIndex).Cells(4).Style.BackColor = Color.MintCream
            DataGridViewFiles5.Rows(DrwIndex).Cells(4).Style.BackColor = Color.MintCream
        Catch err As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' The context menu only forwards to RebuildDrw; this handler does no state changes of its
        ' own.
        Call RebuildDrw()
    End Sub

    ''' <summary>
    ''' Same as ToolStripMenuItem1_Click, but the row and path are taken from DataGridViewProd5, and
    ''' grid 5 is updated at that same index.
    ''' </summary>
    Private Sub ToolStripMenuItemM1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemM1.Click
        Try
            Dim DrwState As String
            DrwState = GetLanguage("3-已打开", "STR001012")
            Dim DrwIndex As Integer
            DrwIndex = DataGridViewProd5.CurrentCell.RowIndex
            Dim sFilePath As String = DataGridViewProd5.Rows(DrwIndex).Cells(2).Value

            Dim spec As DocumentSpecification
            spec = swApp.GetOpenDocSpec(sFilePath)
            Dim drwModel As ModelDoc2 = swApp.OpenDoc7(spec)
            If drwModel Is Nothing Then Exit Sub
            swModel = drwModel
            DataGridViewFiles5.Rows(DrwIndex).Cells(4).Value = DrwState
            DataGridViewProd5.Rows(DrwIndex).Cells(4).Value = DrwState
        Catch err As Exception
            MsgBox(err.Message & vbCrLf & "Err: ToolStripMenuItemM1")
        End Try
    End Sub

    Private Sub ToolStripMenuItemM2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemM2.Click
        Try
            Dim DrwIndex As Integer
            ' Same as ToolStripMenuItem2_Click, with the row index taken from DataGridViewProd5.
            DrwIndex = DataGridViewProd5.CurrentCell.RowIndex
            Dim DrwState As String
            DrwState = GetLanguage("5-已更新", "STR001014")
            DataGridViewFiles5.Rows(DrwIndex).Cells(4).Value = DrwState
            DataGridViewProd5.Rows(DrwIndex).Cells(4).Value = DrwState

            DataGridViewProd5.Rows(DrwIndex).Cells(4).Style.BackColor = Color.MintCream
            DataGridViewFiles5.Rows(DrwIndex).Cells(4).Style.BackColor = Color.MintCream
        Catch err As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItemM3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemM3.Click
        Call RebuildDrw()
    End Sub


#End Region

End Class
