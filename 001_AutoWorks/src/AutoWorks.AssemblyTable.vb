Imports Microsoft.Office.Interop

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "自动装配"

    '按所选操作浏览：总成文件、子装文件、装配数据Excel文件
    Private Sub btnAsmPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsmPath.Click
        Try
            Dim filePath As String = ""
            Select Case ComboBoxAsm.Text
                Case g_ComboBoxAsmList(0)
                    filePath = BrowseExcel("SLDASM")
                Case g_ComboBoxAsmList(1)
                    AddSubAsm()
                Case g_ComboBoxAsmList(2)
                    ' Only the file-name part of the current path is offered as the default name.
                    ' This is usually the "ASM_<root>_<date>.xlsx" name built when the export
                    ' option was picked.
                    Using dlg As New SaveFileDialog With {.Filter = "xlsx (*.xlsx)|*.xlsx", .FileName = GetRightStr2(TextAsmPath.Text, "\", 0)}
                        If dlg.ShowDialog() = DialogResult.OK Then filePath = dlg.FileName
                    End Using
                Case g_ComboBoxAsmList(3)
                    filePath = BrowseExcel("xlsx")
            End Select
            ' Forward slashes become backslashes because later code splits paths on "\" to get the
            ' file name and the root name. For the add-part option, filePath stays empty because
            ' AddSubAsm fills the input row itself, so the path box is left unchanged.
            If filePath <> "" Then TextAsmPath.Text = Replace(filePath, "/", "\")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: btnAsmPath")
        End Try
    End Sub

    '指定新文件
    Private Sub TSM002001_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM002001.Click
        AddSubAsm()
    End Sub

    '导出装配数据：模板第1行为总成文件，第2行为表头，第3行起为装配表
    Private Sub WriteExcel_2()
        Dim xlApp As Excel.Application = Nothing
        Dim xlBook As Excel.Workbook = Nothing
        Dim xlSheet As Excel.Worksheet = Nothing
        Try
            If g_AutoAsmRootPath = "" Then
                msgStr = "请先指定总成文件。"
                msgStr = GetLanguage(msgStr, "MSG001040")
                MsgBox(msgStr)
                Return
            End If
            ' The export starts from a template beside the executable, not a blank workbook. Dir
            ' returns "" when the template is missing.
            Dim strTemp As String = System.Windows.Forms.Application.StartupPath & "\" & g_ExcelAsm
            If Dir(strTemp) = "" Then
                msgStr = "未发现模板文件，请检查模板路径是否正确。"
                msgStr = GetLanguage(msgStr, "MSG001046")
                MsgBox(msgStr)
                Return
            End If
            Dim strFN As String = TextAsmPath.Text
            ' Only the first three letters of the extension are checked, so ".xls", ".xlsx" and
            ' ".xlsm" all pass.
            If Strings.Left(GetRightStr2(strFN, ".", 0), 3).ToUpper <> "XLS" Then
                msgStr = "请先指定Excel文件。"
                msgStr = GetLanguage(msgStr, "MSG001018")
                MsgBox(msgStr)
                Return
            End If

            xlApp = CreateObject("Excel.Application")
            ' With alerts off, SaveAs below overwrites an existing file without asking.
            xlApp.DisplayAlerts = False
            xlBook = xlApp.Workbooks.Open(strTemp, , , , G_ExcelOpenPass, G_ExcelWritePass)
            xlSheet = xlBook.Worksheets(1)
            ' Cell B1 holds the root assembly path, and ReadExcel_2 reads it back from the same
            ' cell.
            xlSheet.Cells(1, 2).Value = g_AutoAsmRootPath
            '表格第k列写入Excel第k+1列
            For k = 0 To DataGridViewAsm.Columns.Count - 1
                ' Row 2 gets the headers and grid row i goes to sheet row i+3, so grid row 0 lands
                ' in row 3 and grid column 0, the done flag, goes to column A. This one-to-one
                ' layout is what ReadExcel_2 maps back.
                xlSheet.Cells(2, k + 1).Value = DataGridViewAsm.Columns(k).HeaderText
                For i = 0 To DataGridViewAsm.Rows.Count - 1
                    xlSheet.Cells(i + 3, k + 1).Value = DataGridViewAsm.Rows(i).Cells(k).Value
                Next
            Next
            xlBook.SaveAs(strFN, , G_ExcelOpenPass, G_ExcelWritePass)
            xlSheet = Nothing
            xlBook.Close()
            xlBook = Nothing
            xlApp.Quit()
            xlApp = Nothing

            msgStr = "自动装配数据导出完毕。"
            msgStr = GetLanguage(msgStr, "MSG001034")
            MsgBox(msgStr)
        Catch ex As Exception
            If xlApp IsNot Nothing Then xlApp.Quit()
            MsgBox(ex.Message & vbCrLf & "Err: WriteExcel_2")
        End Try
    End Sub

    '导入装配数据：B1为总成文件路径，第3行起每行为一个子件，至子件列为空止
    Private Sub ReadExcel_2(ByVal FilePath As String)
        Dim xlApp As Excel.Application = Nothing
        Dim xlBook As Excel.Workbook = Nothing
        Dim xlSheet As Excel.Worksheet = Nothing
        ' The flag is set True only after the whole sheet is read. btnAsmOption_Click rebuilds the
        ' tree only in that case.
        g_ReadOK = False
        Try
            If Strings.Left(GetRightStr2(FilePath, ".", 0), 3).ToUpper <> "XLS" Then
                msgStr = "请先指定Excel文件。"
                msgStr = GetLanguage(msgStr, "MSG001018")
                MsgBox(msgStr)
                Return
            End If
            If Dir(FilePath) = "" Then
                msgStr = "未发现Excel文件，请检查路径是否正确。"
                msgStr = GetLanguage(msgStr, "MSG001105")
                MsgBox(msgStr)
                Return
            End If

            xlApp = CreateObject("Excel.Application")
            xlApp.DisplayAlerts = False
            xlBook = xlApp.Workbooks.Open(FilePath, , , , G_ExcelOpenPass, G_ExcelWritePass)
            xlSheet = xlBook.Worksheets(1)
            ' Appending "" turns an empty B1 into an empty string. The root name is then derived
            ' the same way as when a root file is picked.
            g_AutoAsmRootPath = xlSheet.Cells(1, 2).Value & ""
            g_AutoAsmRootName = GetLeftStr2(GetRightStr2(g_AutoAsmRootPath, "\", 0), ".", 0)
            ' The grid is cleared first, so an import replaces the table rather than appending to
            ' it.
            DataGridViewAsm.Rows.Clear()
            Dim i As Integer = 3
            ' Reading stops at the first row whose column C is empty; that column is grid column
            ' 2, the instance name. For example, data in rows 3 to 5 gives three grid rows, and
            ' rows after a gap are never read.
            Do Until xlSheet.Cells(i, 3).Value = Nothing
                Dim n As Integer = DataGridViewAsm.Rows.Add()
                For k = 0 To DataGridViewAsm.Columns.Count - 1
                    ' Values are copied as stored, including the done flag in column A, so rows
                    ' marked done in the file are skipped by AutoMating.
                    DataGridViewAsm.Rows(n).Cells(k).Value = xlSheet.Cells(i, k + 1).Value
                Next
                i += 1
            Loop
            xlSheet = Nothing
            xlBook.Close()
            xlBook = Nothing
            xlApp.Quit()
            xlApp = Nothing
            g_ReadOK = True
        Catch ex As Exception
            If xlApp IsNot Nothing Then xlApp.Quit()
            MsgBox(ex.Message & vbCrLf & "Err: ReadExcel_2")
        End Try
    End Sub

#End Region

#Region "装配表右键菜单"

    '向上移/向下移：与相邻行交换内容，序号列保持顺序
    Private Sub TSM102001_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM102001.Click, TSM102002.Click
        Try
            If DataGridViewAsm.CurrentRow Is Nothing Then Return
            Dim i As Integer = DataGridViewAsm.CurrentRow.Index
            ' TSM102001 moves the row up (k = i - 1) and TSM102002 moves it down.
            Dim k As Integer = If(sender Is TSM102001, i - 1, i + 1)
            ' On the first row moving up, or the last row moving down, the target is outside the
            ' grid and nothing changes.
            If k < 0 Or k > DataGridViewAsm.Rows.Count - 1 Then Return
            For j = 0 To DataGridViewAsm.Columns.Count - 1
                ' Column 1 is not swapped, so the row numbers stay 1, 2, 3 in grid order.
                ' AutoMating puts that number into the mate name.
                If j <> 1 Then
                    Dim tmp As Object = DataGridViewAsm.Rows(i).Cells(j).Value
                    DataGridViewAsm.Rows(i).Cells(j).Value = DataGridViewAsm.Rows(k).Cells(j).Value
                    DataGridViewAsm.Rows(k).Cells(j).Value = tmp
                End If
            Next
            ' The current cell follows the moved row, so repeated clicks keep moving the same
            ' data.
            DataGridViewAsm.CurrentCell = DataGridViewAsm.Rows(k).Cells(DataGridViewAsm.CurrentCell.ColumnIndex)
            ResetSubToAsm()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: TSM102001")
        End Try
    End Sub

    '删除行，其后各行序号前移
    Private Sub TSM102003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM102003.Click
        Try
            If DataGridViewAsm.CurrentRow Is Nothing Then Return
            DataGridViewAsm.Rows.RemoveAt(DataGridViewAsm.CurrentRow.Index)
            For i = 0 To DataGridViewAsm.Rows.Count - 1
                ' After removal the row numbers are rewritten from 1. For example, deleting row 2
                ' of 3 turns the old row 3 into row 2.
                DataGridViewAsm.Rows(i).Cells(1).Value = i + 1
            Next
            ResetSubToAsm()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: TSM102003")
        End Try
    End Sub

    '全清空
    Private Sub TSM102004_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM102004.Click
        DataGridViewAsm.Rows.Clear()
        ' The root node goes too. AddSubToAsm recreates it from g_AutoAsmRootName when the next
        ' part is added.
        TreeViewAsm.Nodes.Clear()
    End Sub

    '重置状态：各行重新待装配
    Private Sub TSM102005_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM102005.Click
        ' With every done flag cleared, the next run mates all rows again; otherwise AutoMating
        ' skips the flagged ones.
        For i = 0 To DataGridViewAsm.Rows.Count - 1
            DataGridViewAsm.Rows(i).Cells(0).Value = False
        Next
    End Sub

    '只装配此行 / 装配到此行
    Private Sub TSM102006_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM102006.Click, TSM102007.Click
        If Not G_RegEdition(1) Then
            G_SksInfo = "体验版不支持自动装配功能。"
            G_SksInfo = GetLanguage(G_SksInfo, "MSG001142")
            Dim editionForm As New MelvoViaSoft
            editionForm.ShowDialog()
            Return
        End If
        If DataGridViewAsm.CurrentRow Is Nothing Then Return
        Dim i As Integer = DataGridViewAsm.CurrentRow.Index
        ' TSM102006 mates only the current row (start = stop = i), and TSM102007 mates rows 0 to
        ' i. AsmAll False skips the confirmation prompt, and rows already flagged done are still
        ' skipped.
        AutoMating(False, If(sender Is TSM102006, i, 0), i)
    End Sub

#End Region

End Class
