' Pushes edited main parameters into a product's Excel parameter file, reads the file back, and
' marks which drawings are to be exported. It also rebuilds the automatic-drawing list, reads or
' changes the skipped instances of a pattern feature in the active SolidWorks model, and copies
' template drawings over target drawings. The form's grids act as paired views: DataGridViewProd2
' and DataGridViewFiles2, and DataGridViewProd5 and DataGridViewFiles5, are written together so
' that they keep matching rows. Shared state lives in form-level globals such as g_Prod23, g_Tree,
' g_SubTree, g_RootPath and g_NewDrwName. RefreshPara must save and close the workbook before
' ReadExcel reloads the same file.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports SolidWorks.Interop.swdocumentmgr
Imports System.Data.SQLite
Imports Microsoft.Office.Interop

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region " TAB：选型计算 "
    ''' <summary>
    ''' Writes columns 3 and 5 of each DataGridViewProd1 row into the parameter sheet, re-reads the
    ''' file through ReadExcel, and then flags the drawings to export. It stops with a message when
    ''' no selection has been made, when no model is chosen, when no parameter file is defined, or
    ''' when the parameter file is missing.
    ''' </summary>
    Private Sub RefreshPara()
        If DataGridViewProd1.Rows.Count = 0 Then
            msgStr = "请先完成选型。"
            msgStr = GetLanguage(msgStr, "MSG001020")
            MsgBox(msgStr)
            Exit Sub
        End If

        If ComboBoxProd3.Text = "" Then
            msgStr = "请先选择产品型号。"
            msgStr = GetLanguage(msgStr, "MSG001006")
            MsgBox(msgStr)
            Exit Sub
        End If

        msgStr = "您确定已经完成了主参数修改？参数计算需要花费一些时间，请耐心等待。" + vbCrLf +
                 "点击【是】：进行参数计算；" + vbCrLf +
                 "点击【否】：不进行任何操作。"
        msgStr = GetLanguage(msgStr, "MSG001087")
        If MsgBox(msgStr, MsgBoxStyle.YesNo) <> vbYes Then Exit Sub

        Dim excelAppP As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim excelBookP As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim excelSheetP As Microsoft.Office.Interop.Excel.Worksheet = Nothing

        Dim paraSheetIndex As Integer, startRow As Integer, startCol As Integer

        ' Val returns 0 for blank or non-numeric text, so a blank sheet box produces sheet index
        ' 0, and the Worksheets.Item call fails inside the Try. With startRow=3 and startCol=2,
        ' grid row 0 goes to cells (3,5) and (3,7).
        paraSheetIndex = Val(S_SheetPara.Text)
        startRow = Val(S_ParaRow.Text)
        startCol = Val(S_ParaCol.Text)

        Dim FilePathName As String, ParaFileName As String

        Dim ProdTypePath As String = g_ProdPath
        ' A missing product folder makes the method exit without any message.
        If Dir(ProdTypePath, FileAttribute.Directory) = "" Then Exit Sub

        Try
            Dim Index2 As Integer, prodIdxA As Integer
            ' The last matching row wins. If no row matches, prodIdxA stays 0 and the first
            ' product's entry is used.
            For Index2 = 0 To UBound(g_Prod23, 1)
                If ComboBoxProd3.Text = g_Prod23(Index2, 1) Then prodIdxA = Index2
            Next Index2

            ' Column 4 of g_Prod23 holds the parameter file name relative to the product folder.
            If g_Prod23(prodIdxA, 4) = "" Then
                msgStr = "产品分类和选型信息中，未定义【参数文件路径】。"
                msgStr = GetLanguage(msgStr, "MSG001014")
                MsgBox(msgStr)
                Exit Sub
            End If
            ' Adds a trailing separator so that the file name is not run into the folder name.
            If Microsoft.VisualBasic.Strings.Right(ProdTypePath, 1) <> "\" Then ProdTypePath += "\"
            FilePathName = ProdTypePath + g_Prod23(prodIdxA, 4)

            If Dir(FilePathName, FileAttribute.Normal) = "" Then
                msgStr = "参数文件【" + FilePathName + "】不存在。"
                msgStr = GetLanguage(msgStr, "MSG001088")
                ' The localised text carries a $##$ placeholder, which is replaced here by the
                ' full path.
                msgStr = Replace(msgStr, "$##$", FilePathName)
                MsgBox(msgStr)
                Exit Sub
            End If
            ParaFileName = FilePathName
            '
            TabControlProd.SelectedTab = TAB001005
            ProgressBarDim.Visible = True
            '
            excelAppP = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
            ' Turning alerts off lets SaveAs overwrite the open file without a confirmation
            ' prompt.
            excelAppP.DisplayAlerts = False

            excelBookP = excelAppP.Workbooks.Open(FilePathName, Missing.Value, Missing.Value, Missing.Value, _
                                                G_ExcelOpenPass, G_ExcelWritePass, Missing.Value, Missing.Value, _
                                                Missing.Value, Missing.Value, Missing.Value, Missing.Value, _
                                                Missing.Value, Missing.Value, Missing.Value)

            ' paraSheetIndex is the 1-based sheet index taken from S_SheetPara.
            excelSheetP = excelBookP.Worksheets.Item(paraSheetIndex)

            Dim reNo As Integer
            For reNo = 0 To DataGridViewProd1.Rows.Count - 1
                ' Sheet rows whose startCol+5 cell holds the marker $CalcuValue$ are left
                ' untouched, so only the other rows receive the grid's values.
                If excelSheetP.Cells(startRow + reNo, startCol + 5).Value <> "$CalcuValue$" Then
                    excelSheetP.Cells(startRow + reNo, startCol + 3).Value = DataGridViewProd1.Rows(reNo).Cells(3).Value
                    excelSheetP.Cells(startRow + reNo, startCol + 5).Value = DataGridViewProd1.Rows(reNo).Cells(5).Value
                End If
            Next reNo

            ' Saves to the same path with the same passwords, so ReadExcel below reads the values
            ' that were just written.
            excelBookP.SaveAs(FilePathName, Missing.Value, _
                         G_ExcelOpenPass, G_ExcelWritePass, Missing.Value, Missing.Value, _
                         Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, Missing.Value, _
                         Missing.Value, Missing.Value, Missing.Value, Missing.Value)
            excelSheetP = Nothing
            excelBookP.Close(Missing.Value, Missing.Value, Missing.Value)
            excelBookP = Nothing
            excelAppP.Quit()
            excelAppP = Nothing


            ProgressBarDim.Visible = True
            ShowNewDim.Checked = False
            ' Clears the previous lists before ReadExcel refills them. ShowNewDim is switched off
            ' while reading and switched back on afterwards.
            g_NewList = Nothing
            g_NewSubList = Nothing
            ReadExcel(ParaFileName)

            ProgressBarDim.Visible = False
            g_Current = False
            ShowNewDim.Checked = True


            ' 生成“导出图纸”列表
            Dim viewName As String
            Dim vIndex As Integer, lIndex As Integer

            ' viewName is taken from column 0 of each DataGridViewProd4 row and compared with
            ' column 0 of DataGridViewProd2. Each match sets column 7 to 1 in both
            ' DataGridViewProd2 and DataGridViewFiles2.
            For vIndex = 0 To DataGridViewProd4.Rows.Count - 1
                viewName = GetRightStr2(DataGridViewProd4.Rows(vIndex).Cells(0).Value, ".", 0)

                For lIndex = 0 To DataGridViewProd2.Rows.Count - 1
                    If viewName = DataGridViewProd2.Rows(lIndex).Cells(0).Value Then
                        DataGridViewProd2.Rows(lIndex).Cells(7).Value = 1
                        DataGridViewFiles2.Rows(lIndex).Cells(7).Value = 1
                    End If
                Next lIndex
            Next vIndex

            ' Walks the list backwards. For each flagged row whose column 1 contains "\", the
            ' nearest earlier row whose column 1 equals the GetLeftStr2 result is flagged too.
            ' That earlier row is visited later in this same loop, so flags can climb several
            ' levels. Row 0 is never treated as a child.
            For lIndex = DataGridViewProd2.Rows.Count - 1 To 1 Step -1
                If DataGridViewProd2.Rows(lIndex).Cells(7).Value = 1 Then
                    viewName = DataGridViewProd2.Rows(lIndex).Cells(1).Value
                    If InStr(viewName, "\") <> 0 Then
                        viewName = GetLeftStr2(viewName, "\", 0)

                        For vIndex = lIndex - 1 To 0 Step -1
                            If viewName = DataGridViewProd2.Rows(vIndex).Cells(1).Value Then
                                DataGridViewProd2.Rows(vIndex).Cells(7).Value = 1
                                DataGridViewFiles2.Rows(vIndex).Cells(7).Value = 1
                                Exit For
                            End If
                        Next vIndex
                    End If
                End If
            Next lIndex


            ' The success message appears only when ReadExcel reported success and
            ' DataGridViewProd4 has rows. The tab switch below still happens either way.
            If g_ReadOK = True Then
                If DataGridViewProd4.RowCount <> 0 Then
                    msgStr = "参数文件读取完毕，【关键参数】、【模型状态】、【属性信息】、【尺寸信息】已成功写入列表。"
                    msgStr = GetLanguage(msgStr, "MSG001089")
                    MsgBox(msgStr)
                    TabControlFiles.SelectedTab = TabPagePara
                End If
            End If
            TabControlProd.SelectedTab = TAB001002
        Catch ex As Exception
            ' In a single-line If, both statements after Then are conditional. Excel is quit
            ' without saving or closing the workbook first.
            If excelAppP IsNot Nothing Then excelAppP.DisplayAlerts = False : excelAppP.Quit()
            MsgBox(ex.Message + vbCrLf + "Err: RefreshPara")
        End Try
    End Sub

#End Region

#Region " TAB：自动出图 "

    ''' <summary>
    ''' Rebuilds the drawing list. It first snapshots the current grid, then collects tree rows that
    ''' have an existing drawing, drops duplicates, marks stale or already-listed entries, and
    ''' refills both grids. Existing rows come first, followed by new ones.
    ''' </summary>
    Private Sub UpdateDrwList()
        Try
            Dim prodList(,) As String = Nothing
            If DataGridViewProd5.Rows.Count <> 0 Then
                ReDim prodList(DataGridViewProd5.Rows.Count - 1, 4)

                Dim rIndex As Integer, cIndex As Integer
                For rIndex = 0 To DataGridViewProd5.Rows.Count - 1
                    For cIndex = 0 To 4
                        prodList(rIndex, cIndex) = DataGridViewProd5.Rows(rIndex).Cells(cIndex).Value
                    Next cIndex
                Next rIndex
            End If
            '
            Dim Current As Integer = 0

            Dim newList(,) As String
            Dim newSubList(,) As String

            Dim TreeArray(,) As String
            ' The ShowSubTree checkbox decides which tree feeds the list. With no tree loaded, the
            ' grids are left unchanged.
            If ShowSubTree.Checked = True Then
                TreeArray = g_SubTree
            Else
                TreeArray = g_Tree
            End If
            If TreeArray Is Nothing Then Exit Sub

            Dim I1 As Integer

            ' newList gets one slot per tree row. Slots for rows without a drawing keep Nothing in
            ' every column.
            ReDim newList(UBound(TreeArray), 4)

            Dim statusValue As String
            statusValue = GetLanguage("1-自动更新", "STR001010")

            Dim markValue As String, prtMark As String, sldMark As String
            prtMark = GetLanguage("<零件图>", "STR001016")
            sldMark = GetLanguage("<装配图>", "STR001017")
            For I1 = 0 To UBound(TreeArray)
                ' Skips rows whose note contains "虚" and rows with an empty model path.
                If InStr(TreeArray(I1, Info_Note), "虚") = 0 And TreeArray(I1, Just_Path) <> "" Then
                    Dim drwName As String
                    drwName = GetLeftStr2(TreeArray(I1, Just_Path), ".", 0)
                    drwName = drwName + ".SLDDRW"
                    ' A row counts only when a .SLDDRW file exists at the model path cut at "."
                    ' with the new extension appended.
                    If Dir(drwName, FileAttribute.Normal) <> "" Then
                        markValue = prtMark
                        ' The assembly mark is used when the model path ends in .SLDASM, compared
                        ' case-insensitively. Otherwise the part mark is used.
                        If Microsoft.VisualBasic.Strings.Right(TreeArray(I1, Just_Path), 7).ToUpper = ".SLDASM" Then
                            markValue = sldMark
                        End If
                        newList(I1, 0) = markValue
                        newList(I1, 1) = GetLeftStr2(TreeArray(I1, Info_Path), ".", 0)
                        newList(I1, 2) = drwName
                        newList(I1, 3) = TreeArray(I1, 7)
                        newList(I1, 4) = statusValue
                        Current = Current + 1
                    End If
                End If
            Next I1

            ' 对图纸访问明细赋值，过滤重复行
            Dim I2 As Integer, I3 As Integer
            ' Later rows with the same drawing path are blanked, and Current is lowered for each
            ' one. For three rows sharing one drawing, I2=0 blanks rows 1 and 2, so Current goes
            ' from 3 to 1. The comparison is case-sensitive.
            For I2 = 0 To UBound(newList) - 1
                For I3 = I2 + 1 To UBound(newList)
                    If newList(I2, 2) <> "" And newList(I3, 2) <> "" And newList(I3, 2) = newList(I2, 2) Then
                        newList(I3, 2) = ""
                        Current = Current - 1
                    End If
                Next I3
            Next I2
            ' Current now equals the number of distinct drawings. If it is 0, the array has upper
            ' bound -1 and the copy loop adds nothing.
            ReDim newSubList(Current - 1, 4)

            Current = 0
            Dim I5 As Integer
            For I5 = 0 To UBound(newList)
                If newList(I5, 2) <> "" Then
                    Dim J5 As Integer
                    For J5 = 0 To UBound(newSubList, 2)
                        newSubList(Current, J5) = newList(I5, J5)
                    Next J5
                    Current = Current + 1
                End If
            Next I5

            ' 与列表对比
            If prodList IsNot Nothing Then
                Dim ckFlag As Boolean = True

                Dim upIndex As Integer, newIndex As Integer
                ' An existing entry is marked Delete when its drawing base name matches no model
                ' path anywhere in the tree, ignoring case.
                For upIndex = 0 To UBound(prodList)
                    ckFlag = True
                    For newIndex = 0 To UBound(TreeArray)
                        If GetLeftStr2(prodList(upIndex, 2), ".", 0).ToUpper = GetLeftStr2(TreeArray(newIndex, Just_Path), ".", 0).ToUpper Then
                            ckFlag = False
                            Exit For
                        End If
                    Next newIndex
                    ' 列表没有模型，则删除
                    If ckFlag = True Then prodList(upIndex, 4) = "Delete"
                Next upIndex
            End If

            ' A new entry whose drawing is already listed is marked Delete, so the existing row
            ' and its column values are kept instead of being duplicated.
            If newSubList IsNot Nothing AndAlso prodList IsNot Nothing Then
                Dim newIndex As Integer, upIndex As Integer
                For newIndex = 0 To UBound(newSubList)
                    For upIndex = 0 To UBound(prodList)
                        If GetLeftStr2(newSubList(newIndex, 2), ".", 0).ToUpper = GetLeftStr2(prodList(upIndex, 2), ".", 0).ToUpper Then
                            newSubList(newIndex, 4) = "Delete"
                            Exit For
                        End If
                    Next upIndex
                Next newIndex
            End If

            ' 清空列表
            DataGridViewProd5.Rows.Clear()
            DataGridViewFiles5.Rows.Clear()
            ' 填充列表
            If prodList IsNot Nothing Then
                Dim rIndex As Integer, cIndex As Integer
                For rIndex = 0 To UBound(prodList)
                    If prodList(rIndex, 4) <> "Delete" Then
                        DataGridViewProd5.Rows.Add()
                        DataGridViewFiles5.Rows.Add()

                        For cIndex = 0 To 4
                            DataGridViewProd5.Rows(DataGridViewProd5.Rows.Count - 1).Cells(cIndex).Value = prodList(rIndex, cIndex)
                            DataGridViewFiles5.Rows(DataGridViewFiles5.Rows.Count - 1).Cells(cIndex).Value = prodList(rIndex, cIndex)
                        Next cIndex
                    End If
                Next rIndex
            End If
            '
            If newSubList IsNot Nothing Then
                Dim rIndex As Integer, cIndex As Integer
                For rIndex = 0 To UBound(newSubList)
                    If newSubList(rIndex, 4) <> "Delete" Then
                        DataGridViewProd5.Rows.Add()
                        DataGridViewFiles5.Rows.Add()

                        For cIndex = 0 To 4
                            DataGridViewProd5.Rows(DataGridViewProd5.Rows.Count - 1).Cells(cIndex).Value = newSubList(rIndex, cIndex)
                            DataGridViewFiles5.Rows(DataGridViewFiles5.Rows.Count - 1).Cells(cIndex).Value = newSubList(rIndex, cIndex)
                        Next cIndex
                    End If
                Next rIndex
            End If

        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "Err: UpdateDrwList")
        End Try
    End Sub

    ''' <summary>
    ''' Selects the named body feature in the active model and returns its current SkippedItemArray.
    ''' When skipList is given, it also writes that array back and applies it with ModifyDefinition.
    ''' The return value is always the array as it was before any change. Passing Nothing only
    ''' reads. The function returns Nothing when no model is open.
    ''' </summary>
    Private Function SkippedPatternItem(ByVal PatternName As String, ByVal skipList() As Integer) As Integer()
        Dim RetValue() As Integer = Nothing

        Try
            Dim swModel As SolidWorks.Interop.sldworks.ModelDoc2 = Nothing
            Dim swFeature As SolidWorks.Interop.sldworks.Feature
            Dim swSelMgr As SolidWorks.Interop.sldworks.SelectionMgr
            Dim swFeatureData As Object
            Dim skipItems() As Integer

            '
            swModel = Me.swModel
            If swModel Is Nothing Then Return RetValue
            swModel.Extension.SelectByID2(PatternName, "BODYFEATURE", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)

            swSelMgr = swModel.SelectionManager

            ' Takes the first selected object, which is the feature selected just above.
            swFeature = swSelMgr.GetSelectedObject6(1, -2)

            ' swFeatureData is late-bound, so SkippedItemArray is resolved at run time against
            ' whatever definition object the feature returns.
            swFeatureData = swFeature.GetDefinition

            '得到跳过数组
            skipItems = swFeatureData.SkippedItemArray

            RetValue = skipItems

            If skipList Is Nothing Then Return RetValue
            '修改参数
            skipItems = skipList

            swFeatureData.SkippedItemArray = skipItems

            swFeature.ModifyDefinition(swFeatureData, swModel, Nothing)

            swFeatureData.ReleaseSelectionAccess()
        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "Err: SkippedPatternItem")
        End Try
        Return RetValue
    End Function

    ''' <summary>
    ''' Lists only the immediate subfolders of folderpath through the Scripting FileSystemObject,
    ''' and appends "\" to each. It returns Nothing when there are no subfolders or when any error
    ''' is swallowed. An unset arrSpaces(0) compares equal to "" in VB, which leaves folderArray as
    ''' Nothing.
    ''' </summary>
    Private Function GetSubFolders(ByVal folderpath As String) As String()
        Dim folderArray() As String = Nothing
        Try

            Dim arrSpaces(0) As String
            Dim i As Integer = 0
            Dim objFSO As Object = CreateObject("scripting.filesystemobject")
            Dim objFolder As Object = objFSO.getfolder(folderpath)
            Dim subFolder As Object

            For Each subFolder In objFolder.SubFolders
                ReDim Preserve arrSpaces(i)
                arrSpaces(i) = subFolder.Path & "\"
                i = i + 1
            Next

            If arrSpaces(0) <> "" Then
                folderArray = arrSpaces
            End If

        Catch ex As Exception
        End Try
        Return folderArray
    End Function
    ''' <summary>
    ''' Returns the full path in the first folder, in list order, that contains actualName. It
    ''' returns "" when the name is empty, when nothing is found, or after an error.
    ''' </summary>
    Private Function CheckFileInPath(ByRef folderList() As String, ByRef actualName As String) As String
        Dim RetValue As String = ""
        Try
            '实际路径
            Dim Path_Actual As String
            '检查文件是否存在，如果存在，则返回文件的全路径
            If folderList IsNot Nothing Then
                For i As Integer = 0 To UBound(folderList)
                    If actualName <> "" Then
                        Path_Actual = folderList(i)
                        ' Folders may arrive with or without a trailing separator. GetSubFolders
                        ' adds one, and g_RootPath may lack it.
                        If Microsoft.VisualBasic.Strings.Right(Path_Actual, 1) <> "\" Then Path_Actual = Path_Actual + "\"
                        Path_Actual = Path_Actual + actualName
                        If Dir(Path_Actual, FileAttribute.Normal) <> "" Then
                            '文件存在于FilePath_Actual中，则返回该路径 
                            RetValue = Path_Actual
                            Exit For
                        End If
                    End If
                Next i
            End If
        Catch ex As Exception
            RetValue = ""
            MsgBox(ex.Message + vbCrLf + "Err: CheckFileInPath")
        End Try
        Return RetValue
    End Function

    ''' <summary>
    ''' For each drawing row returned by DrwRows, builds a template name from the target file's base
    ''' name plus g_NewDrwName and ".SLDDRW". It searches for that template in g_RootPath and its
    ''' immediate subfolders, and copies the template over the target drawing. Nothing happens when
    ''' g_NewDrwName is empty.
    ''' </summary>
    Private Sub CopyNewDrw(Optional ByVal SelOnly As Boolean = False)
        Try
            If g_NewDrwName = "" Then Exit Sub

            ' The root folder is placed first in the list, so a template in the root wins over one
            ' in a subfolder.
            Dim folderList(0) As String
            folderList(0) = g_RootPath

            Dim subFolderList() As String = GetSubFolders(g_RootPath)
            If subFolderList IsNot Nothing Then
                ReDim Preserve folderList(UBound(subFolderList) + 1)
                For i As Integer = 0 To UBound(subFolderList)
                    folderList(1 + i) = subFolderList(i)
                Next i
            End If

            Dim tplName As String, dstPath As String
            For Each List_row As DataGridViewRow In DrwRows(SelOnly)
                dstPath = List_row.Cells(2).Value '结构树，图纸文件路径
                tplName = GetRightStr2(dstPath, "\", 0)
                tplName = GetLeftStr2(tplName, ".", 0)
                tplName = tplName + g_NewDrwName + ".SLDDRW"

                ' tplName now holds the template's full path, or "" when none was found.
                tplName = CheckFileInPath(folderList, tplName)
                If tplName <> "" Then
                    ' Overwrites the target file. Because the Try wraps the whole loop, a failed
                    ' copy, such as one on a locked drawing, stops all remaining rows.
                    System.IO.File.Copy(tplName, dstPath, True)
                End If
            Next List_row
        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "Err: CopyNewDrw")
        End Try
    End Sub

#End Region

End Class
