' Builds an Excel workbook from the extracted structure tree, starting from a template beside the
' executable and saving a copy under a chosen or generated name. The tree or sub-tree arrays,
' picked by ShowSubTree, drive two passes over the same rows. The first pass writes one summary
' row per part, with a thumbnail and a hyperlink to that part's block. The second pass writes a
' five-column dimension block for each part whose column 11 is not "-1", using the matching rows
' of the tree list. Both passes count blocks the same way, so each hyperlink points at the block
' the second pass writes.
Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

    Private Sub WriteExcel()
        ' 以结构树为基础，写入Excel
        If G_RegEdition(3) = False Then Exit Sub

        ' //判断结构树列表，先提取结构树
        Dim Tree(,) As String
        Dim TreeList(,) As String
        ' ShowSubTree chooses the sub-tree pair of arrays over the full pair, and the two arrays
        ' of a pair must describe the same parts.
        If ShowSubTree.Checked = True Then
            Tree = g_SubTree
            TreeList = g_SubTreeList
        Else
            Tree = g_Tree
            TreeList = g_TreeList
        End If
        ' With no tree list, the user may still go on; the dimension pass below is then skipped
        ' and each block gets only its four header rows.
        If TreeList Is Nothing Then
            msgStr = "本操作需要先提取全部模型。现在只能保存结构树列表。您确定继续执行？"
            msgStr = GetLanguage(msgStr, "MSG001140")
            Dim response As MsgBoxResult = MsgBox(msgStr, MsgBoxStyle.OkCancel)
            If response = MsgBoxResult.Ok Then
                ' //结构树
            Else
                Exit Sub
            End If
        End If

        ' //检查写入目的地址
        Dim XLAPP As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim XLAPPMARCO As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim XLAPPSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim XLAPPSheetPara As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim filenameMarco As String
        Dim strFN As String
        ' Reset to 0 for every part, so each part's scan of the tree list starts again at its
        ' first row.
        Dim DataRowLast As Integer = 0 '已经用过的行号
        Dim DataRowCount As Integer '单个零件尺寸的行

        Dim flagIn As Boolean = False
        Dim TreeSheetIndex As Integer = Val(S_Sheet.Text)                 '工作表序号
        Dim RowStart As Integer = Val(S_RowStart.Text)           '起始行
        Dim DataStart As Integer = Val(S_DataStart.Text)          ' 列起始数
        Dim i As Integer                    ' 行
        Dim DataCol As Integer              ' xls的列
        Dim TotalTree As Integer = 0        ' 零件计数
        Dim DimCount As Integer = 0         ' 尺寸计数
        Dim Count_Col As Integer            '列计数
        Dim exc As Integer
        ' First suffix tried when renaming, so "A.xlsx" becomes "A(2).xlsx", then "A(3).xlsx", and
        ' so on.
        Dim No As Integer = 2
        Dim FileName As String
        Dim PicName As String
        Dim ShortName As String
        Dim NewName As String
        Dim ColCount As Integer
        Dim ColorValue As Integer
        Dim ColorPath As Integer

        Try
            DimsProgressBar4.Visible = True

            filenameMarco = System.Windows.Forms.Application.StartupPath & "\" & g_ExcelPara
            ' Dir returns an empty string when the template file is not there, so the routine
            ' stops before Excel is started.
            If Dir(filenameMarco) = "" Then
                msgStr = "未发现模板文件，请检查模板路径是否正确。"
                msgStr = GetLanguage(msgStr, "MSG001046")
                MsgBox(msgStr)
                Exit Sub
            End If

            strFN = txtBorwse.Text
            ' With no path typed, the name is built from the assembly path, the top-level file
            ' name cut at its dot, an underscore, the date stamp and ".xlsx".
            If strFN = "" Then strFN = g_asmPath & GetLeftStr2(Tree(0, Info_Path), ".", 0) & "_" & GetDateFormat("YYYYMMDD") & ".xlsx"

            '//检查要写入的目的文件是否存在，如果存在则改名
            FileName = GetRightStr2(strFN, "\", 0)
            ShortName = GetLeftStr2(strFN, "\", 0)
            NewName = GetRightStr2(FileName, ".", 0)

            ' The Yes branch finds a free name by adding a rising number; No keeps strFN and lets
            ' SaveAs overwrite it, since alerts are off; Cancel leaves without opening Excel.
            If Dir(strFN) <> "" Then
                '//文件存在
                msgStr = "要保存的文件：" & FileName & "已存在。" & vbCrLf & "点击【是】：文件自动改名保存；" & vbCrLf & "点击【否】：覆盖同名文件；" & vbCrLf & "点击【取消】：取消操作，手工改名后再保存。"
                msgStr = GetLanguage(msgStr, "MSG001047")
                msgStr = Replace(msgStr, "$##$", FileName)
                Dim response As MsgBoxResult = MsgBox(msgStr, MsgBoxStyle.YesNoCancel)
                If response = MsgBoxResult.Yes Then
                    PicName = FileName
                    strFN = g_asmPath & FileName
                    While Dir(ShortName & "\" & PicName) <> ""
                        PicName = GetLeftStr2(FileName, ".", 0) & "(" & No & ")." & NewName
                        strFN = ShortName & "\" & PicName
                        No = No + 1
                    End While
                ElseIf response = MsgBoxResult.No Then
                    ' //覆盖
                Else
                    Exit Sub
                End If
            End If

            ' The final path is written back so the text box shows the file that is actually
            ' saved.
            txtBorwse.Text = strFN

            XLAPP = CreateObject("Excel.Application")
            XLAPP.DisplayAlerts = False
            ' The template is opened with the workbook passwords; later only SaveAs writes, so the
            ' template file itself is not changed.
            XLAPPMARCO = XLAPP.Workbooks.Open(filenameMarco, , , , G_ExcelOpenPass, G_ExcelWritePass)
            XLAPPSheet = XLAPPMARCO.Worksheets(TreeSheetIndex)
            ' R1C1 style makes the "R..C.." SubAddress strings built below read as row and column
            ' numbers.
            XLAPP.ReferenceStyle = Microsoft.Office.Interop.Excel.XlReferenceStyle.xlR1C1
            '//写入标题
            XLAPPSheet.Cells(RowStart + 2, 1).Value = GetLanguage("标号", "HDT201001")
            XLAPPSheet.Cells(RowStart + 2, 2).Value = GetLanguage("层级路径", "HDT201002")
            XLAPPSheet.Cells(RowStart + 2, 3).Value = GetLanguage("文件名", "HDT201003")
            XLAPPSheet.Cells(RowStart + 2, 4).Value = GetLanguage("替换文件名", "HDT201004")
            XLAPPSheet.Cells(RowStart + 2, 5).Value = GetLanguage("配置", "HDT201005")
            XLAPPSheet.Cells(RowStart + 2, 6).Value = GetLanguage("压缩", "HDT201006")
            XLAPPSheet.Cells(RowStart + 2, 7).Value = GetLanguage("状态", "HDT201007")
            XLAPPSheet.Cells(RowStart + 2, 8).Value = GetLanguage("名称", "HDT301004")
            XLAPPSheet.Cells(RowStart + 2, 9).Value = GetLanguage("代号", "HDT301005")
            XLAPPSheet.Cells(RowStart + 2, 10).Value = GetLanguage("类型", "HDT301006")
            XLAPPSheet.Cells(RowStart + 2, 11).Value = GetLanguage("材质", "HDT301007")
            XLAPPSheet.Cells(RowStart + 2, 12).Value = GetLanguage("列号", "STR001018")
            XLAPPSheet.Cells(RowStart + 2, 13).Value = GetLanguage("缩略图", "STR001019")

            exc = 0
            Count_Col = -1
            ' Summary rows start three rows below RowStart, under the header row at RowStart+2,
            ' one row per tree index i.
            For i = 0 To UBound(Tree, 1)
                XLAPPSheet.Cells(RowStart + 3 + i, 1).Value = i                                          ' //序号
                XLAPPSheet.Cells(RowStart + 3 + i, 2).Value = GetLeftStr(Tree(i, Info_Comp), "<", 1)    ' //层级路径
                XLAPPSheet.Cells(RowStart + 3 + i, 3).Value = Tree(i, Info_Path)                         ' //文件名
                XLAPPSheet.Cells(RowStart + 3 + i, 4).Value = Tree(i, Inst_Info)                         ' //替换文件名
                XLAPPSheet.Cells(RowStart + 3 + i, 5).Value = Tree(i, Info_Cfg)                         ' //配置
                '//自动勾选压缩
                XLAPPSheet.Cells(RowStart + 3 + i, 6).Value = "N"                                ' //压缩
                XLAPPSheet.Cells(RowStart + 3 + i, 7).Value = ""                                 ' //状态
                XLAPPSheet.Cells(RowStart + 3 + i, 8).Value = Tree(i, 7)                         ' //名称
                XLAPPSheet.Cells(RowStart + 3 + i, 9).Value = Tree(i, 8)                         ' //代号
                XLAPPSheet.Cells(RowStart + 3 + i, 10).Value = Tree(i, 9)                        ' //类型
                XLAPPSheet.Cells(RowStart + 3 + i, 11).Value = Tree(i, 10)                       ' //材质
                ' A note containing the character 压 turns the compression flag from "N" to "Y".
                If InStr(Tree(i, Info_Note), "压") <> 0 Then XLAPPSheet.Cells(RowStart + 3 + i, 6).Value = "Y"
                '//判断是否只有一个
                If Tree(i, 11) <> "-1" Then
                    Count_Col = Count_Col + 1
                    DataCol = DataStart + 5 * Count_Col                                       '//每行的第一个零件为HORZRES列
                    '//加超链接
                    ShortName = "R" & (Val(S_RowStart.Text) + 2) & "C" & (DataCol + 1).ToString
                    XLAPP.ActiveSheet.Hyperlinks.Add(Anchor:=XLAPPSheet.Cells(RowStart + 3 + i, 12), Address:="", SubAddress:=ShortName, TextToDisplay:=DataCol.ToString)
                    ' When merging is off, later rows marked "-1" with the same path get a link to
                    ' this same block, since they have none of their own.
                    If S_MergeSameCfg.Checked = False Then
                        '//合并同零件的
                        For exc1 = i + 1 To UBound(Tree, 1)
                            If Tree(exc1, 11) = "-1" And Tree(exc1, Info_Path) = Tree(i, Info_Path) Then
                                XLAPP.ActiveSheet.Hyperlinks.Add(Anchor:=XLAPPSheet.Cells(RowStart + 3 + exc1, 12), Address:="", SubAddress:=ShortName, TextToDisplay:=DataCol.ToString)
                            End If
                        Next
                    End If
                End If
                ' exc ends as the last tree index and sets the bottom row of the summary border.
                exc = i
            Next
            '//在此插入缩略图
            No = CInt(Val(S_RowStart.Text) + 3)
            ' PicCell holds row then column; PicSize holds width, and the height is half the
            ' width.
            Dim PicCell(1) As Integer
            Dim PicSize(1) As Single
            ' One PNG path in the output folder is reused for every preview picture in turn.
            FileName = GetLeftStr2(strFN, "\", 0) & "\SKs_PreviewPic.png"

            PicCell(0) = No
            PicCell(1) = 13
            PicSize(0) = XLAPPSheet.Cells(PicCell(0), PicCell(1)).Width
            PicSize(1) = PicSize(0) * 0.5
            ' Row exc1 of the tree gets its thumbnail in column 13 of its own summary row, No +
            ' exc1. When GetPreviewPng returns False, that picture is skipped.
            For exc1 = 0 To UBound(Tree, 1)
                '//循环每一行零件写入缩略图
                PicCell(0) = No + exc1
                If GetPreviewPng(Tree(exc1, Just_Path), FileName) = True Then AddPicToExcel(XLAPP, XLAPPSheet, FileName, PicSize, PicCell, True)
            Next
            '//插入顶级零件缩略图
            XLAPPSheetPara = XLAPPMARCO.Worksheets(Val(S_SheetPara.Text))
            PicCell(0) = 2
            PicCell(1) = 10
            PicSize(0) = XLAPPSheetPara.Cells(PicCell(0), PicCell(1)).Width
            ' A narrow template cell, under 200 wide, is replaced by a width of 300 for the
            ' top-level picture.
            If PicSize(0) < 200 Then PicSize(0) = 300
            PicSize(1) = PicSize(0) * 0.5
            If GetPreviewPng(Tree(0, Just_Path), FileName) = True Then AddPicToExcel(XLAPP, XLAPPSheetPara, FileName, PicSize, PicCell, False)
            '//插入顶级零件名称
            XLAPPSheetPara.Cells(1, 4).Value = "[" & GetLeftStr(Tree(0, Info_Path), ".", 0) & "]"
            '//制表边框
            XLAPPSheet.Range(XLAPPSheet.Cells(RowStart + 1, 1), XLAPPSheet.Cells(RowStart + exc + 3, 12)).Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            '//制表色
            ColCount = DataStart + 5 * UBound(Tree, 1) + 3
            ' Both colours are read from the template before any block is coloured. Row 1 copies
            ' A1, and every block header copies the cell at RowStart+1, DataStart.
            ColorValue = XLAPPSheet.Range(XLAPPSheet.Cells(1, 1), XLAPPSheet.Cells(1, 1)).Interior.Color
            ' Both colours are read before row 1 or any block is painted, so the block header
            ' colour still comes from the untouched template cell.
            ColorPath = XLAPPSheet.Range(XLAPPSheet.Cells(RowStart + 1, DataStart), XLAPPSheet.Cells(RowStart + 1, DataStart)).Interior.Color

            XLAPPSheet.Range(XLAPPSheet.Cells(1, 1), XLAPPSheet.Cells(1, ColCount)).Interior.Color = ColorValue
            '//写列号
            For exc1 = 1 To ColCount
                XLAPPSheet.Cells(1, exc1).Value = exc1.ToString
            Next

            '//写每个零件的尺寸参数
            DimsProgressBar4.Maximum = UBound(Tree, 1) + 1
            DimsProgressBar4.Step = 1
            DimsProgressBar4.Value = 0

            TotalTree = UBound(Tree, 1) + 1
            ' A positive S_TreeCount below the number of parts limits the pass to that many
            ' leading rows. Example: 50 parts and a setting of 20 give rows 0 to 19. Zero or blank
            ' means all parts.
            If TotalTree > Val(S_TreeCount.Text) And Val(S_TreeCount.Text) > 0 Then TotalTree = Val(S_TreeCount.Text)
            DimCount = Val(S_DimCount.Text)                    '//尺寸的个数
            ' Counting again from -1 over the same "-1" test gives each part the same DataCol its
            ' hyperlink got in the first pass.
            Count_Col = -1
            For cnt = 0 To TotalTree - 1
                '//逐个读取零件的尺寸
                If Tree(cnt, 11) <> "-1" Then
                    Count_Col = Count_Col + 1                                       '//列计数
                    DataCol = DataStart + 5 * Count_Col                                       '//每行的第一个零件为HORZRES列
                    DimsProgressBar4.Value = cnt + 1
                    ' Block layout: rows RowStart+1 to +4 hold the name and configuration, file
                    ' name, hierarchy path and column headings; dimensions start at RowStart+5.
                    XLAPPSheet.Cells(RowStart + 1, DataCol).Value = GetLanguage("名称", "HDT301004")        '//文件名
                    XLAPPSheet.Cells(RowStart + 1, DataCol + 2).Value = GetLanguage("配置", "HDT201005")    '//配置
                    XLAPPSheet.Cells(RowStart + 2, DataCol).Value = GetLanguage("文件名", "HDT201003")      '//尺寸参数
                    XLAPPSheet.Cells(RowStart + 3, DataCol).Value = GetLanguage("层级路径", "HDT201002")     '//尺寸参数
                    XLAPPSheet.Cells(RowStart + 1, DataCol + 1).Value = Tree(cnt, 7)                         '//文件名
                    XLAPPSheet.Cells(RowStart + 1, DataCol + 3).Value = Tree(cnt, Info_Cfg)                         '//配置
                    XLAPPSheet.Cells(RowStart + 2, DataCol + 1).Value = Tree(cnt, Info_Path)                         '//尺寸参数
                    filenameMarco = GetLeftStr(Tree(cnt, Info_Comp), "<", 1)
                    XLAPPSheet.Cells(RowStart + 3, DataCol + 1).Value = filenameMarco                         '//尺寸参数
                    XLAPPSheet.Cells(RowStart + 4, DataCol).Value = GetLanguage("参数说明", "HDT401002")      '//尺寸参数
                    XLAPPSheet.Cells(RowStart + 4, DataCol + 1).Value = GetLanguage("参数全名", "HDT401003")      '//尺寸参数
                    XLAPPSheet.Cells(RowStart + 4, DataCol + 2).Value = GetLanguage("原参数值", "HDT401004")     '//尺寸参数
                    XLAPPSheet.Cells(RowStart + 4, DataCol + 3).Value = GetLanguage("新参数值", "HDT401005")     '//尺寸参数
                    XLAPPSheet.Range(XLAPPSheet.Cells(RowStart + 1, DataCol), XLAPPSheet.Cells(RowStart + 4, DataCol + 3)).Interior.Color = ColorPath          '//滤色单元格
                    XLAPPSheet.Range(XLAPPSheet.Cells(RowStart + 1, DataCol), XLAPPSheet.Cells(RowStart + 4, DataCol + 3)).Font.Bold = True
                    ' The file-name and path values span the three columns to their right, so
                    ' those cells are merged.
                    XLAPPSheet.Range(XLAPPSheet.Cells(RowStart + 2, DataCol + 1), XLAPPSheet.Cells(RowStart + 2, DataCol + 3)).Merge()           '//合并单元格
                    XLAPPSheet.Range(XLAPPSheet.Cells(RowStart + 3, DataCol + 1), XLAPPSheet.Cells(RowStart + 3, DataCol + 3)).Merge()           '//合并单元格
                    DataRowLast = 0                                                 ' //文件写入的行计数
                    DataRowCount = 0                                               '//单个零件写入的行计数
                    flagIn = False
                    '//写入所有尺寸
                    Dim blnWrite As Boolean = True
                    If Not TreeList Is Nothing Then
                        ' //写入所有尺寸
                        For DimRow = DataRowLast To UBound(TreeList, 2)
                            If GetRightStr(TreeList(0, DimRow), ".", 1) = cnt Then
                                '//已写入的不再写入
                                blnWrite = True
                                ' With only driving dimensions asked for, rows marked "Read-only"
                                ' are skipped but still count as matching rows for the part.
                                If S_NotDrivenDim.Checked = True Then
                                    '//只保存驱动尺寸
                                    If TreeList(5, DimRow) = "Read-only" Then
                                        blnWrite = False
                                    End If
                                End If
                                ' Rows with an empty name are not written and not counted.
                                If TreeList(1, DimRow) <> "" And blnWrite = True Then
                                    ' A positive DimCount caps the rows written per part, but
                                    ' DataRowCount keeps counting past it. That is why it is
                                    ' clamped below.
                                    If DimCount > 0 Then
                                        If DataRowCount < DimCount Then
                                            XLAPPSheet.Cells(RowStart + 5 + DataRowCount, DataCol).Value = TreeList(1, DimRow)         '//写入尺寸名称
                                            XLAPPSheet.Cells(RowStart + 5 + DataRowCount, DataCol + 1).Value = TreeList(2, DimRow)     '//写入type
                                            XLAPPSheet.Cells(RowStart + 5 + DataRowCount, DataCol + 2).Value = TreeList(3, DimRow)     '//写入值
                                        End If
                                    Else
                                        XLAPPSheet.Cells(RowStart + 5 + DataRowCount, DataCol).Value = TreeList(1, DimRow)         '//写入尺寸名称
                                        XLAPPSheet.Cells(RowStart + 5 + DataRowCount, DataCol + 1).Value = TreeList(2, DimRow)     '//写入type
                                        XLAPPSheet.Cells(RowStart + 5 + DataRowCount, DataCol + 2).Value = TreeList(3, DimRow)     '//写入值
                                    End If
                                    DataRowLast = DataRowLast + 1                               ' //已写入的尺寸计数
                                    flagIn = True                                               ' //已开始写入尺寸
                                    DataRowCount = DataRowCount + 1                             ' //单个零件已经写入的尺寸
                                End If
                            Else
                                ' Once a part's rows have started, the first row of another part
                                ' ends the scan. Each part's dimensions must therefore lie
                                ' together in the list.
                                If flagIn = True Then Exit For
                            End If
                        Next
                    End If

                    ' Example: DimCount 10 and 14 matching dimensions. Rows RowStart+5 to +14 are
                    ' written, the count is clamped from 14 to 10, and the border ends at
                    ' RowStart+14.
                    If DimCount > 0 Then
                        If DataRowCount > DimCount Then DataRowCount = DimCount
                    End If
                    '//绘制边框
                    XLAPPSheet.Range(XLAPPSheet.Cells(RowStart + 1, DataCol), XLAPPSheet.Cells(RowStart + DataRowCount + 4, DataCol + 3)).Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                End If
            Next
            '//另存为
            XLAPPMARCO.SaveAs(strFN, , G_ExcelOpenPass, G_ExcelWritePass)
            ' The references are dropped and the workbook is closed before Quit, so the Excel
            ' process can exit.
            XLAPPSheet = Nothing
            XLAPPSheetPara = Nothing
            XLAPPMARCO.Close()
            XLAPPMARCO = Nothing
            XLAPP.Quit()
            XLAPP = Nothing

            msgStr = "参数文件写入完成！是否打开该文件？"
            msgStr = GetLanguage(msgStr, "MSG001065")
            Dim response1 As MsgBoxResult = MsgBox(msgStr, MsgBoxStyle.YesNo)
            If response1 = MsgBoxResult.Yes Then
                ' Opens the saved file through the shell with its default program.
                ShellExecute(CInt(Me.Handle), "open", strFN, strFN, 1, 3)
            End If

            DimsProgressBar4.Visible = False
        Catch ex As Exception
            ' On any error, a started Excel is quit with alerts off, so no save prompt blocks it,
            ' and the message is tagged with the routine name.
            If XLAPP IsNot Nothing Then XLAPP.DisplayAlerts = False : XLAPP.Quit()
            MsgBox(ex.Message & vbCrLf & "Err: WriteExcel")

        End Try
    End Sub

End Class
