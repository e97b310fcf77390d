' Imports a three-level product hierarchy from the first worksheet of an Excel workbook into the
' shared arrays g_Prod1, g_Prod2 and g_Prod3, together with a parameter string and a deduplicated
' keyword string, and supplies the form helpers around that data. ReadExcel_Prod sets g_ReadOK to
' True only after a full read and cleanup, so callers can use that flag to tell whether the arrays
' are complete. Changing the company in S_ComName clears those shared values and then reloads them
' through ShowProdData and GetProdKey. Settings and company data go through QuerySQLite and
' ExecuteSQLite, with single quotes doubled inside the SQL literals. The screen properties each
' take a screen device context, read one or two GetDeviceCaps values and release it.
Imports Microsoft.Office.Core
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports SldWorks = SolidWorks.Interop.sldworks.SldWorks
Imports System.Globalization.CultureInfo
Imports System.IO
Imports System.Runtime
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Security.Cryptography
Imports System.ComponentModel

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "产品"

    ''' <summary>
    ''' Reads rows downward from row 6. A value in column 1 starts a level-1 item, a value in column
    ''' 3 starts a level-2 item, and every row, including those two, also yields a level-3 item from
    ''' columns 5 to 9.
    ''' </summary>
    Private Sub ReadExcel_Prod()
        ' Only the edition checked by G_RegEdition(3) may import; otherwise a localized notice is
        ' shown in the MelvoVia dialog.
        If Not G_RegEdition(3) Then
            g_SksInfo = "高级版管理员权限才可进行产品管理操作。"
            g_SksInfo = GetLanguage(g_SksInfo, "MSG001143")
            Dim SKS As New MelvoViaSoft
            SKS.ShowDialog()
            Exit Sub
        End If

        ' Takes the first three characters of what GetRightStr2 returns, upper-cased, and compares
        ' them with XLS, so both xls and xlsx style extensions pass.
        If ProductData.Text = "" Or Strings.Left(GetRightStr2(ProductData.Text, ".", 0), 3).ToUpper <> "XLS" Then
            msgStr = "请先指定Excel文件。"
            msgStr = GetLanguage(msgStr, "MSG001018")
            MsgBox(msgStr)
            Exit Sub
        End If
        ' Dir returns an empty string when nothing matches, so a missing file is reported before
        ' Excel is started.
        Dim F1 As String = Dir(ProductData.Text)
        If F1 = "" Then
            msgStr = "未发现Excel文件，请检查路径是否正确。"
            msgStr = GetLanguage(msgStr, "MSG001105")
            MsgBox(msgStr)
            Exit Sub
        End If

        Dim xlApp As Excel.Application = Nothing
        Dim xlSheet As Excel.Worksheet = Nothing
        Dim xlBook As Excel.Workbook = Nothing
        Try
            ' Cleared first, so a failure anywhere below leaves it False.
            g_ReadOK = False
            Dim xlPath As String = ProductData.Text

            xlApp = CreateObject("Excel.Application")
            ' Turning alerts off keeps a hidden Excel instance from stopping on a dialog.
            xlApp.DisplayAlerts = False

            ' The two passwords go in as the Password and WriteResPassword positional arguments of
            ' Workbooks.Open.
            xlBook = xlApp.Workbooks.Open(xlPath, , , , G_ExcelOpenPass, G_ExcelWritePass)
            xlSheet = xlBook.Worksheets(1)

            ' k counts level-1 items, n counts level-2 items, k3 counts rows read and is also the
            ' level-3 index, k2 is the next level-2 ordinal under the current level-1 item, and k4
            ' is the next level-3 ordinal under the current level-2 item.
            Dim TextDefineRow As Integer = 6
            Dim n As Integer = 0
            Dim k As Integer = 0
            Dim k2 As Integer = 1
            Dim k3 As Integer = 0
            Dim k4 As Integer = 1

            Dim ExcelExist As Boolean = False
            Dim tmpstr As String = ""
            ' Items sit along the second dimension because ReDim Preserve can only grow the last
            ' one. A level with no rows keeps its single blank column.
            g_Prod1 = New String(2, 0) {}       '(0) 序列号 1,2,3，0值空 
            g_Prod2 = New String(2, 0) {}       '(0) 序列号 1-1,1-2,2-1，0值空
            g_Prod3 = New String(5, 0) {}       '(0) 序列号 8-1-1,8-1-2,0值空
            ' Cell C3 holds the parameter list. The brackets, $ and = are stripped, and full-width
            ' semicolons become ASCII ones.
            g_ProdParaStr = xlSheet.Cells(3, 3).Value     '英文分号间隔
            g_ProdParaStr = Replace(g_ProdParaStr, "$", "")
            g_ProdParaStr = Replace(g_ProdParaStr, "{", "")
            g_ProdParaStr = Replace(g_ProdParaStr, "}", "")
            g_ProdParaStr = Replace(g_ProdParaStr, "[", "")
            g_ProdParaStr = Replace(g_ProdParaStr, "]", "")
            g_ProdParaStr = Replace(g_ProdParaStr, "=", "")
            g_ProdParaStr = Replace(g_ProdParaStr, "；", ";")

            ' The @@@ sentinel keeps the string non-empty, so each keyword can be appended with a
            ' leading semicolon. It is removed at the end together with its separator.
            g_ProdKeyStr = "@@@"
            ' The first row with an empty column 5 ends the import, even if later rows hold data.
            Do Until xlSheet.Cells(TextDefineRow + k3, 5).Value = Nothing       '第五列为NULL时，表格读取循环结束
                '读取第一层级文本信息
                If xlSheet.Cells(TextDefineRow + k3, 1).Value <> Nothing Then   '第一列不为空，说明是第一层数值
                    ReDim Preserve g_Prod1(2, k)    '重新定义数组
                    g_Prod1(0, k) = k + 1
                    g_Prod1(1, k) = xlSheet.Cells(TextDefineRow + k3, 1).Value
                    g_Prod1(2, k) = xlSheet.Cells(TextDefineRow + k3, 2).Value
                    ' Whatever GetStrIn2Sign returns from between the full-width brackets in the
                    ' item text is collected as a keyword.
                    tmpstr = GetStrIn2Sign(g_Prod1(1, k), "【", "】")
                    If tmpstr <> "" Then g_ProdKeyStr += ";" & tmpstr '汇集关键字前
                    k += 1
                    ' Level-2 numbering restarts under each new level-1 item.
                    k2 = 1
                End If

                If xlSheet.Cells(TextDefineRow + k3, 3).Value <> Nothing Then    '第三列不为空，说明是第二层数值
                    ReDim Preserve g_Prod2(2, n)    '重新定义数组
                    ' k has already been incremented, so it is the 1-based number of the current
                    ' level-1 item. For example, the first level-2 row after the second level-1
                    ' row gets 2-1.
                    g_Prod2(0, n) = CStr(k) & "-" & k2.ToString '获取第一层级数值
                    g_Prod2(1, n) = xlSheet.Cells(TextDefineRow + k3, 3).Value
                    g_Prod2(2, n) = xlSheet.Cells(TextDefineRow + k3, 4).Value
                    tmpstr = GetStrIn2Sign(g_Prod2(1, n), "【", "】")
                    If tmpstr <> "" Then g_ProdKeyStr += ";" & tmpstr '汇集关键字前
                    n += 1
                    k2 += 1
                    ' Level-3 numbering restarts under each new level-2 item.
                    k4 = 1
                End If

                '读取第三层级文本信息
                ReDim Preserve g_Prod3(5, k3)    '重新定义数组
                ' k2 was already advanced past the current level-2 item, hence k2 - 1. Trace: row
                ' 6 fills columns 1, 3 and 5 and gives 1-1-1; row 7 fills only column 5 and gives
                ' 1-1-2; row 8 fills columns 3 and 5 and gives 1-2-1. A level-1 row with no column
                ' 3 gives k-0-k4.
                g_Prod3(0, k3) = CStr(k) & "-" & (k2 - 1).ToString & "-" & (k4).ToString   '获取第一层级数值
                g_Prod3(1, k3) = xlSheet.Cells(TextDefineRow + k3, 5).Value
                g_Prod3(2, k3) = xlSheet.Cells(TextDefineRow + k3, 6).Value
                g_Prod3(3, k3) = xlSheet.Cells(TextDefineRow + k3, 7).Value
                g_Prod3(4, k3) = xlSheet.Cells(TextDefineRow + k3, 8).Value
                g_Prod3(5, k3) = xlSheet.Cells(TextDefineRow + k3, 9).Value
                tmpstr = GetStrIn2Sign(g_Prod3(1, k3), "【", "】")
                If tmpstr <> "" Then g_ProdKeyStr += ";" & tmpstr '汇集关键字前
                k3 += 1
                k4 += 1
            Loop
            ' Keywords may contain full-width semicolons, so they are normalized before splitting.
            g_ProdKeyStr = Replace(g_ProdKeyStr, "；", ";")
            Dim ArrString() As String = Split(g_ProdKeyStr, ";")
            Dim bExist As Boolean = False
            If ArrString IsNot Nothing Then
                ' Rebuilds the string from element 0, which is the @@@ sentinel.
                g_ProdKeyStr = ArrString(0)
            End If
            If UBound(ArrString) > 0 Then
                ' k and k3 are reused here as loop counters. Each entry is kept only if no earlier
                ' entry equals it, so the first occurrence wins and the original order is
                ' preserved.
                For k = 1 To UBound(ArrString)
                    bExist = False
                    For k3 = 0 To k - 1
                        If ArrString(k) = ArrString(k3) Then
                            bExist = True
                            Exit For
                        End If
                    Next

                    If bExist = False Then
                        g_ProdKeyStr += ";" & ArrString(k)
                    End If
                Next
            End If
            ' If no keyword was found, the string stays exactly @@@, because there is no following
            ' separator to match.
            g_ProdKeyStr = Replace(g_ProdKeyStr, "@@@;", "")


            ' The sheet reference is dropped before the workbook is closed and Excel quits, so no
            ' hidden Excel process is left behind.
            xlSheet = Nothing
            xlBook.Close()
            xlBook = Nothing
            xlApp.Quit()
            xlApp = Nothing
            g_ReadOK = True
        Catch ex As Exception
            ' The same cleanup runs on failure. g_ReadOK stays False, and the message names the
            ' routine.
            If xlBook IsNot Nothing Then xlBook.Close()
            If xlApp IsNot Nothing Then xlApp.Quit()
            MsgBox(ex.Message & vbCrLf & "Err: ReadExcel_Prod")
        End Try
    End Sub

#End Region

#Region "工具函数"


    ''' <summary>
    ''' Upsert into SK_Settings keyed by ParaName: an existing row is updated, otherwise a row is
    ''' inserted that also stores RegComName as Company. Errors are silently ignored.
    ''' </summary>
    Public Sub SetOption(ByVal sOption As String, ByVal sValue As String)
        Try
            Dim sSQL As String = "Select ParaValue From SK_Settings Where (ParaName='" & Replace(sOption, "'", "''") & "') "
            Dim dt As DataTable = QuerySQLite(sSQL, "")
            If dt.Rows.Count <> 0 Then  '更新值、
                sSQL = "Update SK_Settings  SET ParaValue = '" & Replace(sValue, "'", "''") & "' Where (ParaName='" & Replace(sOption, "'", "''") & "') "
            Else    '新写入一条语句
                sSQL = "INSERT INTO SK_Settings  (ParaName, ParaValue, Company)  VALUES ('" & Replace(sOption, "'", "''") & "', '" & Replace(sValue, "'", "''") & "', '" & Replace(RegComName.Text, "'", "''") & "')"
            End If
            Dim ci As Integer = ExecuteSQLite(sSQL, "SetOption", "")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The incoming sValue acts as the default. When a row exists, both the ByRef sValue and the
    ''' return value become the first row's ParaValue; otherwise both stay unchanged.
    ''' </summary>
    Public Function GetOption(ByVal sOption As String, ByRef sValue As String) As String
        GetOption = sValue
        Try
            Dim sSQL As String = "Select ParaValue From SK_Settings Where (ParaName='" & Replace(sOption, "'", "''") & "') "
            Dim dt As DataTable = QuerySQLite(sSQL, "")
            If dt.Rows.Count <> 0 Then
                ' A DBNull value fails the string conversion and falls into the empty Catch, which
                ' leaves the default in place.
                sValue = dt.Rows(0)(0)
                GetOption = sValue
            End If
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' An empty result from BrowseExcel leaves the current path untouched.
    ''' </summary>
    Private Sub btnBrowseProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseProd.Click
        Dim FPath As String = BrowseExcel("xlsx")
        If FPath <> "" Then
            ProductData.Text = FPath
        End If
    End Sub

    ''' <summary>
    ''' Reuses BrowseExcel with an exe filter to pick the program path.
    ''' </summary>
    Private Sub btnBrowsePrg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowsePrg.Click
        Dim FPath As String = BrowseExcel("exe")
        If FPath <> "" Then
            S_PrgPath.Text = FPath
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless G_RegOK is set. It clears the cached product data of the previous
    ''' company before G_ComProd changes and the data reloads.
    ''' </summary>
    Private Sub S_ComName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S_ComName.SelectedIndexChanged
        If Not G_RegOK Then
            Exit Sub
        End If
        g_Prod1 = Nothing
        g_Prod2 = Nothing
        g_Prod3 = Nothing
        g_ProdKeyStr = Nothing
        g_ProdParaStr = Nothing
        ComboBoxProd1.Items.Clear()
        ComboBoxProd2.Items.Clear()
        ComboBoxProd3.Items.Clear()
        If G_RegOK Then
            G_ComProd = S_ComName.Text
        End If
        ShowProdData()
        ListViewKeyToSel.Items.Clear()
        ListViewKeyword.Items.Clear()
        ListViewPara.Items.Clear()      '清除对应项目
        DataGridViewPara.Rows.Clear()
        DataGridViewPara.AllowUserToAddRows = False
        ' Keywords load before the first level-1 item is selected, since that selection raises
        ' ComboBoxProd1's own change handling.
        GetProdKey()
        If ComboBoxProd1.Items.Count <> 0 Then
            ComboBoxProd1.Text = ComboBoxProd1.Items(0)
        End If

        swSelectTypeList()
    End Sub

    ''' <summary>
    ''' Deletes every product table row for the selected company. The free trial entry and the last
    ''' remaining company cannot be deleted, and the user must confirm.
    ''' </summary>
    Private Sub btnDelComProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelComProd.Click
        Try
            If Not G_RegEdition(3) Then
                g_SksInfo = "高级版管理员权限才可进行产品管理操作。"
                g_SksInfo = GetLanguage(g_SksInfo, "MSG001143")
                Dim SKS As New MelvoViaSoft
                SKS.ShowDialog()
                Exit Sub
            End If
            If S_ComName.Text = "MelvoVia免费体验版" Then Exit Sub
            If S_ComName.Items.Count <= 1 Then
                msgStr = "系统至少需要保留一组公司/产品数据。"
                msgStr = GetLanguage(msgStr, "MSG001101")
                MsgBox(msgStr)
                Exit Sub
            End If
            msgStr = "您确定要删除【" & S_ComName.Text & "】相关的所有产品信息？" & vbCrLf & "删除后不可恢复！" & vbCrLf & "点击【是】：执行删除操作；" & vbCrLf & "点击【否】：取消操作。"
            msgStr = GetLanguage(msgStr, "MSG001102")
            ' The localized text carries the $##$ placeholder for the company name.
            msgStr = Replace(msgStr, "$##$", S_ComName.Text)
            If MsgBox(msgStr, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
            Dim sSQL As String
            Dim CI As Integer
            sSQL = "DELETE FROM SK_Product1  WHERE (Company = '" & Replace(S_ComName.Text, "'", "''") & "') "
            CI = ExecuteSQLite(sSQL, "SK_Product1", "")
            sSQL = "DELETE FROM SK_Product2  WHERE (Company = '" & Replace(S_ComName.Text, "'", "''") & "') "
            CI = ExecuteSQLite(sSQL, "SK_Product2", "")
            sSQL = "DELETE FROM SK_ProductType  WHERE (Company = '" & Replace(S_ComName.Text, "'", "''") & "') "
            CI = ExecuteSQLite(sSQL, "SK_ProductType", "")
            sSQL = "DELETE FROM SK_ProductKey  WHERE (Company = '" & Replace(S_ComName.Text, "'", "''") & "') "
            CI = ExecuteSQLite(sSQL, "SK_ProductKey", "")
            ' Newest row first, so Rows(0) becomes the current company. An empty result leaves the
            ' list as it was.
            sSQL = "Select Company From SK_ProductKey ORDER BY rowid DESC"
            Dim dt As DataTable = QuerySQLite(sSQL, "")
            If Not G_RegOK Then
                S_ComName.Items.Clear()
                S_ComName.Items.Add("MelvoVia免费体验版")
            Else
                If dt.Rows.Count <> 0 Then
                    S_ComName.Items.Clear()
                    For i As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(i).Item(0) <> G_EX_SK Then S_ComName.Items.Add(dt.Rows(i).Item(0))
                    Next
                    S_ComName.Text = dt.Rows(0).Item(0)
                End If
            End If
            ' The G_EX_SK entry is never shown by name; the free trial label is displayed in its
            ' place.
            If S_ComName.Text = G_EX_SK Then S_ComName.Text = "MelvoVia免费体验版"
            RegComName.Text = S_ComName.Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps S_ExcelPath if the file exists. Otherwise it rebuilds the path from the App Paths
    ''' registry entry for excel.exe and applies it only if that file exists.
    ''' </summary>
    Private Sub btnGetExcelPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetExcelPath.Click
        Try
            Dim FPath As String = S_ExcelPath.Text
            Dim F1 As String = Dir(FPath)
            If F1 <> "" Then
                MsgBox("路径正确！")
                Exit Sub
            End If
            Dim RegName As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\excel.exe"
            FPath = GetMachineKeyValue(RegName, "Path")
            ' Plain concatenation, which relies on the registry Path value ending with a
            ' separator.
            FPath += "EXCEL.EXE"
            F1 = Dir(FPath)
            If F1 <> "" Then
                S_ExcelPath.Text = FPath
                MsgBox("路径已重置！")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


#End Region

#Region "工作任务栏"

    ' 取得逻辑 DPI, 用于 100%(96dpi) 或 125%(120dpi) 缩放的不同处理, 更详细的处理要同时考虑 150% 或 200% 的情况.
    Public Shared ReadOnly Property DpiX() As Integer
        Get
            ' GetDC(IntPtr.Zero) gives the whole-screen context, which must be released after the
            ' read.
            Dim hdc As IntPtr = GetDC(IntPtr.Zero)
            Dim dpiValue As Integer = GetDeviceCaps(hdc, LOGPIXELSX)
            ReleaseDC(IntPtr.Zero, hdc)
            Return dpiValue
        End Get
    End Property

    Public Shared ReadOnly Property DpiY() As Integer
        Get
            Dim hdc As IntPtr = GetDC(IntPtr.Zero)
            Dim dpiValue As Integer = GetDeviceCaps(hdc, LOGPIXELSY)
            ReleaseDC(IntPtr.Zero, hdc)
            Return dpiValue
        End Get
    End Property

    ' 取得物理分辨率
    Public Shared ReadOnly Property DESKTOP() As Size
        Get
            ' DESKTOPHORZRES and DESKTOPVERTRES give the physical pixel size, unaffected by
            ' display scaling.
            Dim hdc As IntPtr = GetDC(IntPtr.Zero)
            Dim deskSize As New Size()
            deskSize.Width = GetDeviceCaps(hdc, DESKTOPHORZRES)       ' 物理宽度
            deskSize.Height = GetDeviceCaps(hdc, DESKTOPVERTRES)      ' 物理高度
            ReleaseDC(IntPtr.Zero, hdc)
            Return deskSize
        End Get
    End Property

    ' 取得 X 方向上的缩放比率
    Public Shared ReadOnly Property ScaleX() As Single
        Get
            Dim hdc As IntPtr = GetDC(IntPtr.Zero)
            Dim desktop As New Integer
            desktop = GetDeviceCaps(hdc, DESKTOPHORZRES)
            ' HORZRES is the logical width. In a process that is not DPI-aware, the ratio
            ' of physical to logical width is the scaling factor. For example, 1920 / 1280 = 1.5
            ' at 150%.
            Dim workingArea As Integer = GetDeviceCaps(hdc, HORZRES)
            Dim scale As Single = CSng(GetDeviceCaps(hdc, DESKTOPHORZRES)) / CSng(GetDeviceCaps(hdc, HORZRES))
            ReleaseDC(IntPtr.Zero, hdc)
            Return scale
        End Get
    End Property

    ' 取得 Y 方向上的缩放比率
    Public Shared ReadOnly Property ScaleY() As Single
        Get
            Dim hdc As IntPtr = GetDC(IntPtr.Zero)
            ' Same ratio vertically: for example 1080 / 720 = 1.5 at 150%.
            Dim scale As Single = CSng(GetDeviceCaps(hdc, DESKTOPVERTRES)) / CSng(GetDeviceCaps(hdc, VERTRES))
            ReleaseDC(IntPtr.Zero, hdc)
            Return scale
        End Get
    End Property

    ' 取得工作区域大小 (不包含任务栏)
    Public Shared ReadOnly Property WorkingArea() As Size
        Get
            ' HORZRES and VERTRES give the logical size, that is the physical size divided by the
            ' scale factor.
            Dim hdc As IntPtr = GetDC(IntPtr.Zero)
            Dim area As New Size()
            area.Width = GetDeviceCaps(hdc, HORZRES)         ' 宽度 = 841 = 1024 / 1.25
            area.Height = GetDeviceCaps(hdc, VERTRES)  ' 高度 = 588 =  768 / 1.25
            ReleaseDC(IntPtr.Zero, hdc)
            Return area
        End Get
    End Property

#End Region


    Private Sub ComboBoxGetData_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxGetData.SelectedIndexChanged
        ' The action button's caption mirrors the chosen action.
        btnGetData.Text = ComboBoxGetData.Text
    End Sub

    Private Sub ComboBoxSetData_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxSetData.SelectedIndexChanged
        btnSetData.Text = ComboBoxSetData.Text
        ' Item 1 suggests an export file named path, base name, _YYYYMMDD and .xlsx. The combo
        ' must hold at least two items for this comparison.
        If ComboBoxSetData.Text = ComboBoxSetData.Items(1) Then
            Dim tree(,) As String
            Dim treelist(,) As String
            ' ShowSubTree chooses between the sub-tree data and the full tree data.
            If ShowSubTree.Checked Then
                tree = g_SubTree
                treelist = g_SubTreeList
            Else
                tree = g_Tree
                treelist = g_TreeList
            End If
            ' In part test mode with a dimension list, the base name comes from DocName instead of
            ' the tree.
            If g_PartTest Then
                If Not g_DimList Is Nothing Then
                    txtBorwse.Text = g_asmPath & GetLeftStr2(DocName.Text, ".", 0) & "_" & GetDateFormat("YYYYMMDD") & ".xlsx"
                    Exit Sub
                End If
            End If
            ' With no tree loaded, txtBorwse keeps its previous text.
            If Not tree Is Nothing Then
                ' tree(0, Info_Path) is used as the top-level name for the suggested file.
                txtBorwse.Text = g_asmPath & GetLeftStr2(tree(0, Info_Path), ".", 0) & "_" & GetDateFormat("YYYYMMDD") & ".xlsx"
            End If
        End If
    End Sub

End Class
