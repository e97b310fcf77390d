' Tab 高级管理, 处理数据 (btnSetData), the parameter workbook and the drawing menus: an assembly TOP with a part
' PLATE twice (PLATE-2 suppressed) and a sub-assembly SUB with a part BOX, written in the SolidWorks stand-in's
' format in the test's folder; tree rows 0 TOP, 1 PLATE-1, 2 PLATE-2, 3 SUB-1, 4 BOX-1. The gates are set here.
Imports SolidWorks.Interop.sldworks
Imports Excel = Microsoft.Office.Interop.Excel

Public Class SetDataTests
    Inherits FormTest
    ''' <summary>
    ''' Sw is the application session the tests drive; ExitApp in the constructor and in Dispose
    ''' closes any document a previous test left open.
    ''' </summary>
    Private ReadOnly Sw As New SldWorks()
    Private ReadOnly D As String
    ''' <summary>
    ''' D1 = 0.2 and D2 = 0.1 are metres; the workbook shows D1 as 200, and a new value of 250 comes
    ''' back as 0.25.
    ''' </summary>
    Private Shared ReadOnly Plate As String() = {"[Configuration Default]", "名称 = 底板", "[Configuration Long]", "[Feature Sketch1]", "Type = ProfileFeature",
        "Dim D1 = 0.2", "Dim D2 = 0.1", "[Feature SheetMetal1]", "Type = SheetMetal", "Bend.Type = 2", "Bend.BendAllowance = 0.001"}

    Public Sub New()
        Sw.ExitApp()
        ' D uses backslashes and a trailing one, matching the Windows-style paths the form writes
        ' and compares.
        D = Dir.Replace("/", "\") & "\"
        Model("PLATE.SLDPRT", Plate)
        Model("BOX.SLDPRT", "[Feature Sketch1]", "Type = ProfileFeature", "Dim D1 = 0.05", "[Feature LPattern1]", "Type = LPattern", "[Feature Member1]", "Type = WeldMemberFeat", "Parents = Sketch1")
        Model("SUB.SLDASM", "[Component BOX-1]", "Path = BOX.SLDPRT")
        Model("TOP.SLDASM", "[Component PLATE-1]", "Path = PLATE.SLDPRT", "[Component PLATE-2]", "Path = PLATE.SLDPRT", "State = suppressed", "[Component SUB-1]", "Path = SUB.SLDASM")
        Model("PLATE.SLDDRW", "[Document]", "Reference = PLATE.SLDPRT", "; 原图")
        Model("SUB.SLDDRW", "[Document]", "Reference = SUB.SLDASM", "; 原图")
        ' Registered, on the advanced tab; DoEvents lets the tab switch finish before any button
        ' is clicked.
        Global.AutoWorks.G_RegOK = True
        Form.TabControlMain.SelectedTab = Form.TabPageAdv
        Application.DoEvents()
    End Sub

    Public Overrides Sub Dispose()
        Sw.ExitApp()
        MyBase.Dispose()
    End Sub

    Private Sub Model(name As String, ParamArray lines() As String)
        ' Creates subfolders for names such as profiles/tube.sldlfp and lib/a/BOX.SLDPRT.
        Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Dir, name)))
        File.WriteAllLines(Path.Combine(Dir, name), lines)
    End Sub

    Private Function Text(name As String) As String
        Return File.ReadAllText(Path.Combine(Dir, name))
    End Function

    ' TOP opened and its structure extracted (提取总装结构).
    Private Sub OpenTop()
        Sw.OpenDoc6(D & "TOP.SLDASM", 0, 0, "", 0, 0)
        Form.ComboBoxGetData.SelectedIndex = 0
        Form.btnGetData.PerformClick()
    End Sub

    Private Sub SetData(item As Integer)
        Form.ComboBoxSetData.SelectedIndex = item
        Form.btnSetData.PerformClick()
        ' DoEvents lets the grids and messages update before the assertions read them.
        Application.DoEvents()
    End Sub

    Private Shared Function Column(grid As DataGridView, col As Integer) As String()
        ' The new row is skipped, and & "" turns an empty cell into "" so column lists compare as
        ' plain strings.
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(col).Value) & "").ToArray()
    End Function

    ' 提取全部模型 and 生成参数文件 into para.xlsx; the structure sheet's blocks: PLATE at column 30, BOX at 40.
    Private Function WriteBook() As String
        OpenTop()
        ' Edition 3 is needed for 提取全部模型 and for writing the workbook; without it SetData(1) only
        ' sets G_SksInfo (see MistakesTheCodeChecks).
        Global.AutoWorks.G_RegEdition(3) = True
        Form.ComboBoxGetData.SelectedIndex = 3
        Form.btnGetData.PerformClick()
        Form.ComboBoxSetData.SelectedIndex = 1
        ' The default workbook is TOP_ plus today's date, in the model's folder.
        Assert.Equal(D & "TOP_" & Now.ToString("yyyyMMdd") & ".xlsx", Form.txtBorwse.Text)
        Form.txtBorwse.Text = D & "para.xlsx"
        ' No answers the "open the file?" question; Yes is restored for later confirmations.
        Dialogs.Answer = DialogResult.No
        Form.btnSetData.PerformClick()
        Dialogs.Answer = DialogResult.Yes
        Return Path.Combine(Dir, "para.xlsx")
    End Function

    Private Sub EditBook(book As String, ParamArray cells()() As Object)
        Dim xl As New Excel.Application
        Dim wb = xl.Workbooks.Open(book)
        For Each c In cells
            ' Worksheets is 1-based, so 2 is the structure sheet; each cell is given as {row,
            ' column, value}.
            wb.Worksheets(2).Cells(c(0), c(1)).Value = c(2)
        Next
        wb.SaveAs(book)
        xl.Quit()
    End Sub

    <Fact>
    Public Sub ParameterFileWrittenEditedReadAndApplied()
        Dim book = WriteBook()
        Assert.Contains("参数文件写入完成！是否打开该文件？", Dialogs.Texts)
        Using wb As New ClosedXML.Excel.XLWorkbook(book)
            Dim ws = wb.Worksheet(2)
            ' Rows 8 to 12 hold the tree paths in column 2, one row per component, suppressed
            ' PLATE-2 included.
            Assert.Equal({"TOP", "TOP\PLATE-1", "TOP\PLATE-2", "TOP\SUB-1", "TOP\SUB-1\BOX-1"}, Enumerable.Range(8, 5).Select(Function(r) ws.Cell(r, 2).GetString()))
            ' Row 10 (PLATE-2) is marked Y in the suppression column, and row 9 (PLATE-1) points
            ' at column 30 where PLATE's parameter block starts.
            Assert.Equal({"Y", "30"}, {ws.Cell(10, 6).GetString(), ws.Cell(9, 12).GetString()})
            ' PLATE's block is name, full name, value in millimetres: 0.2 m shows as 200, and the
            ' column after it (33) takes the new value.
            Assert.Equal({"D1", "D1@Sketch1", "200"}, Enumerable.Range(30, 3).Select(Function(c) ws.Cell(10, c).GetString()))
            ' BOX's block starts at 40, so its full name is at 41, its value 0.05 m shows as 50 at
            ' 42, and the new value goes in 43.
            Assert.Equal({"D1@Sketch1", "50"}, {ws.Cell(10, 41).GetString(), ws.Cell(10, 42).GetString()})
            ' The structure sheet holds 5 pictures, one for each tree row, and the first sheet 1.
            Assert.Equal({5, 1}, {ws.Pictures.Count, wb.Worksheet(1).Pictures.Count})
            Assert.Equal("[TOP]", wb.Worksheet(1).Cell(1, 4).GetString())
        End Using

        ' New values for PLATE's D1 and BOX's D1, PLATE-1 in its configuration Long (state 1).
        EditBook(book, {10, 33, 250}, {10, 43, 60}, {9, 5, "Long"}, {9, 7, "1"})
        ' Reading the workbook fills g_NewList; only parameters with a new value reach
        ' DataGridViewFiles4, so the D2 entry with no new value drops out.
        SetData(0)
        Dim list = CType(Field("g_NewList"), String(,))
        Assert.Equal({"250", "", "60"}, Enumerable.Range(0, 3).Select(Function(i) list(i, 4)))
        Assert.Equal({"250", "60"}, Column(Form.DataGridViewFiles4, 4))
        ' The view switched back shows the workbook's configurations and states again.
        Form.ShowSubTree.Checked = True
        Form.ShowSubTree.Checked = False
        Assert.Equal({"Default", "Long", "Default", "Default", "Default"}, Column(Form.DataGridViewFiles3, 2))
        Assert.Equal({"", "底板", "", "", ""}, Column(Form.DataGridViewFiles3, 3))
        Assert.Equal({"Long", "1-变配置"}, {Form.DataGridViewFiles2.Rows(1).Cells(4).Value, Form.DataGridViewFiles2.Rows(1).Cells(6).Value})

        ' Applies the parameters: 250 mm becomes 0.25 and 60 mm becomes 0.06, giving 2 changed
        ' values.
        SetData(5)
        Assert.Contains("修改了【2】个参数值。" & vbCrLf & "压缩了【0】个草图/特征。", Dialogs.Texts)
        Assert.Contains("Dim D1 = 0.25", Text("PLATE.SLDPRT"))
        Assert.Contains("Dim D1 = 0.06", Text("BOX.SLDPRT"))
        ' A tolerance row edits the dimension of its own document.
        Global.AutoWorks.G_RegEdition(2) = True
        Form.DataGridViewFiles4.Rows(1).Cells(1).Value = "[TOL.EDIT]"
        ' 70 with +0.1/-0.05 mm becomes 0.07 m with tolerance type 2, 0.0001 and -5E-05; row 1 is
        ' BOX's, so only BOX changes and PLATE keeps 0.25.
        Form.DataGridViewFiles4.Rows(1).Cells(4).Value = "70(0.1/-0.05)"
        SetData(5)
        Assert.Contains("Dim D1 = 0.07 tolerance 2 0.0001 -5E-05", Text("BOX.SLDPRT"))
        Assert.Contains("Dim D1 = 0.25", Text("PLATE.SLDPRT"))
        ' Applies component states, which writes PLATE-1's configuration Long into TOP.
        SetData(3)
        Assert.Contains("[Component PLATE-1]" & vbLf & "Path = PLATE.SLDPRT" & vbLf & "Configuration = Long", Text("TOP.SLDASM").Replace(vbCr, ""))
    End Sub

    <Fact>
    Public Sub DimensionNamesFromTheWorkbook()
        Dim book = WriteBook()
        ' Renaming needs a workbook already read, so this only prompts.
        SetData(2)
        Assert.Equal("请先读取参数文件。", Dialogs.Texts.Last())
        EditBook(book, {10, 30, "Length"})
        SetData(0)
        ' Without a hook the ModifyDimName dialog closes without OK, so the model keeps D1.
        SetData(2)
        Assert.Equal("ModifyDimName", Dialogs.Texts.Last())
        Assert.DoesNotContain("Length", Text("PLATE.SLDPRT"))
        ' With a language set, each box shows its own caption.
        Global.AutoWorks.G_Languages = {{"CHK008001", "Model"}, {"CHK008002", "Workbook"}}
        Dim captions = ""
        Dialogs.OnDialog = Sub(f)
                               Dim d = TryCast(f, Global.AutoWorks.ModifyDimName)
                               If d Is Nothing Then Return
                               captions = d.CheckBoxModel.Text & "|" & d.CheckBoxExcel.Text
                               d.btnOK.PerformClick()
                           End Sub
        SetData(2)
        ' Cleared so later tests use the default captions.
        Global.AutoWorks.G_Languages = Nothing
        Assert.Equal("Model|Workbook", captions)
        Assert.Contains("参数文件中更正了【1】个参数全名，" & vbCrLf & "模型中修改了【1】个尺寸名称。", Dialogs.Texts)
        ' Both boxes are left checked, so OK renames D1 in the model and corrects the full name in
        ' column 31 of the workbook and in g_NewList.
        Assert.Contains("Dim Length = 0.2", Text("PLATE.SLDPRT"))
        Using wb As New ClosedXML.Excel.XLWorkbook(book)
            Assert.Equal("Length@Sketch1", wb.Worksheet(2).Cell(10, 31).GetString())
        End Using
        Assert.Equal("Length@Sketch1", CType(Field("g_NewList"), String(,))(0, 2))
    End Sub

    <Fact>
    Public Sub ModelStateAndSuppressedComponents()
        ' A copy of PLATE to swap in as a replacement file later.
        Model("PLATE2.SLDPRT", Plate)
        OpenTop()
        ' Deletes the suppressed PLATE-2 from TOP, so the next extraction has only 4 rows.
        SetData(6)
        Assert.Equal("删除了【1】个压缩组件。", Dialogs.Texts.Last())
        Assert.DoesNotContain("PLATE-2", Text("TOP.SLDASM"))

        OpenTop()
        Form.DataGridViewFiles2.Rows(1).Cells(4).Value = "Long"
        Form.DataGridViewFiles2.Rows(1).Cells(6).Value = "1-变配置"
        SetData(3)
        Assert.Contains("更新了【1】项组件状态。", Dialogs.Texts)

        OpenTop()
        With Form.DataGridViewFiles2
            Assert.Equal({"TOP", "TOP\PLATE-1", "TOP\SUB-1", "TOP\SUB-1\BOX-1"}, Column(Form.DataGridViewFiles2, 1))
            ' Row 1 gets a new file and configuration, and row 2 (SUB-1) is suppressed; with
            ' S_DelSuppress checked SUB-1 is removed, giving 3 updates and a component renamed to
            ' PLATE2-1.
            .Rows(1).Cells(3).Value = "PLATE2.SLDPRT"
            .Rows(1).Cells(4).Value = "Long"
            .Rows(1).Cells(6).Value = "1-变配置"
            .Rows(2).Cells(5).Value = "Y"
            .Rows(2).Cells(6).Value = "2-变压缩"
        End With
        Form.S_DelSuppress.Checked = True
        SetData(3)
        Assert.Contains("更新了【3】项组件状态。", Dialogs.Texts)
        Dim top = Text("TOP.SLDASM")
        Assert.Contains("[Component PLATE2-1]" & vbLf & "Path = PLATE2.SLDPRT" & vbLf & "Configuration = Long", top.Replace(vbCr, ""))
        Assert.DoesNotContain("SUB-1", top)
    End Sub

    <Fact>
    Public Sub PropertiesWithMaterialLibrary()
        ' A material library holding only 45, in class 钢.
        File.WriteAllText(Path.Combine(Dir, "mat.sldmat"), "<mstns:materials><classification name=""钢""><material name=""45"" /></classification></mstns:materials>")
        Form.S_MatPath.Text = D & "mat.sldmat"
        Form.S_DefaultMat.Text = "45"
        OpenTop()
        With Form.DataGridViewFiles3
            ' PLATE-2 shares PLATE-1's file, so each document is listed once and row 2 is absent.
            Assert.Equal({"0", "1", "3", "4"}, Column(Form.DataGridViewFiles3, 0))
            .Rows(1).Cells(3).Value = "新底板"
            .Rows(1).Cells(4).Value = "PL-2"
            ' 不锈钢 is not in the library, so PLATE gets the default 45 in both its material and its
            ' 材料 property.
            .Rows(1).Cells(6).Value = "不锈钢"
            .Rows(3).Cells(5).Value = "外购"
            .Rows(3).Cells(6).Value = "45"
        End With
        SetData(4)
        ' TOP, PLATE, SUB and BOX make the 4 models updated.
        Assert.Equal("更新了【4】个模型的属性信息。", Dialogs.Texts.Last())
        Dim part = Text("PLATE.SLDPRT")
        For Each s In {"Material = 45", "名称 = 新底板", "代号 = PL-2", "材料 = 45"}
            Assert.Contains(s, part)
        Next
        Assert.Contains("零件类型 = 外购", Text("BOX.SLDPRT"))
        Assert.Contains("Material = 45", Text("BOX.SLDPRT"))
    End Sub

    <Fact>
    Public Sub SheetMetalPatternAndWeldmentRows()
        OpenTop()
        Form.S_WeldProfile.Text = ""
        With Form.DataGridViewFiles4
            ' Turned off so Rows.Add appends real rows after the extracted ones.
            .AllowUserToAddRows = False
            .Rows.Add("1", "[SMD.BendParaType]", "SheetMetal1", "2", "3", "")
            .Rows.Add("1", "D2", "D2@Sketch1", "100", "120", "")
            ' Items 2 and 3 are 1-based here and are stored 0-based, giving SkippedItemArray =
            ' 1,2.
            .Rows.Add("4", "[PTN.SKIP]", "Skip@LPattern1", "", "2,3", "")
            .Rows.Add("4", "[WLD.Profile]", "Member1", "", "tube", "")
        End With
        ' Without the edition the tagged rows are taken as dimension names.
        SetData(5)
        Assert.Contains("可能参数名【SheetMetal1】定义有误", Dialogs.Texts.Last())
        ' Closed so the next run opens PLATE again from disk.
        Sw.CloseDoc("PLATE.SLDPRT")
        Global.AutoWorks.G_RegEdition(2) = True
        SetData(5)
        ' An empty weld profile path stops the run before the profile row is applied.
        Assert.StartsWith("请正确设置焊件轮廓路径，再重新点击选型按钮。", Dialogs.Texts.Last())
        Sw.CloseDoc("BOX.SLDPRT")
        Model("profiles/tube.sldlfp", "")
        Form.S_WeldProfile.Text = D & "profiles"
        SetData(5)
        ' Column 5 of the first row becomes "1" once it is applied.
        Assert.Equal("1", Form.DataGridViewFiles4.Rows(0).Cells(5).Value)
        Assert.Contains("Bend.Type = 3", Text("PLATE.SLDPRT"))
        Assert.Contains("Dim D2 = 0.12", Text("PLATE.SLDPRT"))
        Assert.Contains("SkippedItemArray = 1,2", Text("BOX.SLDPRT"))
        Assert.Contains("WeldmentProfilePath = " & D & "profiles\tube.sldlfp", Text("BOX.SLDPRT"))
    End Sub

    <Fact>
    Public Sub ModulesFromTheLibrary()
        Model("PLATE_C.SLDPRT", Plate)
        Model("TOP.SLDASM", "[Component PLATE-1]", "Path = PLATE.SLDPRT", "[Component SUB-1]", "Path = SUB.SLDASM", "[Component PLATE_C-1]", "Path = PLATE_C.SLDPRT")
        For Each f In {"a", "b"}
            ' Two library folders hold a BOX; the a copy is the one chosen.
            Model("lib/" & f & "/BOX.SLDPRT", "[Feature Sketch1]", "Type = ProfileFeature", "Dim D1 = 0.07")
        Next
        ' A library folder that does not exist gives the first message.
        Field("g_ModlibPath") = Path.Combine(Dir, "nolib")
        OpenTop()
        SetData(7)
        Assert.Equal("未发现模块库目录，请检查设置。", Dialogs.Texts.Last())
        Form.S_ModlibPath.Text = Path.Combine(Dir, "lib")
        Form.S_TempPath.Text = Dir
        ' Saving the settings is what makes the new library and temp paths take effect.
        Click(Form.Save)
        Assert.Equal("设置信息保存成功！", Dialogs.Texts.Last())
        Form.TabControlMain.SelectedTab = Form.TabPageAdv
        ' With S_ReplacePart, PLATE_C-1 is swapped for PLATE, which shows up as PLATE-2, and SUB
        ' is left alone.
        Form.S_ReplacePart.Checked = True
        Form.S_CheckReplace.Checked = True
        SetData(7)
        Assert.Equal("替换了【1】个模块组件。", Dialogs.Texts.Last())
        Assert.Contains("[Component PLATE-2]" & vbLf & "Path = PLATE.SLDPRT", Text("TOP.SLDASM").Replace(vbCr, ""))
        Assert.DoesNotContain("lib", Text("SUB.SLDASM"))
        Form.S_ReplacePart.Checked = False
        ' Without it, SUB's BOX is replaced by the library copy in lib\a.
        SetData(7)
        Assert.Equal("替换了【1】个模块组件。", Dialogs.Texts.Last())
        Assert.Contains("Path = lib\a\BOX.SLDPRT", Text("SUB.SLDASM"))
    End Sub

    <Fact>
    Public Sub DrawingsSelectedAndMenus()
        OpenTop()
        Form.ComboBoxGetData.SelectedIndex = 5
        Form.btnGetData.PerformClick()
        Model("SUB-B.SLDDRW", "[Document]", "Reference = SUB.SLDASM", "[Properties]", "版本 = B")
        Model("PLATE-B.SLDDRW", "[Document]", "Reference = PLATE.SLDPRT")
        ' Drawings whose name is the original plus -B are the updated versions.
        Field("g_NewDrwName") = "-B"
        Form.DataGridViewFiles5.ClearSelection()
        Form.DataGridViewFiles5.Rows(1).Selected = True
        ' Only the selected SUB row is replaced by SUB-B's content; PLATE's row keeps status 1 and
        ' its original file.
        SetData(8)
        Assert.Equal({"1-自动更新", "5-已更新"}, Column(Form.DataGridViewFiles5, 4))
        Assert.Contains("; 原图", Text("PLATE.SLDDRW"))
        Assert.Contains("版本 = B", Text("SUB.SLDDRW"))
        Assert.DoesNotContain("; 原图", Text("SUB.SLDDRW"))

        Dim grid = Form.DataGridViewFiles5
        ' The loop runs twice: first the menu of DataGridViewFiles5, then the same three items on
        ' DataGridViewProd5; the two grids share row statuses.
        For Each m In {({Form.ToolStripMenuItem1, Form.ToolStripMenuItem2, Form.ToolStripMenuItem3}), ({Form.ToolStripMenuItemM1, Form.ToolStripMenuItemM2, Form.ToolStripMenuItemM3})}
            grid.CurrentCell = grid.Rows(1).Cells(0)
            ' The first item opens the current row's drawing, which becomes the active document.
            m(0).PerformClick()
            Assert.EndsWith(CStr(grid.Rows(1).Cells(2).Value), Sw.ActiveDoc.GetPathName())
            Assert.Equal({"3-已打开", "3-已打开"}, {Form.DataGridViewFiles5.Rows(1).Cells(4).Value, Form.DataGridViewProd5.Rows(1).Cells(4).Value})
            grid.CurrentCell = grid.Rows(0).Cells(0)
            m(1).PerformClick()
            Assert.Equal({"5-已更新", "5-已更新"}, {Form.DataGridViewFiles5.Rows(0).Cells(4).Value, Form.DataGridViewProd5.Rows(0).Cells(4).Value})
            Assert.Equal(Drawing.Color.MintCream, Form.DataGridViewProd5.Rows(0).Cells(4).Style.BackColor)
            ' Restores the original PLATE drawing so the third item, which updates every row, has
            ' something to replace.
            Model("PLATE.SLDDRW", "[Document]", "Reference = PLATE.SLDPRT", "; 原图")
            m(2).PerformClick()
            Assert.Equal({"5-已更新", "5-已更新"}, Column(grid, 4))
            Assert.DoesNotContain("; 原图", Text("PLATE.SLDDRW"))
            ' The menu of DataGridViewProd5 (tab 自动设计).
            grid = Form.DataGridViewProd5
            Form.TabControlMain.SelectedTab = Form.TabPageMain
        Next

        Form.TabControlMain.SelectedTab = Form.TabPageAdv
        Model("x.xlsx", "")
        ' Sets the file the next open-file dialog returns; the box shows it with backslashes.
        ChooseFile(Path.Combine(Dir, "x.xlsx"))
        Click(Form.btnBrowse)
        Assert.Equal(Path.Combine(Dir, "x.xlsx").Replace("/", "\"), Form.txtBorwse.Text)
    End Sub

    <Fact>
    Public Sub MistakesTheCodeChecks()
        SetData(0)
        Assert.Equal("请先指定Excel参数文件。", Dialogs.Texts.Last())
        Form.txtBorwse.Text = D & "none.xlsx"
        SetData(0)
        Assert.Equal("未发现参数文件，请检查路径是否正确。", Dialogs.Texts.Last())
        ' A workbook with a single sheet, so reading it fails later at ReadExcel-0.
        Using wb As New ClosedXML.Excel.XLWorkbook()
            wb.AddWorksheet("参数表")
            wb.SaveAs(Path.Combine(Dir, "one.xlsx"))
        End Using
        Form.txtBorwse.Text = D & "one.xlsx"
        SetData(0)
        ' A workbook is found but no structure has been extracted yet.
        Assert.Equal("请先打开对应的SW总装模型，并【提取总装结构】。", Dialogs.Texts.Last())
        SetData(3)
        Assert.Equal("请先在SOLIDWORKS中打开模型。", Dialogs.Texts.Last())
        ' A part is open, but states need the extracted assembly.
        Sw.OpenDoc6(D & "PLATE.SLDPRT", 0, 0, "", 0, 0)
        SetData(3)
        Assert.Equal("请先打开对应的SW总装模型，并【提取总装结构】。", Dialogs.Texts.Last())

        OpenTop()
        SetData(0)
        Assert.EndsWith("Err: ReadExcel-0", Dialogs.Texts.Last())
        ' Without edition 3, only G_SksInfo is set and no TOP_ workbook is written.
        SetData(1)
        Assert.Equal("当前版本不支持管理功能。", Global.AutoWorks.G_SksInfo)
        Assert.Empty(Directory.GetFiles(Dir, "TOP_*"))
        ' D9 does not exist in the part, so applying it reports the name.
        Form.DataGridViewFiles4.Rows.Add("1", "D9", "D9@Sketch1", "", "5", "")
        SetData(5)
        Assert.Contains("可能参数名【D9@Sketch1】定义有误", Dialogs.Texts.Last())
        ' With PLATE active instead of TOP, deleting suppressed components is refused.
        Sw.OpenDoc6(D & "PLATE.SLDPRT", 0, 0, "", 0, 0)
        SetData(6)
        Assert.Equal("请先关闭无关文件，激活匹配的总成文件窗口。", Dialogs.Texts.Last())
        ' No operation is selected.
        Form.ComboBoxSetData.SelectedIndex = -1
        Form.btnSetData.PerformClick()
        Assert.Equal("请重新选择正确的操作类型。", Dialogs.Texts.Last())
    End Sub
End Class
