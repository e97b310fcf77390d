' Loads an Excel parameter workbook through COM automation into the form's grids and into shared
' global arrays. It first checks its preconditions, opens the workbook with the stored passwords,
' and confirms that the first component row matches the top of either g_Tree or g_SubTree. It then
' reads the parameter sheet (with its cell-list and named-range lookups), the component rows and
' each component's block of dimensions. The results fill the Files and Prod grid pairs 1 to 4.
' They are also saved to the main or Sub global arrays, chosen by ShowSubTree, while a running Err
' stage value marks which phase any exception came from.
Imports System.IO
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports Microsoft.Office.Interop
Imports System.Data.SQLite
Imports Microsoft.Office
Imports SolidWorks.Interop.swdocumentmgr
Imports System.Management


Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty path means an interactive read of txtBorwse, which must pass the file checks. A
    ''' supplied path skips those checks and needs g_Tree only when g_ProdPrt is False; when it is
    ''' True, row 0 of g_Tree is overwritten from the sheet, so g_Tree must already be allocated.
    ''' </summary>
    Private Sub ReadExcel(ByVal path As String)

        ' Cleared first so that every early exit or caught exception leaves the read marked as
        ' failed; it becomes True only after all grids and globals are filled.
        g_ReadOK = False
        If path = "" Then
            ' Only the first three characters after the dot are compared, so any extension
            ' beginning with XLS passes. Each message is passed through GetLanguage with its key
            ' before being shown.
            If txtBorwse.Text = "" Or Strings.Left(GetRightStr2(txtBorwse.Text, ".", 0), 3).ToUpper <> "XLS" Then
                msgStr = "请先指定Excel参数文件。"
                msgStr = GetLanguage(msgStr, "MSG001044")
                MsgBox(msgStr)
                Exit Sub
            End If
            ' Dir returns an empty string when no file matches the path.
            If Dir(txtBorwse.Text) = "" Then
                msgStr = "未发现参数文件，请检查路径是否正确。"
                msgStr = GetLanguage(msgStr, "MSG001045")
                MsgBox(msgStr)
                Exit Sub

            End If
            If g_Tree Is Nothing Then
                msgStr = "请先打开对应的SW总装模型，并【提取总装结构】。"
                msgStr = GetLanguage(msgStr, "MSG001067")
                MsgBox(msgStr)
                Exit Sub
            End If
        Else
            If g_ProdPrt = False Then
                If g_Tree Is Nothing Then
                    msgStr = "请先完成选型，并成功显示总装结构树。"
                    msgStr = GetLanguage(msgStr, "MSG001068")
                    MsgBox(msgStr)
                    Exit Sub
                End If
            End If
        End If

        ' Both bars get a placeholder range of 100 here and are rescaled once the number of
        ' component rows is known.
        DimsProgressBar4.Visible = True
        DimsProgressBar4.Maximum = 100
        DimsProgressBar4.Step = 1
        DimsProgressBar4.Value = 1
        ProgressBarDim.Visible = True
        ProgressBarDim.Maximum = 100
        DimsProgressBar4.Step = 1
        ProgressBarDim.Value = 1


        Dim newExcel As Excel.Application = Nothing
        Dim newWB As Excel.Workbook = Nothing
        Dim newWS As Excel.Worksheet = Nothing
        Dim newWS1 As Excel.Worksheet = Nothing
        Dim newWS2 As Excel.Worksheet = Nothing
        Dim strPath As String
        Dim CopyMiss As Boolean = False
        ' Val turns blank or non-numeric text into 0, so an unset sheet box gives Worksheets(0),
        ' which throws and ends in the Catch block.
        Dim SheetIndex As Integer = Val(S_Sheet.Text)
        Dim SheetParaIndex As Integer = Val(S_SheetPara.Text)
        ' Component rows start at RowIndex+3, and dimension rows start at RowIndex+5 within each
        ' component's column block.
        Dim RowIndex As Integer = Val(S_RowStart.Text)
        Dim ParaRow As Integer = Val(S_ParaRow.Text)
        Dim ParaCol As Integer = Val(S_ParaCol.Text)
        Dim Tree(,) As String

        ' Index of the Tree row that holds the sheet column where a component's dimension block
        ' begins.
        Dim TreeFloorCol As Integer = 11
        Dim ParaList(,) As String
        Dim ParaCount As Integer
        Dim i As Integer = 0
        Dim j As Integer = 0
        Err = 0
        Try
            strPath = path
            If path = "" Then strPath = txtBorwse.Text
            ' A separate Excel instance is started; with alerts off, Open and Close do not stop on
            ' prompts.
            newExcel = CreateObject("Excel.Application")
            newExcel.DisplayAlerts = False
            ' The fifth and sixth arguments of Workbooks.Open are the open password and the
            ' write-reservation password.
            newWB = newExcel.Workbooks.Open(strPath,,,, G_ExcelOpenPass, G_ExcelWritePass)
            newWS = newWB.Worksheets(SheetIndex)
            newWS2 = newWB.Worksheets(SheetParaIndex)
            ' For this mode, row 0 of g_Tree is taken from the first component row of the sheet
            ' (columns 2, 3, 5 and 9 to 13), so the match test below passes for the main tree.
            If g_ProdPrt Then
                g_Tree(0, Info_Comp) = newWS.Cells(RowIndex + 3, 2).Value
                g_Tree(0, Info_Path) = newWS.Cells(RowIndex + 3, 3).Value
                g_Tree(0, Info_Cfg) = newWS.Cells(RowIndex + 3, 5).Value
                g_Tree(0, 7) = newWS.Cells(RowIndex + 3, 9).Value
                g_Tree(0, 8) = newWS.Cells(RowIndex + 3, 10).Value
                g_Tree(0, 9) = newWS.Cells(RowIndex + 3, 11).Value
                g_Tree(0, 10) = newWS.Cells(RowIndex + 3, 12).Value
                g_Tree(0, 11) = newWS.Cells(RowIndex + 3, 13).Value
            End If
            ' Err is raised at each stage so the Catch message can name the phase that failed.
            Err = 1
            ' i is still 0, so this compares the first component row with the top component, using
            ' the part before "<" and ignoring case. On a mismatch the sub-assembly tree is tried,
            ' and a match there switches the form to the sub tree.
            If GetLeftStr(g_Tree(0, Info_Comp), "<", 1).ToUpper <> newWS.Cells(RowIndex + 3 + i, 2).Value.ToUpper Then
                If g_SubTree IsNot Nothing Then
                    If GetLeftStr(g_SubTree(0, Info_Comp), "<", 1).ToUpper <> newWS.Cells(RowIndex + 3 + i, 2).Value.ToUpper Then
                        msgStr = "Excel文件中的总成文件与当前总装及子装文件不匹配，请检查并重新匹配。"
                        msgStr = GetLanguage(msgStr, "MSG001069")
                        MsgBox(msgStr)
                        ' References are dropped and Excel is closed and quit before leaving, so
                        ' no hidden instance stays open after a rejected file.
                        newWS = Nothing
                        newWS2 = Nothing
                        newWB.Close()
                        newWB = Nothing
                        newExcel.Quit()
                        newExcel = Nothing
                        Exit Sub
                    Else
                        g_SubRead = True
                        ShowSubTree.Checked = True
                    End If
                    
                Else
                    msgStr = "Excel文件中的总成文件与当前总装文件不匹配，请检查并重新匹配。"
                    msgStr = GetLanguage(msgStr, "MSG001070")
                    MsgBox(msgStr)
                    newWS = Nothing
                    newWS2 = Nothing
                    newWS1 = Nothing
                    newWB.Close()
                    newWB = Nothing
                    newExcel.Quit()
                    newExcel = Nothing
                    Exit Sub

                End If

            End If
            Err = 2
            ' When the main tree matches, it wins: ShowSubTree is unchecked even if the sub tree
            ' would also have matched.
            If GetLeftStr(g_Tree(0, Info_Comp), "<", 1).ToUpper = newWS.Cells(RowIndex + 3 + i, 2).Value.ToUpper Then
                g_SubRead = True
                ShowSubTree.Checked = False
            End If
            Dim tree_List(,) As String
            ' tree_List is the component list that the sheet rows are mapped onto and whose
            ' indices go into Tree row 0.
            If ShowSubTree.Checked Then
                tree_List = g_SubTree
            Else
                tree_List = g_Tree
            End If
            If tree_List Is Nothing Then
                Exit Sub
            End If
            Err = 3
            i = 0
            ' ReDim Preserve can resize only the last dimension, so each parameter is a column of
            ' ParaList, with fields 0 to 6 as rows. The starting size of one means a sheet with no
            ' parameters still yields one blank entry.
            ReDim ParaList(6, 0)
            ReDim g_ParaPic(0)
            ' Parameters are read downward from ParaRow until the second column (ParaCol+1) is
            ' empty. Columns ParaCol to ParaCol+6 go to ParaList, and ParaCol+7 holds a picture
            ' file name.
            While newWS2.Cells(ParaRow + i, ParaCol + 1).Value <> Nothing
                ReDim Preserve ParaList(UBound(ParaList, 1), i)
                ReDim Preserve g_ParaPic(i)
                ParaList(0, i) = newWS2.Cells(ParaRow + i, ParaCol).Value
                ParaList(1, i) = newWS2.Cells(ParaRow + i, ParaCol + 1).Value
                ParaList(2, i) = newWS2.Cells(ParaRow + i, ParaCol + 2).Value
                ParaList(3, i) = newWS2.Cells(ParaRow + i, ParaCol + 3).Value
                ParaList(4, i) = newWS2.Cells(ParaRow + i, ParaCol + 4).Value
                ParaList(5, i) = newWS2.Cells(ParaRow + i, ParaCol + 5).Value
                ParaList(6, i) = newWS2.Cells(ParaRow + i, ParaCol + 6).Value
                g_ParaPic(i) = newWS2.Cells(ParaRow + i, ParaCol + 7).Value
                i = i + 1
            End While
            ' A picture name without ":\" is treated as relative and is prefixed with g_ProdPath,
            ' the part of g_SourcePath given by GetLeftStr2, and "\ParaPic\". Blank names are left
            ' blank.
            For j = 0 To UBound(g_ParaPic, 1)
                If g_ParaPic(j) <> "" Then
                    If InStr(g_ParaPic(j), ":\") = 0 Then g_ParaPic(j) = g_ProdPath & GetLeftStr2(g_SourcePath, "\", 0) & "\ParaPic\" & g_ParaPic(j)
                End If
            Next
            ' Reset so that the named ranges are read again, once per call, by the first
            ' $Indirect$ parameter.
            g_NameList = Nothing
            Err = 4
            ' G_ParaList starts as field 6 of each parameter. When field 6 is a cell reference, it
            ' is replaced by the list of values found there.
            ReDim G_ParaList(UBound(ParaList, 2))
            For j = 0 To UBound(ParaList, 2)
                G_ParaList(j) = ParaList(6, j)
                ' Field 6 is taken as a reference only for non-$Indirect$ parameters whose value
                ' is non-empty and has no "|"; a value that already contains "|" is kept as a
                ' ready-made list.
                If ParaList(5, j) <> "$Indirect$" And G_ParaList(j) <> "" And InStr(ParaList(6, j), "|") = 0 Then
                    Dim rowIndex_ As Integer = 3
                    Dim columnIndex As Integer = Val(ParaList(6, j))
                    ' "7" means column 7 from row 3 down, and "4,7" means row 4, column 7. Val
                    ' converts each part, so a non-numeric part gives 0.
                    If InStr(ParaList(6, j), ",") <> 0 Then
                        rowIndex_ = Val(GetLeftStr(ParaList(6, j), ",", 0))
                        columnIndex = Val(GetRightStr(ParaList(6, j), ",", 0))
                    End If
                    Dim c As Integer = 1
                    G_ParaList(j) = newWS2.Cells(rowIndex_, columnIndex).Value
                    ' Cells are appended below the start until the first empty one. For example,
                    ' A, B and C in rows 3 to 5 with row 6 empty give "A|B|C".
                    While newWS2.Cells(rowIndex_ + c, columnIndex).Value <> Nothing
                        G_ParaList(j) = G_ParaList(j) & "|" & newWS2.Cells(rowIndex_ + c, columnIndex).Value
                        c = c + 1
                    End While
                End If
                If ParaList(5, j) = "$Indirect$" Then
                    If g_NameList Is Nothing Then
                        ' Sized from the workbook's name count. Column 0 holds the name and column
                        ' 1 the joined values of its range.
                        ReDim g_NameList(newWB.Names.Count - 1, 1)
                        Dim k As Integer = 0
                        For Each obj In newWB.Names
                            g_NameList(k, 0) = obj.name
                            ' A Name's Value is its refers-to formula, for example
                            ' "=Lists!$C$2:$C$5". That is split into the sheet (Lists), the column
                            ' letters (C) and the start and end rows (2 and 5).
                            Dim RefToCells As String = GetRightStr(obj.value, "=", 0)
                            Dim sheetName As String = GetLeftStr(RefToCells, "!", 0)
                            RefToCells = GetRightStr(RefToCells, "!", 0)
                            ' Only the start cell's column is used, so each name is read as a
                            ' single column from its start row to its end row.
                            Dim columnName As String = GetRightStr(GetLeftStr2(GetLeftStr(RefToCells, ":", 0), "$", 0), "$", 0)
                            Dim rowCellStart As Integer = Val(GetRightStr2(GetLeftStr(RefToCells, ":", 0), "$", 0))
                            Dim rowcellEnd As Integer = Val(GetRightStr2(GetRightStr(RefToCells, ":", 0), "$", 0))
                            newWS1 = newWB.Worksheets(sheetName)
                            Dim rowCount As Integer = rowcellEnd - rowCellStart
                            Dim refCells As String = ""
                            Dim rng As String
                            ' The loop is inclusive, so rows 2 to 5 give 4 cells. rng is built
                            ' from the row number and then prefixed with the column letters, for
                            ' example "C2".
                            For n = 0 To rowCount
                                rng = rowCellStart + n
                                rng = columnName & rng
                                If newWS1.Range(rng).Value <> Nothing Then
                                    refCells = refCells & "/" & newWS1.Range(rng).Value
                                End If
                            Next

                            ' Empty cells are skipped. refCells carries a "/" before each value
                            ' and is passed through GetRightStr on "/" before being stored.
                            g_NameList(k, 1) = GetRightStr(refCells, "/", 0)
                            k = k + 1
                        Next
                    End If

                End If
            Next

            Err = 5
            i = 0
            ' Tree has rows 0 to 12 and one column per component. Row 0 is kept for the tree_List
            ' index, and the other rows are filled from the sheet.
            ReDim Tree(TreeFloorCol + 1, 0)
            While newWS.Cells(RowIndex + 3 + i, 2).Value <> Nothing

                ' Sheet columns 2 to 11 go to rows 1 to 10, column 12 to the floor-column row and
                ' column 14 to row 12. Column 13 is not read.
                ReDim Preserve Tree(UBound(Tree, 1), i)
                Tree(1, i) = newWS.Cells(RowIndex + 3 + i, 2).Value
                Tree(2, i) = newWS.Cells(RowIndex + 3 + i, 3).Value
                Tree(3, i) = newWS.Cells(RowIndex + 3 + i, 4).Value
                Tree(4, i) = newWS.Cells(RowIndex + 3 + i, 5).Value
                Tree(5, i) = newWS.Cells(RowIndex + 3 + i, 6).Value
                Tree(6, i) = newWS.Cells(RowIndex + 3 + i, 7).Value
                ' Upper-cased so that a "y" flag also counts in the "Y" skip checks below.
                If Tree(5, i) <> "" Then Tree(5, i) = Tree(5, i).ToUpper
                ' Normalized by its first character into one of two fixed labels or blank. The
                ' grids later pick colours from this first character.
                If Strings.Left(Tree(6, i), 1) = "1" Then
                    Tree(6, i) = "1-变配置"
                ElseIf Strings.Left(Tree(6, i), 1) = "2" Then
                    Tree(6, i) = "2-变压缩"
                Else
                    Tree(6, i) = ""
                End If
                Tree(7, i) = newWS.Cells(RowIndex + 3 + i, 8).Value
                Tree(8, i) = newWS.Cells(RowIndex + 3 + i, 9).Value
                Tree(9, i) = newWS.Cells(RowIndex + 3 + i, 10).Value
                Tree(10, i) = newWS.Cells(RowIndex + 3 + i, 11).Value
                Tree(TreeFloorCol, i) = newWS.Cells(RowIndex + 3 + i, 12).Value
                Tree(12, i) = newWS.Cells(RowIndex + 3 + i, 14).Value
                i = i + 1
            End While
            Err = 6
            ' A value of -1 leaves the top row without a tree index when g_ProdPrt is set.
            ' Otherwise the top row maps to index 0, and every other sheet row is mapped below.
            Tree(0, 0) = -1
            If g_ProdPrt = False Then
                Tree(0, 0) = 0
                Dim u, v As Integer
                ' Each tree_List component claims the first unclaimed sheet row whose name
                ' matches. A name is compared on its part before "<" and then before "-", ignoring
                ' case. A row is taken at most once, and rows that no component claims keep an
                ' empty index, so their dimensions are not read.
                For i = 1 To UBound(tree_List, 1)
                    For v = 1 To UBound(Tree, 2)
                        If Tree(0, v) = "" And GetLeftStr2(GetLeftStr(tree_List(i, Info_Comp), "<", 0), "-", 0).ToUpper = GetLeftStr2(Tree(1, v), "-", 0).ToUpper Then
                            Tree(0, v) = i
                            Exit For
                        End If
                    Next
                Next
            End If


            ' UBound is the component count minus one, so a Maximum of count matches the final
            ' Value of calcu+1.
            ParaCount = UBound(Tree, 2)
            DimsProgressBar4.Maximum = ParaCount + 1
            DimsProgressBar4.Step = 1
            DimsProgressBar4.Value = 1
            ProgressBarDim.Maximum = ParaCount + 1
            ProgressBarDim.Step = 1
            ProgressBarDim.Value = 1
            Err = 7
            i = 0
            ' Paras also grows only along its last dimension: one column per dimension, across all
            ' components. Field 0 holds the owning tree_List index.
            Dim Paras(5, 0) As String
            ' A blank or zero digit setting falls back to 2 decimal places.
            Dim DigitsCount As Integer = Val(S_Digits.Text)
            If DigitsCount = 0 Then DigitsCount = 2
            Dim skipParas As Boolean = False
            ' A component is skipped when its own flag is "Y", or when an earlier row flagged "Y"
            ' has a name that starts its name. For example, a flagged "FRAME" also skips
            ' "FRAME-01".
            For calcu = 0 To UBound(Tree, 2)
                skipParas = False
                If Tree(5, calcu) = "Y" Then
                    skipParas = True
                Else
                    If calcu > 1 Then
                        Dim k As Integer
                        For k = 1 To calcu
                            If Tree(5, k) = "Y" Then
                                If InStr(Tree(1, calcu), Tree(1, k)) = 1 Then
                                    skipParas = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
                ' Only rows that are mapped to the tree and have a floor column are read. With
                ' floor column 20 and RowIndex 1, rows 6, 7 and so on are read from columns 20 to
                ' 23 until column 21 is empty.
                If skipParas = False And Tree(0, calcu) <> "" And Tree(TreeFloorCol, calcu) <> "" Then
                    Dim rowNo As Integer = 0
                    While newWS.Cells(RowIndex + 5 + rowNo, Val(Tree(TreeFloorCol, calcu)) + 1).Value <> Nothing
                        ReDim Preserve Paras(5, i)
                        Paras(0, i) = Tree(0, calcu)
                        Paras(1, i) = newWS.Cells(RowIndex + 5 + rowNo, Val(Tree(TreeFloorCol, calcu))).Value
                        Paras(2, i) = newWS.Cells(RowIndex + 5 + rowNo, Val(Tree(TreeFloorCol, calcu)) + 1).Value
                        Paras(3, i) = newWS.Cells(RowIndex + 5 + rowNo, Val(Tree(TreeFloorCol, calcu)) + 2).Value
                        Paras(4, i) = newWS.Cells(RowIndex + 5 + rowNo, Val(Tree(TreeFloorCol, calcu)) + 3).Value
                        ' A non-empty value is rounded to DigitsCount places (12.3456 becomes
                        ' 12.35 with 2) unless the name starts with one of the listed bracket
                        ' prefixes or the value is "S". Val turns other text into 0.
                        If Paras(4, i) <> "" Then
                            Dim prevc As String
                            prevc = Strings.Left(Paras(1, i), 5)
                            If prevc <> "[WLD." And prevc <> "[SMD." And prevc <> "[SMO." And prevc <> "[PTN." And prevc <> "[TOL." And Paras(4, i).ToUpper <> "S" Then
                                Paras(4, i) = Math.Round(Val(Paras(4, i)), DigitsCount).ToString

                            End If
                        End If
                        i = i + 1
                        rowNo = rowNo + 1
                    End While
                End If
                DimsProgressBar4.Value = calcu + 1
                ProgressBarDim.Value = calcu + 1
            Next
            Err = 8
            ' Transposes Tree so that each row is one component and each column one Tree field.
            ' Column 0 is the tree index, and column 12 comes from sheet column 14.
            Dim Paras_(UBound(Tree, 2), UBound(Tree, 1)) As String
            For i = 0 To UBound(Paras_, 1)
                For j = 0 To UBound(Paras_, 2)
                    Paras_(i, j) = Tree(j, i)
                Next
            Next

            ' Excel is released and quit before the grids are filled; everything needed has
            ' already been copied into arrays.
            newWS = Nothing
            newWS2 = Nothing
            newWS1 = Nothing
            newWB.Close()
            newWB = Nothing
            newExcel.Quit()
            newExcel = Nothing
            Err = 9
            DataGridViewFiles1.Rows.Clear()
            DataGridViewProd1.Rows.Clear()
            If ParaList IsNot Nothing Then
                For i = 0 To UBound(ParaList, 2)
                    ' The string plus 1 is evaluated as numeric addition, so the row label is i+1.
                    DataGridViewFiles1.Rows.Add(i.ToString + 1)
                    DataGridViewProd1.Rows.Add(i.ToString + 1)
                    If ParaList(0, i) <> "" Then
                        DataGridViewFiles1.Rows(i).Cells(0).Value = ParaList(0, i)
                        DataGridViewProd1.Rows(i).Cells(0).Value = ParaList(0, i)
                    End If
                    For j = 1 To 5
                        DataGridViewFiles1.Rows(i).Cells(j).Value = ParaList(j, i)
                        DataGridViewProd1.Rows(i).Cells(j).Value = ParaList(j, i)
                    Next
                    ' Calculated, new-drawing and replacement kinds lock value column 3 and column
                    ' 5 in the Prod grid and tint column 3. $Indirect$ locks only column 5, and
                    ' all other kinds are made editable. The Files grid is left unlocked.
                    If ParaList(5, i) = "$CalcuValue$" Or ParaList(5, i) = "$NewDrawing$" Or ParaList(5, i) = "$RepComSup$" Then
                        DataGridViewProd1.Rows(i).Cells(3).ReadOnly = True
                        DataGridViewProd1.Rows(i).Cells(5).ReadOnly = True
                        DataGridViewProd1.Rows(i).Cells(3).Style.BackColor = Color.MistyRose
                    ElseIf ParaList(5, i) = "$Indirect$" Then
                        DataGridViewProd1.Rows(i).Cells(5).ReadOnly = True
                    Else
                        DataGridViewProd1.Rows(i).Cells(3).ReadOnly = False
                        DataGridViewProd1.Rows(i).Cells(5).ReadOnly = False
                        DataGridViewProd1.Rows(i).Cells(3).Style.BackColor = Color.MintCream
                    End If
                    ' If several $NewDrawing$ parameters exist, the last one's value is kept.
                    If ParaList(5, i) = "$NewDrawing$" Then
                        g_NewDrwName = ParaList(3, i)
                    End If

                Next

            End If
            Err = 10
            ' The number of component rows shown is capped at g_TreeCount unless g_RegEdition(2)
            ' or g_RegDemo is set.
            Dim ParatreeNos As Integer = UBound(Paras_, 1) + 1
            If g_RegEdition(2) = False And g_RegDemo = False Then
                If ParatreeNos > g_TreeCount Then
                    ParatreeNos = g_TreeCount
                End If
            End If
            Err = 11
            ' After the first run, the values currently in columns 1 and 2 of the Files2 grid
            ' replace the sheet's columns 2 and 3. This assumes the grid still has at least
            ' ParatreeNos rows.
            If Not g_FirstRun Then
                For i = 0 To ParatreeNos - 1
                    Paras_(i, 1) = DataGridViewFiles2.Rows(i).Cells(1).Value
                    Paras_(i, 2) = DataGridViewFiles2.Rows(i).Cells(2).Value
                Next
            End If

            DataGridViewFiles2.Rows.Clear()
            DataGridViewProd2.Rows.Clear()
            For i = 0 To ParatreeNos - 1

                DataGridViewFiles2.Rows.Add(Paras_(i, 0))
                DataGridViewProd2.Rows.Add(Paras_(i, 0))
                For j = 1 To 6
                    DataGridViewFiles2.Rows(i).Cells(j).Value = Paras_(i, j)
                    DataGridViewProd2.Rows(i).Cells(j).Value = Paras_(i, j)
                Next
                ' Label "1" highlights columns 4 and 6 in gold. Label "2" highlights columns 5 and
                ' 6 in orange and whitens 4. Any other label whitens all three.
                If Strings.Left(DataGridViewFiles2.Rows(i).Cells(6).Value, 1) = "1" Then
                    DataGridViewFiles2.Rows(i).Cells(4).Style.BackColor = Color.Gold
                    DataGridViewProd2.Rows(i).Cells(4).Style.BackColor = Color.Gold
                    DataGridViewFiles2.Rows(i).Cells(6).Style.BackColor = Color.Gold
                    DataGridViewProd2.Rows(i).Cells(6).Style.BackColor = Color.Gold
                ElseIf Strings.Left(DataGridViewFiles2.Rows(i).Cells(6).Value, 1) = "2" Then
                    DataGridViewFiles2.Rows(i).Cells(4).Style.BackColor = Color.White
                    DataGridViewProd2.Rows(i).Cells(4).Style.BackColor = Color.White
                    DataGridViewFiles2.Rows(i).Cells(5).Style.BackColor = Color.Orange
                    DataGridViewProd2.Rows(i).Cells(5).Style.BackColor = Color.Orange
                    DataGridViewFiles2.Rows(i).Cells(6).Style.BackColor = Color.Orange
                    DataGridViewProd2.Rows(i).Cells(6).Style.BackColor = Color.Orange
                Else
                    DataGridViewFiles2.Rows(i).Cells(4).Style.BackColor = Color.White
                    DataGridViewProd2.Rows(i).Cells(4).Style.BackColor = Color.White
                    DataGridViewFiles2.Rows(i).Cells(5).Style.BackColor = Color.White
                    DataGridViewProd2.Rows(i).Cells(5).Style.BackColor = Color.White
                    DataGridViewFiles2.Rows(i).Cells(6).Style.BackColor = Color.White
                    DataGridViewProd2.Rows(i).Cells(6).Style.BackColor = Color.White
                End If
                ' A "Y" skip flag always turns column 5 orange. Otherwise column 5 is whitened
                ' unless the label is "2", which keeps its orange.
                If DataGridViewFiles2.Rows(i).Cells(5).Value = "Y" Then
                    DataGridViewFiles2.Rows(i).Cells(5).Style.BackColor = Color.Orange
                    DataGridViewProd2.Rows(i).Cells(5).Style.BackColor = Color.Orange
                ElseIf Strings.Left(DataGridViewFiles2.Rows(i).Cells(6).Value, 1) <> "2" Then
                    DataGridViewFiles2.Rows(i).Cells(5).Style.BackColor = Color.White
                    DataGridViewProd2.Rows(i).Cells(5).Style.BackColor = Color.White
                End If
                ' Column 7 starts at 0 for every row, and column 8 gets the value from sheet
                ' column 14.
                DataGridViewFiles2.Rows(i).Cells(7).Value = 0
                DataGridViewProd2.Rows(i).Cells(7).Value = 0
                DataGridViewFiles2.Rows(i).Cells(8).Value = Paras_(i, TreeFloorCol + 1)
                DataGridViewProd2.Rows(i).Cells(8).Value = Paras_(i, TreeFloorCol + 1)
            Next
            Err = 12
            ' Arrays are references, so PP and Paras_ are the same array, and the "#" marks below
            ' also appear in the stored tree data.
            Dim PP(,) As String = Paras_
            ' A row is marked "#" when an earlier row has the same column 2 and column 4, ignoring
            ' case. Earlier rows are compared in their current state, so if rows 0, 1 and 2 all
            ' share a file and configuration, rows 1 and 2 are both marked through row 0. An empty
            ' cell makes ToUpper throw, and Err then carries the j and u pair.
            For j = 1 To UBound(PP, 1)
                For u = 0 To j - 1
                    Err = "12-i,j=(" & j & "," & u & ")请检查参数文件中的文件名或配置是否为空。"
                    If PP(j, 2).ToUpper = PP(u, 2).ToUpper And PP(j, 4).ToUpper = PP(u, 4).ToUpper Then
                        PP(j, 2) = "#"
                    End If

                Next
            Next
            Err = 13
            DataGridViewFiles3.Rows.Clear()
            DataGridViewProd3.Rows.Clear()
            j = 0
            ' Grid 3 lists only unmarked rows, one per distinct file and configuration. j counts
            ' grid rows separately from i.
            For i = 0 To ParatreeNos - 1
                If PP(i, 2) <> "#" Then
                    DataGridViewFiles3.Rows.Add(PP(i, 0))
                    DataGridViewFiles3.Rows(j).Cells(1).Value = PP(i, 2)
                    DataGridViewFiles3.Rows(j).Cells(2).Value = PP(i, 4)
                    DataGridViewFiles3.Rows(j).Cells(3).Value = PP(i, 7)
                    DataGridViewFiles3.Rows(j).Cells(4).Value = PP(i, 8)
                    DataGridViewFiles3.Rows(j).Cells(5).Value = PP(i, 9)
                    DataGridViewFiles3.Rows(j).Cells(6).Value = PP(i, 10)
                    DataGridViewProd3.Rows.Add(PP(i, 0))
                    DataGridViewProd3.Rows(j).Cells(1).Value = PP(i, 2)
                    DataGridViewProd3.Rows(j).Cells(2).Value = PP(i, 4)
                    DataGridViewProd3.Rows(j).Cells(3).Value = PP(i, 7)
                    DataGridViewProd3.Rows(j).Cells(4).Value = PP(i, 8)
                    DataGridViewProd3.Rows(j).Cells(5).Value = PP(i, 9)
                    DataGridViewProd3.Rows(j).Cells(6).Value = PP(i, 10)
                    j = j + 1
                End If
            Next
            Err = 14
            DataGridViewFiles4.Rows.Clear()
            DataGridViewProd4.Rows.Clear()
            ' Grid 4 shows every dimension in read order. Unless g_RegEdition(2) or g_RegDemo is
            ' set, it stops at the first dimension whose tree index is at least g_DimCount. With
            ' no dimensions read, the single starting column adds one blank row.
            For i = 0 To UBound(Paras, 2)
                If g_RegEdition(2) = False And g_RegDemo = False Then
                    If Val(Paras(0, i)) >= g_DimCount Then
                        Exit For
                    End If
                End If
                DataGridViewFiles4.Rows.Add(Paras(0, i))
                DataGridViewProd4.Rows.Add(Paras(0, i))
                For j = 1 To 5
                    DataGridViewFiles4.Rows(i).Cells(j).Value = Paras(j, i)
                    DataGridViewProd4.Rows(i).Cells(j).Value = Paras(j, i)
                Next
            Next
            DimsProgressBar4.Visible = False
            ProgressBarDim.Visible = False
            ' The read succeeded, so the read flag is set and the pending sub-read flag is
            ' cleared.
            g_ReadOK = True
            g_SubRead = False
            Err = 15
            ' The three result arrays go either to the sub-assembly globals or to the main
            ' globals, following the tree that was matched above.
            If ShowSubTree.Checked Then
                g_SubTreeList = Paras
                g_SubTreeRead = Paras_
                g_SubPropRead = PP
            Else
                g_TreeList = Paras
                g_TreeRead = Paras_
                g_PropRead = PP
            End If
        Catch ex As Exception
            ' Any failure closes the workbook and Excel, then shows the exception message with the
            ' last Err stage.
            g_ReadOK = False
            If newWB IsNot Nothing Then newWB.Close()
            If newExcel IsNot Nothing Then newExcel.Quit()
            MsgBox(ex.Message & vbCrLf & "Err: ReadExcel-" & Err)
            DimsProgressBar4.Visible = False
            ProgressBarDim.Visible = False
        End Try
    End Sub
End Class
