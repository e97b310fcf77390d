' Tab 自动设计: product choice, 自动选型, 完成选型, 计算参数, 更新产品 and the menus, on the trial example
' and on a product of the test's own (a single part: 产品图模式) under Dir.
Imports Excel = Microsoft.Office.Interop.Excel

Public Class DesignTests
    Inherits FormTest

    ''' <summary>
    ''' Prod is the root that the database's relative paths resolve under; Temp is where loaded and
    ''' rebuilt models are written.
    ''' </summary>
    Private ReadOnly Prod As String = Path.Combine(Dir, "prod"), Temp As String = Path.Combine(Dir, "temp")

    Public Sub New()
        Form.S_TempPath.Text = Temp
        ' Set by reflection so that 阀门\Q41F.SLDPRT resolves to Prod\阀门\Q41F.SLDPRT, and g_RootPath
        ' becomes Prod\阀门 as CascadeKeywordsAndAutoSelection checks.
        Field("g_ProdPath") = Prod
    End Sub

    ''' <summary>
    ''' Writes values into consecutive cells from (row, col) rightwards; Cells(ws, 13, 2, 2, "长度",
    ''' 200, "=E12*2.5") fills B13 to E13, so E13 holds a formula on E12.
    ''' </summary>
    Private Shared Sub Cells(ws As Excel.Worksheet, row As Integer, col As Integer, ParamArray values() As Object)
        For i = 0 To values.Length - 1
            ws.Cells(row, col + i).Value = values(i)
        Next
    End Sub

    ' Valves (company TEST): series 泵/阀门, types 离心泵/螺杆泵 (no models)/球阀/闸阀; model Q41F-25 is a part with
    ' workbook, drawing and a $NewDrawing$ template "-B"; Q41F-16's workbook is missing.
    Private Sub Valves()
        ' Series (SK_Product1) and types (SK_Product2) are linked by ID prefix: types 1-1 and 1-2
        ' under series 1, 2-1 and 2-2 under series 2; text in 【】 holds a name's keywords, and 螺杆泵
        ' has none.
        For Each r In {({"SK_Product1", "1", "泵【泵】"}), ({"SK_Product1", "2", "阀门【阀门】"}), ({"SK_Product2", "1-1", "离心泵【离心】"}),
                       ({"SK_Product2", "1-2", "螺杆泵"}), ({"SK_Product2", "2-1", "球阀【球阀】"}), ({"SK_Product2", "2-2", "闸阀【闸阀】"})}
            ' ID and name go in as @p0 and @p1; Company TEST matches G_ComProd below, which makes
            ' the form show these rows.
            Global.AutoWorks.ExecuteSQLite("INSERT INTO " & r(0) & " (ID, Name, PicPath, Company) VALUES (@p0, @p1, '', 'TEST')", "", "", r(1), r(2))
        Next
        ' Each model row: ID under its type, name with keywords in 【】 and parameters in
        ' [name=value], part path and workbook path relative to Prod; only Q41F-25's workbook is
        ' written, so Q41F-16 points at a missing one, and IS50 and Z41H have no files at all.
        For Each r In {({"1-1-1", "IS50【单级】[流量=10-20]", "泵\IS50.SLDPRT", ""}), ({"2-1-1", "Q41F-16【法兰】[口径=50]", "阀门\Q41F.SLDPRT", "阀门\Q41F-16.xlsx"}),
                       ({"2-1-2", "Q41F-25【法兰;高压】[口径=80]", "阀门\Q41F.SLDPRT", "阀门\Q41F.xlsx"}), ({"2-2-1", "Z41H【法兰】[口径=100]", "阀门\Z41H.SLDPRT", ""})}
            ' The whole four-element row is passed as the parameters @p0 to @p3.
            Global.AutoWorks.ExecuteSQLite("INSERT INTO SK_ProductType (ID, Name, PicPath, AsmPath, DocPath, SameDoc, Company) VALUES (@p0, @p1, '阀门\Q41F.png', @p2, @p3, '', 'TEST')", "", "", r)
        Next
        ' The keyword list and parameter names behind ListViewKeyToSel and ListViewPara.
        Global.AutoWorks.ExecuteSQLite("INSERT INTO SK_ProductKey (KeyWords, ParaName, Company) VALUES ('泵;离心;阀门;球阀;闸阀;法兰;高压', '流量;口径', 'TEST')", "", "")
        Global.AutoWorks.G_ComProd = "TEST"
        Directory.CreateDirectory(Path.Combine(Prod, "阀门"))
        ' Every type row points at 阀门\Q41F.png, so this one small bitmap gives ProductPic an
        ' image.
        Using bmp As New Drawing.Bitmap(4, 4)
            bmp.Save(Path.Combine(Prod, "阀门", "Q41F.png"))
        End Using
        ' Dimensions are stored in metres: 0.08 and 0.2 match the workbook's 80 and 200, and a
        ' rebuild at 100 and 250 writes 0.1 and 0.25.
        File.WriteAllText(Path.Combine(Prod, "阀门", "Q41F.SLDPRT"), "[Feature 草图1]" & vbLf & "Type = ProfileFeature" & vbLf & "Dim D1 = 0.08" & vbLf & "[Feature 凸台-拉伸1]" & vbLf & "Type = Extrusion" & vbLf & "Dim D1 = 0.2")
        ' Two drawings, version A plain and version B with the -B suffix; the $NewDrawing$ row
        ' names -B, and the rebuild test expects Temp\Q41F.SLDDRW to carry 版本 = B.
        For Each v In {"", "-B"}
            File.WriteAllText(Path.Combine(Prod, "阀门", "Q41F" & v & ".SLDDRW"), "[Document]" & vbLf & "Reference = Q41F.SLDPRT" & vbLf & "[Properties]" & vbLf & "版本 = " & If(v = "", "A", "B"))
        Next
        Dim xl As New Excel.Application
        Dim wb = xl.Workbooks.Open(Path.Combine(Home, "Template", "AutoParaTemplate.xlsx"))
        ' Parameter sheet, one row per parameter from column B (number, name, then values); 口径
        ' gets the choices 50/80/100 and 50|80|100, and 长度's column E is E12*2.5, so 口径 80 gives
        ' 200 and 100 gives 250.
        Cells(wb.Worksheets(1), 12, 2, 1, "口径", 80, 80, "50/80/100", "", "50|80|100")
        Cells(wb.Worksheets(1), 13, 2, 2, "长度", 200, "=E12*2.5", "", "$CalcuValue$")
        ' The 图纸 row carries -B in column E and the marker $NewDrawing$ in column G.
        Cells(wb.Worksheets(1), 14, 2, 3, "图纸", "", "-B", "", "$NewDrawing$")
        ' Model list row on the second sheet from column A, holding the part Q41F.SLDPRT,
        ' configuration Default, type 球阀 and model Q41F-25.
        Cells(wb.Worksheets(2), 8, 1, 0, "Q41F", "Q41F.SLDPRT", "", "Default", "N", "", "球阀", "Q41F-25", "", "", 25)
        ' Dimension map from column Y: parameter, dimension name, value, and a formula pulling the
        ' parameter sheet's E12 for D1@草图1 and E13 for D1@凸台-拉伸1.
        Cells(wb.Worksheets(2), 10, 25, "口径", "D1@草图1", 80, "='参数表'!E12")
        Cells(wb.Worksheets(2), 11, 25, "长度", "D1@凸台-拉伸1", 200, "='参数表'!E13")
        ' Saved at the path Q41F-25's workbook entry names.
        wb.SaveAs(Path.Combine(Prod, "阀门", "Q41F.xlsx"))
        wb.Close()
        ' Reloads product lists and keywords from the rows just inserted; selecting series 1 (阀门)
        ' then fills its types and models.
        [Call]("ShowProdData")
        [Call]("GetProdKey")
        Form.ComboBoxProd1.SelectedIndex = 1
    End Sub

    Private Function Prod4() As String()
        ' The current parameter values, skipping the grid's new-row placeholder.
        Return Form.DataGridViewProd4.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(4).Value)).ToArray()
    End Function

    ' The trial example's files copied to Prod\机架\<folder>.
    Private Sub Trial(Optional folder As String = "支架")
        For Each f In Directory.GetFiles(Path.Combine(Home, "产品分类", "机架", "支架"))
            Dim dst = Path.Combine(Prod, "机架", folder, Path.GetFileName(f))
            Directory.CreateDirectory(Path.GetDirectoryName(dst))
            File.Copy(f, dst)
        Next
        ' Going through -1 makes 0 a real change, so the lists reload even when 0 was already
        ' selected.
        Form.ComboBoxProd1.SelectedIndex = -1
        Form.ComboBoxProd1.SelectedIndex = 0
    End Sub

    <Fact>
    Public Sub TrialExampleChosenComputedAndUpdated()
        Trial()
        Assert.Equal("ZJ-400落地支架【标准;落地】[长度=200-800][高度=300-600]", Form.ComboBoxProd3.Text)
        Assert.NotNull(Form.ProductPic.Image)
        Form.btnProdOK.PerformClick()
        ' Values after btnProdOK; the third, 10, is not set directly and follows the others.
        Assert.Equal({"400", "200", "10", "300"}, Prod4())
        Assert.False(Form.Label_ex.Visible)
        Assert.Equal({"底板-1<Default>", "立柱-1<Default>"}, Form.TreeViewProd.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' Length 700 and height 500 also move the third value from 10 to 12 when recomputed.
        Form.DataGridViewProd1.Rows(0).Cells(3).Value = "700"
        Form.DataGridViewProd1.Rows(1).Cells(3).Value = "500"
        Form.btnRefreshPara.PerformClick()
        Assert.Equal({"700", "200", "12", "500"}, Prod4())
        Form.btnRebuildProd.PerformClick()
        Assert.Contains("产品模型已更新并保存到临时目录。", Dialogs.Texts)
        Dim plate = File.ReadAllText(Path.Combine(Temp, "底板.SLDPRT"))
        ' Rebuilt files take the values in metres: 700 as 0.7, 12 as 0.012, 500 as 0.5.
        Assert.Contains("Dim D1 = 0.7", plate)
        Assert.Contains("Dim D1 = 0.012", plate)
        Assert.Contains("Dim D1 = 0.5", File.ReadAllText(Path.Combine(Temp, "立柱.SLDPRT")))
        Assert.Equal("5-已更新", Form.DataGridViewProd5.Rows(0).Cells(4).Value)
    End Sub

    <Fact>
    Public Sub SecondProductAfterRebuildKeepsItsOwnParts()
        Dim second = Path.Combine(Prod, "机架", "支架2", "立柱.SLDPRT")
        ' A second model ZJ-500 under the example's type (ID 1-1-2), with its own folder 支架2 and
        ' the example's company G_EX_SK.
        Global.AutoWorks.ExecuteSQLite("INSERT INTO SK_ProductType (ID, Name, PicPath, AsmPath, DocPath, SameDoc, Company) VALUES ('1-1-2', 'ZJ-500', '', '机架\支架2\支架.SLDASM', '机架\支架2\支架参数.xlsx', '', @p0)", "", "", Global.AutoWorks.G_EX_SK)
        [Call]("ShowProdData")
        Trial("支架2")
        ' 立柱's D2 is 0.06 in 支架2 and 0.05 in 支架, so the 立柱 in Temp shows which product it came
        ' from.
        File.WriteAllText(second, File.ReadAllText(second).Replace("Dim D2 = 0.05", "Dim D2 = 0.06"))
        Trial()
        Form.S_ReadExcelFirst.Checked = False
        Form.btnProdOK.PerformClick()
        Form.btnRefreshPara.PerformClick()
        ' The first product is rebuilt and saved before switching, which leaves its 立柱 in Temp.
        Form.ToolStripMenuItem4.PerformClick()
        Form.ComboBoxProd3.SelectedIndex = 1
        Form.btnProdOK.PerformClick()
        Form.DataGridViewProd1.Rows(0).Cells(3).Value = "700"
        Form.btnRebuildProd.PerformClick()
        ' The second product's rebuild must use 立柱 from 支架2, not the first product's copy left in
        ' Temp.
        Assert.Contains("Dim D2 = 0.06", File.ReadAllText(Path.Combine(Temp, "立柱.SLDPRT")))
    End Sub

    <Fact>
    Public Sub CascadeKeywordsAndAutoSelection()
        Valves()
        ' Series 阀门 (ID 2) lists only types 2-1 and 2-2; its first type 球阀 lists both Q41F models,
        ' and g_Prod23 holds one row per listed model.
        Assert.Equal({"球阀【球阀】", "闸阀【闸阀】"}, Form.ComboBoxProd2.Items.Cast(Of String).ToArray())
        Assert.Equal({"Q41F-16【法兰】[口径=50]", "Q41F-25【法兰;高压】[口径=80]"}, Form.ComboBoxProd3.Items.Cast(Of String).ToArray())
        Assert.Equal(2, CType(Field("g_Prod23"), String(,)).GetLength(0))
        Assert.Equal(Prod & "\阀门", Field("g_RootPath"))
        ' True because the model's path is a part (.SLDPRT), not an assembly.
        Assert.True(Field("g_ProdPrt"))
        Assert.NotNull(Form.ProductPic.Image)
        For Each item As ListViewItem In Form.ListViewKeyToSel.Items
            If item.Text = "阀门" Or item.Text = "法兰" Then item.Checked = True
        Next
        Form.ListViewPara.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "口径").Checked = True
        Form.DataGridViewPara.Rows(0).Cells(2).Value = "80"
        ' ListViewKeyword lists the checked keywords in their ListViewKeyToSel order.
        Assert.Equal({"阀门", "法兰"}, Form.ListViewKeyword.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        ' Starting from series 泵, auto selection jumps to the one matching model: Q41F-25 lies
        ' under 阀门, carries 法兰 and has 口径=80, while Q41F-16 has 口径=50 and Z41H 口径=100.
        Form.ComboBoxProd1.SelectedIndex = 0
        Form.CheckBoxAutoSel.Checked = True
        Assert.Equal({"阀门【阀门】", "球阀【球阀】", "Q41F-25【法兰;高压】[口径=80]"}, {Form.ComboBoxProd1.Text, Form.ComboBoxProd2.Text, Form.ComboBoxProd3.Text})
        ' Together these two clicks, a middle one from ListViewKeyword and a right one with
        ' DataGridViewPara as sender, leave no keyword, no checked keyword and no parameter row.
        [Call]("ListViewKeyword_MouseUp", Form.ListViewKeyword, New MouseEventArgs(MouseButtons.Middle, 1, 0, 0, 0))
        [Call]("ListViewKeyword_MouseUp", Form.DataGridViewPara, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        Assert.Equal(0, Form.ListViewKeyword.Items.Count + Form.ListViewKeyToSel.CheckedItems.Count + Form.DataGridViewPara.Rows.Count)
        ' Toggling off and on reruns auto selection; with no criteria left it reports that no
        ' model matches.
        Form.CheckBoxAutoSel.Checked = False
        Form.CheckBoxAutoSel.Checked = True
        Assert.Contains("未找到与选型关键字和选型参数匹配的产品型号。", Dialogs.Texts)
    End Sub

    <Fact>
    Public Sub OwnPartChosenComputedAndUpdated()
        Valves()
        Form.ComboBoxProd3.SelectedIndex = 1
        Form.btnProdOK.PerformClick()
        ' 80 and 200 come from column E of the parameter sheet; no drawing rows exist before a
        ' rebuild.
        Assert.Equal({"80", "200"}, Prod4())
        Assert.Equal(0, Form.DataGridViewProd5.Rows.Count)
        ' Clicking the value cell (column 3) of the first row fills DGVComboList with 口径's
        ' choices; picking one writes it back into the cell.
        [Call]("DataGridViewProd1_CellClick", Form.DataGridViewProd1, New DataGridViewCellEventArgs(3, 0))
        Assert.Equal({"50", "80", "100"}, Form.DGVComboList.Items.Cast(Of String).ToArray())
        Form.DGVComboList.SelectedIndex = 2
        Assert.Equal("100", Form.DataGridViewProd1.Rows(0).Cells(3).Value)
        Form.btnRefreshPara.PerformClick()
        ' Recomputing evaluates E13 = E12*2.5 with 100, giving 250.
        Assert.Equal({"100", "250"}, Prod4())
        Form.btnRebuildProd.PerformClick()
        Dim part = File.ReadAllText(Path.Combine(Temp, "Q41F.SLDPRT"))
        Assert.Contains("Dim D1 = 0.1", part)
        Assert.Contains("Dim D1 = 0.25", part)
        Assert.Contains("版本 = B", File.ReadAllText(Path.Combine(Temp, "Q41F.SLDDRW")))
        Assert.Equal("5-已更新", Form.DataGridViewProd5.Rows(0).Cells(4).Value)
        Form.ToolStripMenuItem4.PerformClick()
        Assert.Contains("模型重建并保存完毕。", Dialogs.Texts)
    End Sub

    <Fact>
    Public Sub ParameterMenus()
        Valves()
        Form.ComboBoxProd3.SelectedIndex = 1
        ' Without licence both menu items report through G_SksInfo and load no values.
        Form.TSM001001.PerformClick()
        Assert.Equal("此操作需高级版支持。", Global.AutoWorks.G_SksInfo)
        Form.TSM001002.PerformClick()
        Assert.Equal("体验版不支持此功能。", Global.AutoWorks.G_SksInfo)
        Assert.Empty(Prod4())
        Global.AutoWorks.G_RegOK = True
        Global.AutoWorks.G_RegEdition(3) = True
        ' The workbook opens through its association (xdg-open).
        Dim log = WithXdgOpen(Sub() Form.TSM001001.PerformClick())
        For i = 1 To 50
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal((Prod & "/阀门/Q41F.xlsx").Replace("\", "/"), File.ReadAllText(log).Trim())
        ' With both options off btnProdOK loads the model: g_LoadOK turns True, the part appears
        ' in Temp and the drawing's Temp path goes into DataGridViewProd5.
        Form.S_ReadExcelFirst.Checked = False
        Form.S_TreeFromPara.Checked = False
        Form.btnProdOK.PerformClick()
        Assert.True(Field("g_LoadOK"))
        Assert.True(File.Exists(Path.Combine(Temp, "Q41F.SLDPRT")))
        Assert.Equal(Temp & "\Q41F.SLDDRW", Form.DataGridViewProd5.Rows(0).Cells(2).Value)
        Form.DataGridViewProd4.Rows.Clear()
        ' TSM001002 reads the values again into the emptied grid.
        Form.TSM001002.PerformClick()
        Assert.Equal({"80", "200"}, Prod4())
        ' TSM001003 asks before loading again; the answerer's Yes keeps g_LoadOK True.
        Form.TSM001003.PerformClick()
        Assert.Contains("模型已经加载过，您确定要再次加载？", Dialogs.Texts)
        Assert.True(Field("g_LoadOK"))
        ' The trial example's workbook: a path whose UTF-8 bytes are longer than its characters.
        Global.AutoWorks.G_ComProd = Global.AutoWorks.G_EX_SK
        [Call]("ShowProdData")
        Trial()
        WithXdgOpen(Sub() Form.TSM001001.PerformClick())
        ' The log already has one line from the first call, so a second line marks this call.
        For i = 1 To 50
            If File.ReadAllLines(log).Length = 2 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(Prod & "/机架/支架/支架参数.xlsx", File.ReadAllLines(log).Last())
    End Sub

    <Fact>
    Public Sub MistakesAreReported()
        Valves()
        ' Series 泵 with type 螺杆泵, which has no model: btnProdOK, btnRebuildProd and TSM001003 each
        ' ask for a model, three messages in all.
        Form.ComboBoxProd1.SelectedIndex = 0
        Form.ComboBoxProd2.SelectedIndex = 1
        Form.btnProdOK.PerformClick()
        Form.btnRebuildProd.PerformClick()
        Form.TSM001003.PerformClick()
        Assert.Equal(Enumerable.Repeat("请先选择产品型号。", 3), Dialogs.Texts)
        Form.ComboBoxProd1.SelectedIndex = 1
        Form.ComboBoxProd3.SelectedIndex = 1
        Form.btnProdOK.PerformClick()
        Dialogs.Texts.Clear()
        ' Switching to Q41F-16 voids the earlier selection, so the rebuild asks for it to be
        ' completed; btnProdOK and btnRefreshPara then meet Q41F-16's missing workbook, and the
        ' third of the four messages is left unchecked.
        Form.ComboBoxProd3.SelectedIndex = 0
        Form.btnRebuildProd.PerformClick()
        Form.btnProdOK.PerformClick()
        Form.btnRefreshPara.PerformClick()
        Dim missing = "参数文件【" & Prod & "\阀门\Q41F-16.xlsx】不存在。"
        Assert.Equal({"请先完成选型。", missing, Dialogs.Texts(2), missing}, Dialogs.Texts)
        ' Type 闸阀 selects Z41H, whose part was never written; TSM001003 names the file at its Temp
        ' path.
        Form.ComboBoxProd2.SelectedIndex = 1
        Form.TSM001003.PerformClick()
        Assert.Equal("请检查SOLIDWORKS文件【" & Temp & "\Z41H.SLDPRT】是否存在。", Dialogs.Texts.Last())
    End Sub
End Class
