Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "处理数据"

    ''' <summary>
    ''' 处理数据：按 ComboBoxSetData 选中的项执行。项的顺序见 g_ComboBoxSetData（与界面语言无关）：
    ''' 0 读取参数文件，1 生成参数文件，2 修改尺寸名称，3 更新模型状态，4 更新模型属性，5 更新尺寸数值，
    ''' 6 删除压缩组件，7 替换模块组件，8 更新选中图纸。改动模型的项（2-7）随后重建并保存当前模型及其改动的组件。
    ''' </summary>
    Private Sub btnSetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetData.Click
        Try
            ' IndexOf on g_ComboBoxSetData turns the shown text into a fixed position, independent
            ' of language; text not found gives -1 and reaches Case Else.
            Dim Index As Integer = Array.IndexOf(g_ComboBoxSetData, ComboBoxSetData.Text)
            Select Case Index
                Case 0
                    '//读取参数文件
                    Call ReadParaFile()

                Case 1
                    '//生成参数文件
                    If G_RegEdition(3) = False Then
                        ' The localized edition message is put in G_SksInfo before the edition
                        ' dialog opens, and WriteExcel is not run.
                        G_SksInfo = "当前版本不支持管理功能。"
                        G_SksInfo = GetLanguage(G_SksInfo, "MSG001148")
                        Dim editionForm As New MelvoViaSoft()
                        editionForm.ShowDialog()
                        Exit Sub
                    End If
                    Call WriteExcel()

                ' Items 2 to 7 all act on the running SOLIDWORKS session; if ConnectSldWorks
                ' throws, the user is asked to start it and nothing else runs.
                Case 2 To 7
                    Try
                        ConnectSldWorks(True)
                    Catch ex As Exception
                        msgStr = "请先启动SOLIDWORKS程序。"
                        msgStr = GetLanguage(msgStr, "ERR001003")
                        MsgBox(ex.Message & vbCrLf & msgStr)
                        Exit Sub
                    End Try
                    '修改尺寸名称、更新模型属性、更新尺寸数值可针对当前打开的单个模型（提取单个模型之后）
                    If Not CheckAsm(Index = 2 Or Index = 4 Or Index = 5) Then Exit Sub
                    ' The top model is kept so it can be rebuilt and saved at the end, and put
                    ' back into swModel before the automatic DelSuppress, whatever the chosen
                    ' routine leaves in swModel.
                    Dim TopModel As ModelDoc2 = swModel
                    Select Case Index
                        Case 2 : Call ModifyDimNames()
                        Case 3 : Call UpdateCompState()
                        Case 4 : Call UpdateProps()
                        Case 5
                            '//更新尺寸数值：组件按结构树中的层级路径从装配体中打开
                            g_AdvMode = True
                            Call SetAllDimValue(False)
                            g_AdvMode = False
                        Case 6 : Call DelSuppress()
                        Case 7 : Call ReplaceModules()
                    End Select
                    '自动删除压缩件：更新模型状态、尺寸数值之后
                    If S_DelSuppress.Checked And (Index = 3 Or Index = 5) And swAssembly IsNot Nothing Then
                        swModel = TopModel
                        Call DelSuppress()
                    End If
                    Dim error0, warning0 As Integer
                    ' False rebuilds the top level and every subassembly; the silent save with
                    ' SaveReferenced then also writes the changed component files.
                    TopModel.ForceRebuild3(False)
                    TopModel.Save3(swSaveAsOptions_e.swSaveAsOptions_Silent Or swSaveAsOptions_e.swSaveAsOptions_SaveReferenced, error0, warning0)

                Case 8
                    '//更新选中图纸：新图纸模板在装配体所在目录中查找
                    TabControlFiles.SelectedTab = TabPageDrw
                    ' g_RootPath is switched to the folder of g_asmPath only for CopyNewDrw and
                    ' restored before RebuildDrw.
                    Dim RootPath As String = g_RootPath
                    g_RootPath = GetLeftStr2(g_asmPath, "\", 0)
                    Call CopyNewDrw(True)
                    g_RootPath = RootPath
                    Call RebuildDrw(True)

                Case Else
                    msgStr = "请重新选择正确的操作类型。"
                    msgStr = GetLanguage(msgStr, "MSG001037")
                    MsgBox(msgStr)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: SetData")
        End Try
    End Sub

    ''' <summary>
    ''' 当前打开的模型（swModel）须为结构树（子装结构时子装树）的顶层装配体；AllowCurrent 且 g_Current 时可为任一模型。
    ''' </summary>
    Private Function CheckAsm(ByVal AllowCurrent As Boolean) As Boolean
        ' IIf evaluates both arrays and picks one; the choice must match the list that the caller
        ' works on.
        Dim Tree(,) As String = IIf(ShowSubTree.Checked, g_SubTree, g_Tree)
        ' swModel and swAssembly are refreshed from the active window on each call, so later
        ' routines act on that document; swAssembly is Nothing for a part or drawing.
        swModel = swApp.ActiveDoc
        swAssembly = TryCast(swModel, AssemblyDoc)
        If swModel Is Nothing Then
            msgStr = "请先在SOLIDWORKS中打开模型。"
            msgStr = GetLanguage(msgStr, "MSG001053")
        ElseIf AllowCurrent And g_Current Then
            Return True
        ElseIf Tree Is Nothing Then
            msgStr = "请先打开对应的SW总装模型，并【提取总装结构】。"
            msgStr = GetLanguage(msgStr, "MSG001067")
        ElseIf GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper <> Tree(0, Info_Path) Or swAssembly Is Nothing Then
            msgStr = "请先关闭无关文件，激活匹配的总成文件窗口。"
            msgStr = GetLanguage(msgStr, "MSG001055")
        Else
            Return True
        End If
        ' Each failing branch arrives here with its own message.
        MsgBox(msgStr)
        Return False
    End Function

    ''' <summary>
    ''' 按层级路径（"TOP\SUB-1\PART-1"）在 swModel 中选中组件并返回；没有时为 Nothing。
    ''' </summary>
    Private Function SelectComp(ByVal CompPath As String) As Component2
        ' Backslashes become slashes, e.g. "TOP\SUB-1\PART-1" becomes "TOP/SUB-1/PART-1", before
        ' DocNameString; Append is False, so the previous selection is replaced.
        swModel.Extension.SelectByID2(DocNameString(Replace(CompPath & "", "\", "/")), "COMPONENT", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
        ' The component stays selected; UpdateCompState, DelSuppress and ReplaceModules depend on
        ' that for EditSuppress2, EditDelete and ReplaceComponents2, which act on the current
        ' selection.
        Return swModel.SelectionManager.GetSelectedObject6(1, -1)
    End Function

    ''' <summary>
    ''' 列表中标号所指的模型：结构树的组件行为该组件的模型（压缩时为 Nothing），顶层（0）及当前模型（-1）为 swModel。
    ''' </summary>
    Private Function TreeModel(ByVal ID As Object) As ModelDoc2
        Dim Tree(,) As String = IIf(ShowSubTree.Checked, g_SubTree, g_Tree)
        ' Val of an empty or non-numeric ID is 0; 0 and -1 fall below 1, so such rows use swModel
        ' itself.
        If Val(ID & "") < 1 Then Return swModel
        ' The row's Info_Comp text, cut at "<" by GetLeftStr, serves as the selection path; this
        ' call also changes the current selection.
        Dim swComp As Component2 = SelectComp(GetLeftStr(Tree(Val(ID), Info_Comp), "<", 1))
        If swComp Is Nothing Then Return Nothing
        Return swComp.GetModelDoc2
    End Function

    ''' <summary>
    ''' 读取参数文件：txtBorwse 中的参数文件读入各列表；尺寸列表按（行, 列）存入 g_NewList（子装结构时 g_NewSubList）：
    ''' 0 标号、1 参数说明、2 参数全名、3 原参数值、4 新参数值（与原参数值相同时为空）、5 参数性质。
    ''' </summary>
    Private Sub ReadParaFile()
        ' ReadExcel reports through g_ReadOK; on failure the stored lists stay as they were.
        Call ReadExcel("")
        If Not g_ReadOK Then Exit Sub
        ' Cleared so CheckAsm again requires the tree's top assembly, because the list IDs refer
        ' to tree rows.
        g_Current = False
        ' With the blank new row removed, Rows.Count counts data rows only; an empty grid gives an
        ' upper bound of -1 and the loop does nothing.
        DataGridViewFiles4.AllowUserToAddRows = False
        Dim NewList(DataGridViewFiles4.Rows.Count - 1, 5) As String
        For i As Integer = 0 To UBound(NewList)
            For j As Integer = 0 To 5
                NewList(i, j) = DataGridViewFiles4.Rows(i).Cells(j).Value & ""
            Next
            ' E.g. an original value "100" with a new value "100" leaves the new value blank, so
            ' only values that differ count as new.
            If NewList(i, 4) = NewList(i, 3) Then NewList(i, 4) = ""
        Next
        If ShowSubTree.Checked Then g_NewSubList = NewList Else g_NewList = NewList
        TabControlFiles.SelectedTab = TabPageDim
        ShowNewDim.Checked = True
        Call WriteAllDims()
    End Sub

    ''' <summary>
    ''' 修改尺寸名称：读取的参数文件中参数说明（新名称）与参数全名中“@”之前的名称不同的尺寸，按 ModifyDimName 的选择
    ''' （G_ModifyDimName）：2 模型中的尺寸改为新名称，1 参数文件中的参数全名按新名称更正，随后重新读取参数文件。
    ''' </summary>
    Private Sub ModifyDimNames()
        Dim List(,) As String = IIf(ShowSubTree.Checked, g_NewSubList, g_NewList)
        If List Is Nothing Then
            msgStr = "请先读取参数文件。"
            msgStr = GetLanguage(msgStr, "MSG001129")
            MsgBox(msgStr)
            Exit Sub
        End If
        Dim dlg As New ModifyDimName
        dlg.ShowDialog()
        ' The dialog sets G_ModifyDimName as bit flags: 2 renames in the model, 1 corrects the
        ' file, 3 does both, and 0 cancels.
        If G_ModifyDimName = 0 Then Exit Sub
        ' True when the new name is set, does not start with "[", the full name holds "@" and its
        ' part before "@" differs; e.g. "Width" with "D1@Sketch1" is true, "D1" with "D1@Sketch1"
        ' is false.
        Dim Renamed = Function(NewName As String, FullName As String) NewName <> "" And Strings.Left(NewName, 1) <> "[" And InStr(FullName, "@") > 0 And GetLeftStr(FullName, "@", 0) <> NewName
        Dim DimCount As Integer = 0, ExcelCount As Integer = 0
        For i As Integer = 0 To UBound(List)
            If (G_ModifyDimName And 2) <> 0 AndAlso Renamed(List(i, 1), List(i, 2)) Then
                Dim cModel As ModelDoc2 = TreeModel(List(i, 0))
                Dim swDim As Dimension = Nothing
                ' A suppressed or unselectable component gives no model and is reported the same
                ' way as a missing dimension.
                If cModel IsNot Nothing Then swDim = cModel.Parameter(List(i, 2))
                If swDim Is Nothing Then
                    msgStr = "模型中未发现尺寸【" & List(i, 2) & "】。"
                    msgStr = GetLanguage(msgStr, "MSG001124")
                    msgStr = Replace(msgStr, "$##$", List(i, 2))
                    MsgBox(msgStr)
                Else
                    swDim.Name = List(i, 1)
                    ' List is the same array object as g_NewList or g_NewSubList, so the rebuilt
                    ' full name, e.g. "Width@Sketch1" from "D1@Sketch1", is what WriteAllDims
                    ' later shows.
                    List(i, 2) = List(i, 1) & "@" & GetRightStr(List(i, 2), "@", 0)
                    DimCount = DimCount + 1
                End If
            End If
        Next
        ' The file is corrected only when bit 1 is set and the path in txtBorwse exists.
        If (G_ModifyDimName And 1) <> 0 And txtBorwse.Text <> "" AndAlso Dir(txtBorwse.Text) <> "" Then
            Dim xlApp As Excel.Application = CreateObject("Excel.Application")
            ' Alerts are off so saving over the same path does not prompt.
            xlApp.DisplayAlerts = False
            Dim xlBook As Excel.Workbook = xlApp.Workbooks.Open(txtBorwse.Text, , , , G_ExcelOpenPass, G_ExcelWritePass)
            Dim xlSheet As Excel.Worksheet = xlBook.Worksheets(Val(S_Sheet.Text))
            Dim RowIndex As Integer = Val(S_RowStart.Text)
            Dim i As Integer = 0, r As Integer, c As Integer
            '结构树表各行第12列为其参数块的列号，参数块自 RowIndex+5 行起：参数说明、参数全名、原参数值、新参数值
            While xlSheet.Cells(RowIndex + 3 + i, 2).Value <> Nothing
                ' An empty or non-numeric block column gives 0, and AndAlso then keeps the inner
                ' loop from reading any cell.
                c = Val(xlSheet.Cells(RowIndex + 3 + i, 12).Value & "")
                r = 0
                ' Each block ends at its first empty full-name cell.
                While c > 0 AndAlso xlSheet.Cells(RowIndex + 5 + r, c + 1).Value <> Nothing
                    If Renamed(xlSheet.Cells(RowIndex + 5 + r, c).Value & "", xlSheet.Cells(RowIndex + 5 + r, c + 1).Value & "") Then
                        ' The same Renamed rule as the model pass is applied, so the file and the
                        ' model stay in step.
                        xlSheet.Cells(RowIndex + 5 + r, c + 1).Value = xlSheet.Cells(RowIndex + 5 + r, c).Value & "@" & GetRightStr(xlSheet.Cells(RowIndex + 5 + r, c + 1).Value, "@", 0)
                        ExcelCount = ExcelCount + 1
                    End If
                    r = r + 1
                End While
                i = i + 1
            End While
            ' The workbook is saved over itself with the same open and write passwords.
            xlBook.SaveAs(txtBorwse.Text, , G_ExcelOpenPass, G_ExcelWritePass)
            xlBook.Close()
            xlApp.Quit()
        End If
        msgStr = "参数文件中更正了【" & ExcelCount & "】个参数全名，" & vbCrLf & "模型中修改了【" & DimCount & "】个尺寸名称。"
        msgStr = GetLanguage(msgStr, "MSG001125")
        msgStr = Replace(msgStr, "$#1#$", ExcelCount)
        msgStr = Replace(msgStr, "$#2#$", DimCount)
        MsgBox(msgStr)
        ' When the file changed, it is read again so the lists come from the corrected file;
        ' otherwise only the in-memory renames are redisplayed.
        If ExcelCount > 0 Then Call ReadParaFile() Else Call WriteAllDims()
    End Sub

    ''' <summary>
    ''' 更新模型状态：DataGridViewFiles2 的各组件行（第0行为顶层装配体）：状态为“1-变配置”时组件换用配置列的配置，
    ''' “2-变压缩”时按压缩列（Y/N）压缩或解除压缩；替换文件名不为空时组件换为该文件（只有文件名时在组件文件所在目录中）。
    ''' </summary>
    Private Sub UpdateCompState()
        Dim swComp As Component2
        Dim NewFile As String
        Dim n As Integer = 0
        ' Row 0 is the top assembly and is skipped; columns used are 1 path, 3 replacement file, 4
        ' configuration, 5 Y/N and 6 state.
        For i As Integer = 1 To DataGridViewFiles2.Rows.Count - 1
            With DataGridViewFiles2.Rows(i)
                swComp = SelectComp(.Cells(1).Value)
                If swComp Is Nothing Then Continue For
                ' Only the first character of the state column is tested.
                If Strings.Left(.Cells(6).Value & "", 1) = "1" Then swComp.ReferencedConfiguration = .Cells(4).Value
                If Strings.Left(.Cells(6).Value & "", 1) = "2" Then
                    ' Only "Y" suppresses; any other value, including empty, unsuppresses the
                    ' selected component.
                    If .Cells(5).Value = "Y" Then swModel.EditSuppress2() Else swModel.EditUnsuppress2()
                End If
                ' A state change counts once; a replacement on the same row adds one more.
                If Strings.Left(.Cells(6).Value & "", 1) Like "[12]" Then n = n + 1
                NewFile = .Cells(3).Value & ""
                ' A bare file name is resolved against the component's folder, e.g. "B.SLDPRT" for
                ' "D:\Lib\A.SLDPRT" becomes "D:\Lib\B.SLDPRT".
                If NewFile <> "" And InStr(NewFile, "\") = 0 Then NewFile = GetLeftStr2(swComp.GetPathName, "\", 0) & "\" & NewFile
                ' The comparison ignores case, so a replacement by the component's own file is
                ' skipped.
                If NewFile <> "" And NewFile.ToUpper <> swComp.GetPathName.ToUpper Then
                    If Dir(NewFile) = "" Then
                        msgStr = "请检查SOLIDWORKS文件【" & NewFile & "】是否存在。"
                        msgStr = GetLanguage(msgStr, "MSG001012")
                        msgStr = Replace(msgStr, "$##$", NewFile)
                        MsgBox(msgStr)
                    Else
                        ' Only the selected instance is replaced, with column 4 as its
                        ' configuration, and mates are reattached.
                        swAssembly.ReplaceComponents2(NewFile, .Cells(4).Value & "", False, 0, True)
                        n = n + 1
                    End If
                End If
            End With
        Next
        msgStr = "更新了【" & n & "】项组件状态。"
        msgStr = GetLanguage(msgStr, "MSG001130")
        msgStr = Replace(msgStr, "$##$", n)
        MsgBox(msgStr)
    End Sub

    ''' <summary>
    ''' 更新模型属性：DataGridViewFiles3 各行的名称、代号、类型、材质写入该行模型该配置的自定义属性（属性名为 S_Name、S_Number、
    ''' S_Type、S_Material）。有材质库（S_MatPath）时，库中没有的材质换为默认材质（S_DefaultMat），并设为零件的材质。
    ''' </summary>
    Private Sub UpdateProps()
        ' Property names are taken from the settings boxes, so changing them there changes which
        ' properties are written.
        Dim PropNames() As String = {S_Name.Text, S_Number.Text, S_Type.Text, S_Material.Text}
        Dim cModel As ModelDoc2
        Dim swCustProp As CustomPropertyManager
        Dim Value As String
        Dim n As Integer = 0
        For Each row As DataGridViewRow In DataGridViewFiles3.Rows
            If row.IsNewRow Then Continue For
            ' Column 0 is the tree ID (see TreeModel); rows with no reachable model are skipped
            ' and not counted.
            cModel = TreeModel(row.Cells(0).Value)
            If cModel Is Nothing Then Continue For
            ' Column 2 names the configuration whose custom properties are written.
            swCustProp = cModel.Extension.CustomPropertyManager(row.Cells(2).Value & "")
            For j As Integer = 0 To 3
                Value = row.Cells(j + 3).Value & ""
                If j = 3 And Value <> "" And S_MatPath.Text <> "" AndAlso Dir(S_MatPath.Text) <> "" Then
                    ' The library file is searched as plain text for name="…", e.g. "Steel" looks
                    ' for name="Steel"; if absent, the default material replaces both the property
                    ' value and the applied material.
                    If InStr(My.Computer.FileSystem.ReadAllText(S_MatPath.Text), "name=""" & Value & """") = 0 Then Value = S_DefaultMat.Text
                    ' The material is applied only when GetDocType returns 1, through a late-bound
                    ' call.
                    If GetDocType(cModel.GetPathName) = 1 Then CObj(cModel).SetMaterialPropertyName2(row.Cells(2).Value & "", S_MatPath.Text, Value)
                End If
                ' Empty values are skipped, so existing properties of that name stay untouched.
                If Value <> "" Then swCustProp.Add3(PropNames(j), 30, Value, 2)
            Next
            ' Every reached model is counted, even when all its values were empty.
            n = n + 1
        Next
        msgStr = "更新了【" & n & "】个模型的属性信息。"
        msgStr = GetLanguage(msgStr, "MSG001131")
        msgStr = Replace(msgStr, "$##$", n)
        MsgBox(msgStr)
    End Sub

    ''' <summary>
    ''' 删除压缩组件：装配体（含各级子装配体）中压缩的组件从所在装配体中删除。
    ''' </summary>
    Private Sub DelSuppress()
        ' TopName is the top file name without folder or extension, e.g. "D:\P\Top.SLDASM" gives
        ' "Top"; it prefixes each selection path.
        Dim TopName As String = GetLeftStr2(GetRightStr2(swModel.GetPathName(), "\", 0), ".", 0)
        Dim n As Integer = 0
        ' False returns components at every level, not only the top level.
        For Each swComp As Component2 In swAssembly.GetComponents(False)
            If swComp.IsSuppressed Then
                SelectComp(TopName & "\" & swComp.Name2)
                ' Deletes whatever SelectComp left selected.
                swModel.EditDelete()
                n = n + 1
            End If
        Next
        msgStr = "删除了【" & n & "】个压缩组件。"
        msgStr = GetLanguage(msgStr, "MSG001126")
        msgStr = Replace(msgStr, "$##$", n)
        MsgBox(msgStr)
    End Sub

    ''' <summary>
    ''' 替换模块组件：组件的文件在模块库目录（g_ModlibPath 及其子目录）中有同名文件时，组件换为模块库中的文件。
    ''' S_ReplacePart：模块库中有多个同名文件时不替换；S_CheckReplace：模块库中没有的，同类（扩展名相同）且设计参数
    ''' （尺寸全名及数值）一致的零部件换为其中第一个的模型。
    ''' </summary>
    Private Sub ReplaceModules()
        If g_ModlibPath = "" OrElse Dir(g_ModlibPath, FileAttribute.Directory) = "" Then
            msgStr = "未发现模块库目录，请检查设置。"
            msgStr = GetLanguage(msgStr, "MSG001127")
            MsgBox(msgStr)
            Exit Sub
        End If
        ' The library root comes before its subfolders in the search list.
        Dim folderList() As String = {g_ModlibPath}
        Dim subFolderList() As String = GetSubFolders(g_ModlibPath)
        If subFolderList IsNot Nothing Then folderList = folderList.Concat(subFolderList).ToArray
        Dim TopName As String = GetLeftStr2(GetRightStr2(swModel.GetPathName(), "\", 0), ".", 0)
        ' Maps a type-and-dimension signature to the file of the first component that produced it.
        Dim SameDims As New Dictionary(Of String, String)
        Dim FileName As String, NewFile As String, Key As String
        Dim n As Integer = 0
        For Each swComp As Component2 In swAssembly.GetComponents(False)
            ' Suppressed components are neither replaced nor registered as signatures.
            If swComp.IsSuppressed Then Continue For
            FileName = GetRightStr2(swComp.GetPathName, "\", 0)
            NewFile = CheckFileInPath(folderList, FileName)
            ' With S_ReplacePart, a name found in more than one folder is ambiguous, e.g. present
            ' in the root and one subfolder gives 2 and no replacement; a backslash is added when
            ' a folder lacks one.
            If S_ReplacePart.Checked And folderList.Count(Function(f) Dir(f & IIf(Strings.Right(f, 1) = "\", "", "\") & FileName) <> "") > 1 Then NewFile = ""
            If NewFile = "" And S_CheckReplace.Checked Then
                ' CollectDimensions fills the global g_DimList for this model, and it is read
                ' straight away, before the next component.
                Call CollectDimensions(False, swComp.GetModelDoc2)
                If g_DimList IsNot Nothing Then
                    Key = GetRightStr2(FileName, ".", 0).ToUpper
                    For r As Integer = 0 To UBound(g_DimList)
                        ' Key example: "SLDPRT|D1@Sketch1=100|D2@Sketch1=50"; order matters, so
                        ' the same values listed in another order give a different key.
                        Key = Key & "|" & g_DimList(r, 1) & "=" & g_DimList(r, 2)
                    Next
                    ' The first component with a key registers its own path; later ones with the
                    ' same key are pointed at that file.
                    If SameDims.ContainsKey(Key) Then NewFile = SameDims(Key) Else SameDims(Key) = swComp.GetPathName
                End If
            End If
            If NewFile <> "" And NewFile.ToUpper <> swComp.GetPathName.ToUpper Then
                SelectComp(TopName & "\" & swComp.Name2)
                ' The component keeps its current configuration name, and only the selected
                ' instance is replaced.
                swAssembly.ReplaceComponents2(NewFile, swComp.ReferencedConfiguration, False, 0, True)
                n = n + 1
            End If
        Next
        msgStr = "替换了【" & n & "】个模块组件。"
        msgStr = GetLanguage(msgStr, "MSG001128")
        msgStr = Replace(msgStr, "$##$", n)
        MsgBox(msgStr)
    End Sub

#End Region

End Class
