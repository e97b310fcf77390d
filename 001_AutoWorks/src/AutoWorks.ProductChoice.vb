Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "产品选型"

    '产品大类：列出所属的产品类型
    Private Sub ComboBoxProd1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxProd1.SelectedIndexChanged
        If ComboBoxProd1.SelectedIndex < 0 Then Exit Sub
        ShowPic(ProductPic, g_ProdPath & "\" & g_Prod1(ComboBoxProd1.SelectedIndex, 2))
        ' GetSubProd keeps the type rows whose ID, with its last "-" segment removed, equals the
        ' category ID. For example, category "01" picks "01-01" and "01-02" but not "02-01".
        ' Nothing means the category has no types.
        g_Prod12 = GetSubProd(g_Prod2, g_Prod1(ComboBoxProd1.SelectedIndex, 0))
        ' The model table is cleared along with the lists, so no model rows from the previous
        ' category remain while the new type is not yet chosen.
        g_Prod23 = Nothing
        ComboBoxProd2.Items.Clear()
        ComboBoxProd3.Items.Clear()
        If g_Prod12 Is Nothing Then Exit Sub
        For i As Integer = 0 To UBound(g_Prod12)
            ComboBoxProd2.Items.Add(g_Prod12(i, 1))
        Next
        ' Setting the index raises ComboBoxProd2_SelectedIndexChanged, so choosing a category
        ' cascades down to the first type and then to its first model.
        ComboBoxProd2.SelectedIndex = 0
    End Sub

    '产品类型：列出所属的产品型号
    Private Sub ComboBoxProd2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxProd2.SelectedIndexChanged
        If ComboBoxProd2.SelectedIndex < 0 Then Exit Sub
        ShowPic(ProductPic, g_ProdPath & "\" & g_Prod12(ComboBoxProd2.SelectedIndex, 2))
        ' This picks the models whose ID minus its last segment equals the type ID, in the same
        ' way as types are picked for a category.
        g_Prod23 = GetSubProd(g_Prod3, g_Prod12(ComboBoxProd2.SelectedIndex, 0))
        ComboBoxProd3.Items.Clear()
        If g_Prod23 Is Nothing Then Exit Sub
        For i As Integer = 0 To UBound(g_Prod23)
            ComboBoxProd3.Items.Add(g_Prod23(i, 1))
        Next
        ' This cascades into ComboBoxProd3_SelectedIndexChanged, which sets the model paths and
        ' resets the load and read flags.
        ComboBoxProd3.SelectedIndex = 0
    End Sub

    '产品型号：模型路径、模型目录，零件产品为产品图模式
    Private Sub ComboBoxProd3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxProd3.SelectedIndexChanged
        If ComboBoxProd3.SelectedIndex < 0 Then Exit Sub
        ' The row is found by the displayed model name and not by SelectedIndex, so g_Prod23 and
        ' the combo box items must stay in the same order.
        Dim k As Integer = GetProdIndex()
        ShowPic(ProductPic, g_ProdPath & "\" & g_Prod23(k, 2))
        ' Column 3 holds the model path relative to g_ProdPath. For example, "Pump\A100.SLDASM"
        ' gives g_SourcePath "\Pump\A100.SLDASM" and g_RootPath g_ProdPath & "\Pump". A value with
        ' no folder gives g_RootPath equal to g_ProdPath.
        g_SourcePath = "\" & g_Prod23(k, 3)
        g_RootPath = g_ProdPath & GetLeftStr2(g_SourcePath, "\", 0)
        ' g_ProdPrt is True only when GetDocType returns 1 for the model path. LoadProdData then
        ' opens the model silently as a part instead of as a lightweight assembly.
        g_ProdPrt = (GetDocType(g_SourcePath) = 1)
        ' A new model invalidates any loaded model, read parameters and tree. btnRebuildProd
        ' therefore demands a fresh read and reloads the model before it updates anything.
        g_LoadOK = False
        g_ReadOK = False
        g_Tree = Nothing
    End Sub

    '下一层级：编号去掉最后一段等于上一层编号的行，列与原表相同
    Private Function GetSubProd(ByVal prod(,) As String, ByVal ID As String) As String(,)
        ' A Nothing table gives Nothing, so a missing level stops the cascade at the caller's Is
        ' Nothing check.
        If prod Is Nothing Then Return Nothing
        Dim rows As New List(Of Integer)
        For i As Integer = 0 To UBound(prod)
            If GetLeftStr2(prod(i, 0), "-", 0) = ID Then rows.Add(i)
        Next
        If rows.Count = 0 Then Return Nothing
        ' VB array bounds are upper bounds, so the copy has exactly rows.Count rows. It also has
        ' every column of the source table, in the same order.
        Dim subProd(rows.Count - 1, UBound(prod, 2)) As String
        For i As Integer = 0 To rows.Count - 1
            For j As Integer = 0 To UBound(prod, 2)
                subProd(i, j) = prod(rows(i), j)
            Next
        Next
        Return subProd
    End Function

    Private Sub ShowPic(ByVal box As PictureBox, ByVal pic As String)
        Try
            ' An empty picture column leaves the concatenated path ending in "\", and that case is
            ' skipped together with a missing file. In both cases the box keeps its previous
            ' image.
            If pic = "" OrElse Strings.Right(pic, 1) = "\" OrElse Dir(pic) = "" Then Exit Sub
            ' The image is built from bytes read into memory and not from the file itself, so the
            ' picture file is not kept locked while it is displayed.
            box.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(pic)))
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: ShowPic")
        End Try
    End Sub

    '临时目录（不带结尾的\）
    Private Function GetTempPath() As String
        ' At most one trailing backslash is removed, because callers always append "\" before a
        ' file name.
        GetTempPath = S_TempPath.Text
        If Strings.Right(GetTempPath, 1) = "\" Then GetTempPath = GetLeftStr2(GetTempPath, "\", 0)
    End Function

    '当前型号在g_Prod23中的行
    Private Function GetProdIndex() As Integer
        ' There is no Exit For, so the last matching row wins. With no match the function returns
        ' 0, and a Nothing g_Prod23 makes UBound throw.
        For j As Integer = 0 To UBound(g_Prod23)
            If ComboBoxProd3.Text = g_Prod23(j, 1) Then GetProdIndex = j
        Next
    End Function

#End Region

#Region "自动选型"

    '备选关键字 → 选型关键字
    Private Sub ListViewKeyToSel_ItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs) Handles ListViewKeyToSel.ItemChecked
        ' The keyword list is rebuilt from all checked items on every check change, so it always
        ' mirrors the checked set of ListViewKeyToSel.
        ListViewKeyword.Items.Clear()
        For Each item As ListViewItem In ListViewKeyToSel.CheckedItems
            ListViewKeyword.Items.Add(item.Text).Checked = True
        Next
    End Sub

    '备选参数名 → 选型参数
    Private Sub ListViewPara_ItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs) Handles ListViewPara.ItemChecked
        ' Turning off the new-row placeholder keeps it out of Rows, so the loop below only sees
        ' real parameter rows.
        DataGridViewPara.AllowUserToAddRows = False
        ' Any existing row for this parameter is removed before it is re-added when checked, so
        ' each parameter appears at most once and unchecking deletes it.
        For i As Integer = DataGridViewPara.Rows.Count - 1 To 0 Step -1
            If DataGridViewPara.Rows(i).Cells(1).Value = e.Item.Text Then DataGridViewPara.Rows.RemoveAt(i)
        Next
        If e.Item.Checked Then DataGridViewPara.Rows.Add(True, e.Item.Text, "")
    End Sub

    '中键/右键清空
    Private Sub ListViewKeyword_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListViewKeyword.MouseUp, DataGridViewPara.MouseUp
        If e.Button <> MouseButtons.Middle And e.Button <> MouseButtons.Right Then Exit Sub
        ' A click on the keyword list clears the keyword source. A click on the parameter grid
        ' clears the parameter source.
        Dim ListSource As ListView = If(sender Is ListViewKeyword, ListViewKeyToSel, ListViewPara)
        ' The checked items are copied first, because unchecking changes CheckedItems during the
        ' loop. Each uncheck also fires the matching ItemChecked handler above.
        For Each item As ListViewItem In ListSource.CheckedItems.Cast(Of ListViewItem).ToList()
            item.Checked = False
        Next
        If sender Is ListViewKeyword Then ListViewKeyword.Items.Clear() Else DataGridViewPara.Rows.Clear()
    End Sub

    '自动选型：按关键字和参数评分，选中得分最高的型号及其类型、大类
    Private Sub CheckBoxAutoSel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAutoSel.CheckedChanged
        ' Unchecking the box or having no model table does nothing. Auto selection runs only when
        ' the box becomes checked.
        If Not CheckBoxAutoSel.Checked Or g_Prod3 Is Nothing Then Exit Sub
        AutoSelection()
        ' A zero left in g_Prod123(3) by AutoSelection means no model matched. Otherwise the first
        ' g_Prod3 row whose column 8 equals that value is selected.
        If g_Prod123(3) = 0 Then
            msgStr = "未找到与选型关键字和选型参数匹配的产品型号。"
            msgStr = GetLanguage(msgStr, "MSG001001")
            MsgBox(msgStr)
            Exit Sub
        End If
        For i As Integer = 0 To UBound(g_Prod3)
            If Val(g_Prod3(i, 8)) = g_Prod123(3) Then
                ' The order matters: each SelectProd call raises the cascading handler that
                ' rebuilds g_Prod12 or g_Prod23 before the next call uses it. For ID "01-02-03",
                ' the category is "01" and the type is "01-02".
                SelectProd(ComboBoxProd1, g_Prod1, GetLeftStr(g_Prod3(i, 0), "-", 0))
                SelectProd(ComboBoxProd2, g_Prod12, GetLeftStr2(g_Prod3(i, 0), "-", 0))
                SelectProd(ComboBoxProd3, g_Prod23, g_Prod3(i, 0))
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The last row with a matching ID becomes selected. If no row matches, the current selection
    ''' is left as it is.
    ''' </summary>
    Private Sub SelectProd(ByVal box As ComboBox, ByVal prod(,) As String, ByVal ID As String)
        If prod Is Nothing Then Exit Sub
        For i As Integer = 0 To UBound(prod)
            If prod(i, 0) = ID Then box.SelectedIndex = i
        Next
    End Sub

