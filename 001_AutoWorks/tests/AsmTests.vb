' Tab 自动装配: the assembly table built from a top assembly and parts in the SolidWorks stand-in's format,
' exported, imported and mated; the table's context menu; the mistakes the code reports.
Public Class AsmTests
    Inherits FormTest
    ''' <summary>
    ''' Top assembly path with backslashes, the form in which the export writes it into cell (1,2)
    ''' of the 自动装配 sheet; the mistakes test also builds wrong paths from it by replacing the file
    ''' name.
    ''' </summary>
    Private ReadOnly Root As String

    Public Sub New()
        Call New Global.SolidWorks.Interop.sldworks.SldWorks().ExitApp()
        ' The top assembly carries coordinate system CS1 and reference point PT1, the target
        ' entities of the first and third rows that TableBuiltExportedImportedAndMated mates.
        File.WriteAllText(Path.Combine(Dir, "Frame.SLDASM"), "[Feature CS1]" & vbLf & "Type = CoordSys" & vbLf & "[Feature PT1]" & vbLf & "Type = RefPoint")
        ' Bracket has two configurations, so a row's second value (Short or Long) can be checked
        ' after export and mating; its CS0, AX0 and plane 上视 are the entities the rows name.
        File.WriteAllText(Path.Combine(Dir, "Bracket.SLDPRT"), "[Configuration Short]" & vbLf & "[Configuration Long]" & vbLf &
            "[Feature CS0]" & vbLf & "Type = CoordSys" & vbLf & "[Feature AX0]" & vbLf & "Type = RefAxis" & vbLf & "[Feature 上视]" & vbLf & "Type = RefPlane")
        ' Pin carries AX0, PT0 and 上视 but no PT9, so the row in the mistakes test that names PT9
        ' cannot be mated.
        File.WriteAllText(Path.Combine(Dir, "Pin.SLDPRT"), "[Feature AX0]" & vbLf & "Type = RefAxis" & vbLf & "[Feature PT0]" & vbLf & "Type = RefPoint" & vbLf & "[Feature 上视]" & vbLf & "Type = RefPlane")
        Root = Dir.Replace("/", "\") & "\Frame.SLDASM"
        ' The gate test shows why these are on: with G_RegEdition(2) off option 1 is refused, and
        ' with G_RegEdition(1) off option 0 is refused too, both reported in G_SksInfo.
        Global.AutoWorks.G_RegOK = True
        Global.AutoWorks.G_RegEdition(1) = True
        Global.AutoWorks.G_RegEdition(2) = True
        ' Selecting the tab makes its buttons visible; PerformClick does nothing on a hidden
        ' button.
        Form.TabControlMain.SelectedTab = Form.TabPageAsm
        Application.DoEvents()
    End Sub

    ' Clicks btn with the file dialog answered by the given path.
    Private Sub Browse(file As String, btn As Action)
        ChooseFile(file)
        btn()
        ' Reset after the click: later message boxes get Yes again, and a later file dialog is not
        ' filled with this file.
        Dialogs.Answer = DialogResult.Yes
        Dialogs.OnDialog = Nothing
    End Sub

    ''' <summary>
    ''' As the tests use them, option 0 takes the browsed path as top assembly, 1 adds the browsed
    ''' part as a row, 2 exports, 3 imports a workbook and 4 mates every row.
    ''' </summary>
    Private Sub Op(n As Integer)
        Form.ComboBoxAsm.SelectedIndex = n
        Form.btnAsmOption.PerformClick()
    End Sub

    ' 指定总成文件, then one row per part: browse, mate data, 追加子装文件 (the last through the mate menu).
    Private Sub Build(ParamArray rows()() As Object)
        ' Each row of rows is {part name, configuration, target component, mate type, part entity,
        ' target entity, flag}; values 1 to 6 go into cells 2 to 7 of DataGridViewMate's first
        ' row, e.g. Bracket's "Long" lands in cell 2 and CS1 in cell 6.
        Form.ComboBoxAsm.SelectedIndex = 0
        Browse(Path.Combine(Dir, "Frame.SLDASM"), AddressOf Form.btnAsmPath.PerformClick)
        Op(0)
        For r = 0 To rows.Length - 1
            ' Op(0) leaves option 0 selected, so each part row selects option 1 again before its
            ' browse and click.
            Form.ComboBoxAsm.SelectedIndex = 1
            Dim p = Path.Combine(Dir, rows(r)(0) & ".SLDPRT")
            ' The last row goes through the menu items TSM002001 (browse) and TSM002002 (add)
            ' instead of the buttons, so one Build covers both routes; with three rows, rows 1 and
            ' 2 use btnAsmPath and btnAsmOption and row 3 the menu.
            If r < rows.Length - 1 Then Browse(p, AddressOf Form.btnAsmPath.PerformClick) Else Browse(p, AddressOf Form.TSM002001.PerformClick)
            For j = 1 To 6
                Form.DataGridViewMate.Rows(0).Cells(j + 1).Value = rows(r)(j)
            Next
            If r < rows.Length - 1 Then Form.btnAsmOption.PerformClick() Else Form.TSM002002.PerformClick()
        Next
    End Sub

    Private Function Col(j As Integer) As String()
        ' & "" turns an empty cell (Nothing) into "", so Col(3) returns "" for rows without a
        ' configuration; column 0 holds the mated status, 1 the row number, 2 the instance name, 3
        ' the configuration.
        Return Form.DataGridViewAsm.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(j).Value & "")).ToArray()
    End Function

    Private Function Tree() As String()
        Return Form.TreeViewAsm.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    <Fact>
    Public Sub TableBuiltExportedImportedAndMated()
        Build({"Bracket", "Long", "#RootAsm#", "坐标系", "CS0", "CS1", False}, {"Pin", "", "Bracket-1", "基准轴", "AX0", "AX0", True},
              {"Pin", "", "Frame-1", "基准点", "PT0", "PT1", False})
        ' Instance names count per part in row order: the two Pin rows become Pin-1 and Pin-2, and
        ' Bracket-1 is the name the second row gives as its target.
        Assert.Equal({"Bracket-1", "Pin-1", "Pin-2"}, Col(2))
        Assert.Equal({"1", "2", "3"}, Col(1))
        Assert.Equal("Frame", Form.TreeViewAsm.Nodes(0).Text)
        Assert.Equal({"Bracket-1", "Pin-1", "Pin-2"}, Tree())

        ' The export is named ASM_<top assembly name>_<today as yyyyMMdd>.xlsx and written beside
        ' the top assembly; afterwards the path box holds it.
        Dim xlsx = "ASM_Frame_" & Date.Today.ToString("yyyyMMdd") & ".xlsx"
        Op(2)
        Assert.Equal(Dir.Replace("/", "\") & "\" & xlsx, Form.TextAsmPath.Text)
        Assert.Equal("自动装配数据导出完毕。", Dialogs.Texts.Last())
        Dim xl As New Microsoft.Office.Interop.Excel.Application
        Dim sh = xl.Workbooks.Open(Path.Combine(Dir, xlsx)).Worksheets("自动装配")
        ' Sheet cells sit one column right of the grid's: instance name (grid 2) in column 3,
        ' configuration (grid 3) in column 4; data rows start at row 3 below the path row and the
        ' header row, so Pin-2, the third grid row, is in row 5.
        Assert.Equal({"总成文件", Root, "状态", "路径", "Bracket-1", "Long", "基准轴", "Pin-2"},
                     {sh.Cells(1, 1).Value, sh.Cells(1, 2).Value, sh.Cells(2, 1).Value, sh.Cells(2, 10).Value, sh.Cells(3, 3).Value, sh.Cells(3, 4).Value, sh.Cells(4, 6).Value, sh.Cells(5, 3).Value})
        xl.Quit()

        ' Clearing table and tree first means the import below has to rebuild both from the
        ' workbook alone.
        Form.TSM102004.PerformClick()
        Assert.Equal(0, Form.DataGridViewAsm.Rows.Count + Form.TreeViewAsm.Nodes.Count)
        Form.ComboBoxAsm.SelectedIndex = 3
        Browse(Path.Combine(Dir, xlsx), AddressOf Form.btnAsmPath.PerformClick)
        Form.btnAsmOption.PerformClick()
        Assert.Equal("自动装配信息读取完毕。", Dialogs.Texts.Last())
        Assert.Equal({"Bracket-1", "Pin-1", "Pin-2"}, Tree())
        ' The configuration survives the round trip; rows without one come back empty.
        Assert.Equal({"Long", "", ""}, Col(3))

        ' Mating all rows writes a component section per instance into Frame.SLDASM and one mate
        ' feature per row, named AW<row>_<part entity>_<target entity> (row 1: AW1_CS0_CS1);
        ' entities are written as entity@instance, and the second row, the only one flagged True,
        ' appears with Alignment = anti-aligned.
        Op(4)
        Assert.Equal("自动装配已完成，请检查总成文件。", Dialogs.Texts.Last())
        Assert.Equal({"True", "True", "True"}, Col(0))
        Dim asm = File.ReadAllText(Path.Combine(Dir, "Frame.SLDASM"))
        For Each s In {"[Component Bracket-1]", "Configuration = Long", "[Component Pin-1]", "[Component Pin-2]", "[Feature AW1_CS0_CS1]",
                       "Type = MateCoordinate", "Entity1 = AX0@Pin-1", "Entity2 = AX0@Bracket-1", "Alignment = anti-aligned", "[Feature AW3_PT0_PT1]"}
            Assert.Contains(s, asm)
        Next
    End Sub

    <Fact>
    Public Sub ContextMenuMovesDeletesResetsAndMatesRows()
        Build({"Bracket", "Short", "#RootAsm#", "坐标系", "CS0", "CS1", False}, {"Pin", "", "Bracket-1", "基准面", "上视", "上视", False})
        Dim g = Form.DataGridViewAsm
        g.CurrentCell = g.Rows(1).Cells(2)
        ' TSM102001 moves the current row up and TSM102002 down; row numbers and tree order follow
        ' the move.
        Form.TSM102001.PerformClick()
        Assert.Equal({"Pin-1", "Bracket-1"}, Col(2))
        Assert.Equal({"1", "2"}, Col(1))
        Assert.Equal({"Pin-1", "Bracket-1"}, Tree())
        Form.TSM102002.PerformClick()
        Assert.Equal({"Bracket-1", "Pin-1"}, Col(2))

        g.CurrentCell = g.Rows(0).Cells(2)
        ' TSM102006 mates only the current row and reports its 1-based number; Pin-1 is not yet
        ' written to the file.
        Form.TSM102006.PerformClick()
        Assert.Equal("已装配到指定行（1）。", Dialogs.Texts.Last())
        Assert.Equal({"True", "False"}, Col(0))
        Assert.DoesNotContain("Pin-1", File.ReadAllText(Path.Combine(Dir, "Frame.SLDASM")))
        g.CurrentCell = g.Rows(1).Cells(2)
        ' TSM102007 on the second row mates it too; Bracket-1, placed by the first mate, must
        ' occur only once, which the split count checks (n occurrences give n+1 pieces).
        Form.TSM102007.PerformClick()
        Assert.Equal({"True", "True"}, Col(0))
        Dim asm = File.ReadAllText(Path.Combine(Dir, "Frame.SLDASM"))
        Assert.Contains("[Feature AW2_上视_上视]", asm)
        Assert.Equal(1, asm.Split({"[Component Bracket-1]"}, StringSplitOptions.None).Length - 1)

        ' TSM102005 sets every status back to False.
        Form.TSM102005.PerformClick()
        Assert.Equal({"False", "False"}, Col(0))
        g.CurrentCell = g.Rows(0).Cells(2)
        ' TSM102003 deletes the current row; numbering and tree shrink to the remaining Pin-1.
        Form.TSM102003.PerformClick()
        Assert.Equal({"Pin-1"}, Col(2))
        Assert.Equal({"1"}, Col(1))
        Assert.Equal({"Pin-1"}, Tree())
        Form.TSM102004.PerformClick()
        Assert.Equal(0, g.Rows.Count + Form.TreeViewAsm.Nodes.Count)
    End Sub

    <Fact>
    Public Sub ReportsGatesNoTopAssemblyAndMissingReference()
        ' Edition gates report through G_SksInfo, not a dialog: option 1 needs edition 2, option 0
        ' edition 1.
        Global.AutoWorks.G_RegEdition(2) = False
        Op(1)
        Assert.Equal("当前版本不支持此功能。", Global.AutoWorks.G_SksInfo)
        Global.AutoWorks.G_RegEdition(1) = False
        Op(0)
        Assert.Equal("体验版不支持自动装配功能。", Global.AutoWorks.G_SksInfo)
        Global.AutoWorks.G_RegEdition(1) = True
        Global.AutoWorks.G_RegEdition(2) = True

        ' With an empty path box option 0 asks for a path; a part path is then refused as not an
        ' assembly.
        Op(0)
        Assert.Equal("请先指定总成文件路径。", Dialogs.Texts.Last())
        Form.TextAsmPath.Text = Root.Replace("Frame.SLDASM", "Pin.SLDPRT")
        Op(0)
        Assert.Equal("您必须指定SOLIDWORKS装配体文件。", Dialogs.Texts.Last())
        ' A part cannot be added before a top assembly is set, and export with an empty table is
        ' refused.
        Form.ComboBoxAsm.SelectedIndex = 1
        Browse(Path.Combine(Dir, "Pin.SLDPRT"), AddressOf Form.btnAsmPath.PerformClick)
        Form.btnAsmOption.PerformClick()
        Assert.Equal("请先指定总成文件。", Dialogs.Texts.Last())
        Op(2)
        Assert.Equal("先定义装配信息。", Dialogs.Texts.Last())
        ' A missing workbook is reported before anything is read.
        Form.TextAsmPath.Text = Root.Replace("Frame.SLDASM", "none.xlsx")
        Form.ComboBoxAsm.SelectedIndex = 3
        Form.btnAsmOption.PerformClick()
        Assert.Equal("未发现Excel文件，请检查路径是否正确。", Dialogs.Texts.Last())

        ' The second row names PT9, which Pin lacks: the message ends with the mating error, the
        ' first row is still mated and only the failed row stays False.
        Build({"Bracket", "", "#RootAsm#", "坐标系", "CS0", "CS1", False}, {"Pin", "", "Bracket-1", "基准点", "PT9", "PT1", False})
        Op(4)
        Assert.EndsWith("Err: AutoMating-添加配合时出现错误", Dialogs.Texts.Last())
        Assert.Equal({"True", "False"}, Col(0))
    End Sub
End Class