#End Region

#Region "完成选型、计算参数、更新产品"

    '完成选型：读取参数表（预先读取参数表时不加载模型，结构树取自参数表），列出图纸
    Private Sub btnProdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProdOK.Click
        Try
            If ComboBoxProd3.Text = "" Then
                msgStr = "请先选择产品型号。"
                msgStr = GetLanguage(msgStr, "MSG001006")
                MsgBox(msgStr)
                Exit Sub
            End If
            Dim prodIndex As Integer = GetProdIndex()
            If g_Prod23(prodIndex, 4) = "" Then
                msgStr = "产品分类和选型信息中，未定义【参数文件路径】。"
                msgStr = GetLanguage(msgStr, "MSG001014")
                MsgBox(msgStr)
                Exit Sub
            End If
            ' The parameter workbook path in column 4 is relative to the product folder.
            Dim ProdPath As String = g_ProdPath & "\" & g_Prod23(prodIndex, 4)
            If Dir(ProdPath) = "" Then
                msgStr = "参数文件【" & ProdPath & "】不存在。"
                msgStr = GetLanguage(msgStr, "MSG001019")
                msgStr = Replace(msgStr, "$##$", ProdPath)
                MsgBox(msgStr)
                Exit Sub
            End If

            ' The previous dimension results are cleared before reading, so a failed read leaves
            ' no stale values behind.
            Me.ShowNewDim.Checked = False
            Erase g_NewList
            Erase g_NewSubList
            ' With S_ReadExcelFirst set, the tree comes from the workbook and no model is opened
            ' yet. Otherwise the model is loaded, and a failed load ends the handler before
            ' ReadExcel runs.
            If S_ReadExcelFirst.Checked Then
                GetTreeFromExcel(ProdPath)
                SetTree(TreeViewProd)
            Else
                LoadProdData()
                If Not g_LoadOK Then Exit Sub
            End If
            ' ReadExcel reports its outcome through g_ReadOK, which btnRebuildProd requires later.
            ReadExcel(ProdPath)
            If g_ReadOK Then
                g_Current = False
                Me.ShowNewDim.Checked = True
                GetDrwList()
                TabControlProd.SelectedTab = TAB001002
                msgStr = "参数已读入，您可以进行模型更新操作了！"
                msgStr = GetLanguage(msgStr, "MSG001021")
                MsgBox(msgStr)
            Else
                msgStr = "参数读取出错，请检查并调整参数表，再重新读入。"
                msgStr = GetLanguage(msgStr, "MSG001022")
                MsgBox(msgStr)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: btnProdOK")
        End Try
    End Sub

    '加载模型：型号的模板文件复制到临时目录并打开，形成结构树
    Private Sub LoadProdData()
        Try
            ' The flag is cleared first, so any early exit or exception leaves the model marked as
            ' not loaded.
            g_LoadOK = False
            If ComboBoxProd3.Text = "" Then
                msgStr = "请先选择产品型号。"
                msgStr = GetLanguage(msgStr, "MSG001006")
                MsgBox(msgStr)
                Exit Sub
            End If
            Dim prodIndex As Integer = GetProdIndex()
            If g_Prod23(prodIndex, 3) = "" Then
                msgStr = "产品分类和选型信息中，未定义【模型文件路径】。"
                msgStr = GetLanguage(msgStr, "MSG001005")
                MsgBox(msgStr)
                Exit Sub
            End If
            If swApp Is Nothing Then ConnectSldWorks(True)
            If swApp Is Nothing Then Exit Sub

            Dim TempPath As String = GetTempPath()
            CreateFolders(TempPath)
            ' Only the file name of the source model is kept. For example, "\Pump\A100.SLDASM"
            ' opens as TempPath & "\A100.SLDASM".
            Dim ModelFile As String = TempPath & "\" & GetRightStr2(g_SourcePath, "\", 0)
            ' Every open document under the temp folder is closed before the template files are
            ' copied over it. The prefix test with InStr = 1 ignores case.
            For Each doc As ModelDoc2 In swApp.GetDocuments()
                If InStr(1, doc.GetPathName, TempPath & "\", CompareMethod.Text) = 1 Then swApp.CloseDoc(doc.GetPathName)
            Next
            ' Dir with "*.*" lists only the top-level files of the model folder, and FileCopy
            ' overwrites earlier copies in the temp folder.
            Dim FileName As String = Dir(g_RootPath & "\*.*")
            While FileName <> ""
                FileCopy(g_RootPath & "\" & FileName, TempPath & "\" & FileName)
                FileName = Dir()
            End While

            If g_ProdPrt Then
                swModel = swApp.OpenDoc6(ModelFile, swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_Silent, "", longstatus, longwarnings)
            Else
                swModel = swApp.OpenDoc6(ModelFile, swDocumentTypes_e.swDocASSEMBLY, swOpenDocOptions_e.swOpenDocOptions_LoadLightweight, "", longstatus, longwarnings)
            End If
            If swModel Is Nothing Then
                msgStr = "请检查SOLIDWORKS文件【" & ModelFile & "】是否存在。"
                msgStr = GetLanguage(msgStr, "MSG001012")
                msgStr = Replace(msgStr, "$##$", ModelFile)
                MsgBox(msgStr)
                Exit Sub
            End If
            g_thisDoc = ModelFile
            ' The tree is taken from the parameter workbook only when S_TreeFromPara is checked
            ' and a workbook is defined. Otherwise it is built from the opened assembly's
            ' components.
            If S_TreeFromPara.Checked And g_Prod23(prodIndex, 4) <> "" Then
                GetTreeFromExcel(g_ProdPath & "\" & g_Prod23(prodIndex, 4))
            Else
                GetAsmAllComponents()
            End If
            SetTree(TreeViewProd)
            g_LoadOK = True
            ' The drawing list is built after the tree is set, since it lists drawings for that
            ' tree.
            GetDrwList()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: LoadProdData")
        End Try
    End Sub

    '快速形成结构树：结构树取自参数文件的结构树表，模型在临时目录中
    Private Sub GetTreeFromExcel(ByVal path As String)
        Dim xlApp As Excel.Application = CreateObject("Excel.Application")
        Dim xlBook As Excel.Workbook = xlApp.Workbooks.Open(path, , , , G_ExcelOpenPass, G_ExcelWritePass)
        ' The sheet number and first data row come from the settings fields. For example, a start
        ' row of 2 means data begins at worksheet row 5.
        Dim xlSheet As Excel.Worksheet = xlBook.Worksheets(Val(S_Sheet.Text))
        Dim RowIndex As Integer = Val(S_RowStart.Text) + 3
        Dim n As Integer = 0
        ' Rows are counted down from the first data row until column 2 is empty, so the tree ends
        ' at the first blank component name.
        While xlSheet.Cells(RowIndex + n, 2).Value <> Nothing
            n = n + 1
        End While
        Dim Tree(n - 1, 11) As String
        For i As Integer = 0 To n - 1
            Tree(i, Info_Cfg) = xlSheet.Cells(RowIndex + i, 5).Value
            ' The component text is the name in column 2 followed by the configuration from column
            ' 5 in angle brackets, such as "Shaft<Default>".
            Tree(i, Info_Comp) = xlSheet.Cells(RowIndex + i, 2).Value & "<" & Tree(i, Info_Cfg) & ">"
            Tree(i, Info_Path) = UCase(xlSheet.Cells(RowIndex + i, 3).Value)
            Tree(i, Inst_Info) = xlSheet.Cells(RowIndex + i, 4).Value
            Tree(i, Info_Cfgs) = Tree(i, Info_Cfg)
            ' Just_Path points at the copy of the file in the temp folder, built from column 3 as
            ' written, while Info_Path stores column 3 in upper case.
            Tree(i, Just_Path) = GetTempPath() & "\" & xlSheet.Cells(RowIndex + i, 3).Value
            ' Worksheet columns 8 to 11 fill tree columns 7 to 10.
            For j As Integer = 7 To 10
                Tree(i, j) = xlSheet.Cells(RowIndex + i, j + 1).Value
            Next
        Next
        xlBook.Close()
        xlApp.Quit()
        ' The first row's path becomes the top assembly, so the tree sheet must list the top-level
        ' model first.
        g_AsmFile = Tree(0, Info_Path)
        g_Tree = Tree
        ' Unchecking ShowSubTree makes the next GetDrwList store its result in g_TreeDrw and not
        ' in g_SubTreeDrw.
        ShowSubTree.Checked = False
    End Sub

    Private Sub btnRefreshPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshPara.Click
        RefreshPara()
    End Sub

    '更新产品：写入新尺寸，更新图纸，重建并保存
    Private Sub btnRebuildProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRebuildProd.Click
        Try
            If ComboBoxProd3.Text = "" Then
                msgStr = "请先选择产品型号。"
                msgStr = GetLanguage(msgStr, "MSG001006")
                MsgBox(msgStr)
                Exit Sub
            End If
            If Not g_ReadOK Then
                msgStr = "请先完成选型。"
                msgStr = GetLanguage(msgStr, "MSG001020")
                MsgBox(msgStr)
                Exit Sub
            End If
            If Not g_LoadOK Then LoadProdData()
            If Not g_LoadOK Then Exit Sub
            ' ResetSwWin and ResetMeWin bracket the update only when preview is on.
            If S_Preview.Checked Then ResetSwWin()

            Dim ModelFile As String = GetTempPath() & "\" & GetRightStr2(g_SourcePath, "\", 0)
            Dim error0, warning0 As Integer
            ' The model is opened first, so it is open when SetAllDimValue writes the new
            ' dimensions.
            swApp.OpenDoc6(ModelFile, GetDocType(ModelFile), swOpenDocOptions_e.swOpenDocOptions_Silent, "", longstatus, longwarnings)
            SetAllDimValue(True)
            If Not S_NotUpdDrw.Checked Then
                CopyNewDrw()
                RebuildDrw()
            End If
            ' The model is opened again to get it back as swModel after the drawing pass, and then
            ' the full rebuild is run on it.
            swModel = swApp.OpenDoc6(ModelFile, GetDocType(ModelFile), swOpenDocOptions_e.swOpenDocOptions_Silent, "", longstatus, longwarnings)
            swModel.ForceRebuild3(False)
            ' SaveReferenced also saves the referenced component files, which hold the new
            ' dimensions.
            swModel.Save3(swSaveAsOptions_e.swSaveAsOptions_Silent Or swSaveAsOptions_e.swSaveAsOptions_SaveReferenced, error0, warning0)
            If S_Preview.Checked Then ResetMeWin()
            msgStr = "产品模型已更新并保存到临时目录。"
            msgStr = GetLanguage(msgStr, "MSG001003")
            MsgBox(msgStr)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: btnRebuildProd")
        End Try
    End Sub

#End Region

#Region "图纸"

    '列出结构树对应的图纸
    Private Sub GetDrwList()
        ' Turning off the new-row placeholders keeps a blank row out of the snapshot below.
        DataGridViewProd5.AllowUserToAddRows = False
        DataGridViewFiles5.AllowUserToAddRows = False
        DataGridViewProd5.Rows.Clear()
        UpdateDrwList()
        ' The first five columns of the list filled by UpdateDrwList are copied into an array. An
        ' empty list gives an array with no rows, and the loop does not run.
        Dim Drw(DataGridViewProd5.Rows.Count - 1, 4) As String
        For i As Integer = 0 To UBound(Drw)
            For j As Integer = 0 To 4
                Drw(i, j) = DataGridViewProd5.Rows(i).Cells(j).Value
            Next
        Next
        ' The snapshot belongs to the sub-tree or to the full tree, depending on which one is
        ' shown.
        If ShowSubTree.Checked Then g_SubTreeDrw = Drw Else g_TreeDrw = Drw
    End Sub

    '图纸列表（高级管理中为 DataGridViewFiles5，否则 DataGridViewProd5）的行（SelOnly：有选中单元格的行）
    Private Function DrwRows(ByVal SelOnly As Boolean) As DataGridViewRow()
        ' The drawing grid depends on the active main tab. With SelOnly, only rows that have at
        ' least one selected cell are returned.
        Dim DrwView As DataGridView = If(TabControlMain.SelectedTab Is TabPageAdv, DataGridViewFiles5, DataGridViewProd5)
        Return DrwView.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not SelOnly OrElse r.Cells.Cast(Of DataGridViewCell).Any(Function(c) c.Selected)).ToArray()
    End Function

    '更新全部图纸（SelOnly：列表中选中的图纸）：逐个打开、重建、保存并关闭
    Private Sub RebuildDrw(Optional ByVal SelOnly As Boolean = False)
        Try
            Dim DrwState As String = GetLanguage("5-已更新", "STR001014")
            Dim error0, warning0 As Integer
            If swApp Is Nothing Then ConnectSldWorks(True)
            If swApp Is Nothing Then Exit Sub
            For Each row As DataGridViewRow In DrwRows(SelOnly)
                Dim sFilePath As String = row.Cells(2).Value
                If sFilePath <> "" Then
                    ' GetOpenDocSpec sets up the open from the path alone, so the drawing type
                    ' does not need to be given.
                    swModel = swApp.OpenDoc7(swApp.GetOpenDocSpec(sFilePath))
                    If swModel IsNot Nothing Then
                        swModel.ForceRebuild3(False)
                        ' Only the drawing itself is saved here. The models it references are
                        ' saved by the model rebuild.
                        swModel.Save3(swSaveAsOptions_e.swSaveAsOptions_Silent, error0, warning0)
                        ' Each drawing is closed after saving, so drawings do not pile up as open
                        ' documents during the loop.
                        swApp.CloseDoc(sFilePath)
                        ' Rows whose drawing fails to open keep their old status. Only rebuilt
                        ' drawings get the updated status and colour.
                        row.Cells(4).Value = DrwState
                        row.Cells(4).Style.BackColor = Color.MintCream
                    End If
                End If
            Next
            ' The flag is set even when some rows were skipped, but not when an exception ends the
            ' loop.
            g_RebuildDrw = True
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: RebuildDrw")
        End Try
    End Sub

#End Region

#Region "关键参数取值列表"

    '新数值列：有选项的参数显示下拉列表；显示参数图片
    Private Sub DataGridViewProd1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridViewProd1.CellClick
        ' The list is hidden on every click, so a click anywhere else in the grid closes an open
        ' dropdown.
        DGVComboList.Visible = False
        If e.RowIndex < 0 Or G_ParaList Is Nothing Then Exit Sub
        If e.RowIndex > UBound(G_ParaList) Then Exit Sub
        If g_ParaPic IsNot Nothing AndAlso e.RowIndex <= UBound(g_ParaPic) Then ShowPic(ParaPic, g_ParaPic(e.RowIndex))
        ' A dropdown appears only for the new-value column, when that cell is editable and the
        ' parameter has a value list.
        If e.ColumnIndex <> 3 Or DataGridViewProd1.Rows(e.RowIndex).Cells(3).ReadOnly Or G_ParaList(e.RowIndex) = "" Then Exit Sub
        Dim ValueList() As String
        ' A "$Indirect$" marker in column 5 means the values are looked up through GetValueList.
        ' Otherwise G_ParaList holds them directly, separated by "|", as in "10|20|30".
        If DataGridViewProd1.Rows(e.RowIndex).Cells(5).Value = "$Indirect$" Then
            ValueList = GetValueList(e.RowIndex)
        Else
            ValueList = Split(G_ParaList(e.RowIndex), "|")
        End If
        ' The indirect lookup returns Nothing when no name matches, and then no dropdown is shown.
        If ValueList Is Nothing Then Exit Sub
        DGVComboList.Parent = DataGridViewProd1
        DGVComboList.ItemHeight = DGVComboList.Font.Height
        DGVComboList.Items.Clear()
        DGVComboList.Items.AddRange(ValueList)
        ' The dropdown is laid over the clicked cell's display rectangle, so it looks like an
        ' in-cell editor.
        DGVComboList.Bounds = DataGridViewProd1.GetCellDisplayRectangle(3, e.RowIndex, False)
        ' Tag keeps the grid row, so the selection handler knows where to write the chosen value.
        DGVComboList.Tag = e.RowIndex
        DGVComboList.Text = DataGridViewProd1.Rows(e.RowIndex).Cells(3).Value
        DGVComboList.Visible = True
    End Sub

    Private Sub DGVComboList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVComboList.SelectedIndexChanged
        ' The list stays hidden while it is being filled and while its Text is set, so the events
        ' those steps raise are ignored here and write nothing back to the grid.
        If DGVComboList.Parent IsNot DataGridViewProd1 Or Not DGVComboList.Visible Or DGVComboList.SelectedIndex < 0 Then Exit Sub
        ' The chosen text is written to the row kept in Tag, and then the dropdown is hidden
        ' again.
        DataGridViewProd1.Rows(DGVComboList.Tag).Cells(3).Value = DGVComboList.Text
        DGVComboList.Visible = False
    End Sub

#End Region

End Class
