' Menu handlers for product models: reloading product data, opening a product's parameter
' workbook, reading new parameters into the grids, and rebuilding and saving SolidWorks models.
' The open and read handlers find the product by matching the ComboBoxProd3 text against column 1
' of g_Prod23, then join column 4 of that row to g_ProdPath to get the workbook path. Before the
' workbook is shown, CleanExcelDocPass resaves it without its stored passwords. The rebuild
' handler works only on DataGridViewProd2 rows flagged 1 in column 7, opening each file from the
' temp folder.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports Excel = Microsoft.Office.Interop.Excel
Imports ADODB

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Splits G_ParaList(row) at "#". The left part is a label prefix, and the right part is a
    ''' 1-based row number in DataGridViewProd1. The prefix plus cell 3 of that row forms a name,
    ''' which is looked up in column 0 of g_NameList. Column 1 of the first match, split on "/", is
    ''' returned. The result is Nothing when no name matches or an exception is caught.
    ''' </summary>
    Private Function GetValueList(ByVal row As Integer) As String()
        Dim Value() As String = Nothing
        Try
            Dim LabelRowStr As String = GetLeftStr(G_ParaList(row), "#", 0)
            ' Val minus 1 turns the 1-based text into a grid index, so a right part of "3" selects
            ' row 2.
            Dim ValueRow As Integer = CInt(Val(GetRightStr(G_ParaList(row), "#", 0)) - 1)
            Dim paraName As String = LabelRowStr & DataGridViewProd1.Rows(ValueRow).Cells(3).Value
            '找到具体的名称
            For i As Integer = 0 To UBound(g_NameList)
                If paraName = g_NameList(i, 0) Then
                    Value = Split(g_NameList(i, 1), "/")
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        Return Value
    End Function
    Private Sub TSM001003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM001003.Click
        ' When g_LoadOK is set, the data is loaded again only if the user confirms.
        If g_LoadOK Then
            If MsgBox("模型已经加载过，您确定要再次加载？", MsgBoxStyle.YesNo) = vbYes Then
                LoadProdData()
            End If
        Else
            LoadProdData()
        End If
    End Sub
    Private Sub ToolStripMenuItemP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM001001.Click
        ' Without edition flag 3, the message is put in g_SksInfo and the MelvoViaSoft dialog is
        ' shown instead.
        If Not G_RegEdition(3) Then
            g_SksInfo = "此操作需高级版支持。"
            Dim Updater As New MelvoViaSoft
            Updater.ShowDialog()
            Exit Sub
        End If

        '调入已有弹出模型

        Dim ProdPath As String
        ProdPath = g_ProdPath
        If Dir(ProdPath, FileAttribute.Directory) = "" Then Exit Sub
        If Me.ComboBoxProd3.Text = "" Then
            msgStr = "请先选择产品型号。"
            msgStr = GetLanguage(msgStr, "MSG001006")
            MsgBox(msgStr)
            Exit Sub
        End If
        Dim prodIndex As Integer
        ' The loop has no Exit For, so the last matching row wins; with no match, prodIndex keeps
        ' its default of 0.
        For j As Integer = 0 To UBound(g_Prod23)
            If Me.ComboBoxProd3.Text = g_Prod23(j, 1) Then
                prodIndex = j
            End If
        Next
        If g_Prod23(prodIndex, 4) = "" Then
            msgStr = "产品分类和选型信息中，未定义【参数文件路径】。"
            msgStr = GetLanguage(msgStr, "MSG001014")
            MsgBox(msgStr)
            Exit Sub
        End If
        ' Adds a separator if the path lacks one, so "C:\Prod" and "a.xlsx" give "C:\Prod\a.xlsx".
        If Strings.Right(ProdPath, 1) <> "\" Then ProdPath = ProdPath & "\"
        ProdPath = ProdPath & g_Prod23(prodIndex, 4)
        '-------------------------


        If Dir(ProdPath) <> "" Then
            Dim XLSprocess As Boolean = False
            Dim XLSApp As String = S_ExcelPath.Text
            ' When the extension starts with "XLS", the file opens through its shell association.
            ' Otherwise Excel is launched with /e.
            If Strings.Left(GetRightStr2(ProdPath, ".", 0), 3).ToUpper = "XLS" Then
                XLSprocess = True
            End If
            If Not XLSprocess Then
                ' If the configured Excel path does not exist, the Path value under the App Paths
                ' key is used; it must end in a separator for the appended "EXCEL.EXE" to form a
                ' valid path.
                If Dir(XLSApp) = "" Then
                    Dim PathofExcel As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\excel.exe"
                    XLSApp = GetMachineKeyValue(PathofExcel, "Path")
                    XLSApp = XLSApp & "EXCEL.EXE"
                    If Dir(XLSApp) = "" Then
                        MsgBox("Excel程序未找到，请先检查Excel安装路径信息。")
                        Exit Sub
                    End If
                End If
            End If
            ' Removes the workbook passwords first, so the Excel window opened next does not
            ' prompt for them.
            CleanExcelDocPass(ProdPath)
            If XLSprocess Then
                ShellExecute(Me.Handle.ToInt32, "open", ProdPath, ProdPath, 1, 3)
            Else
                ShellExecute(Me.Handle.ToInt32, "open", XLSApp, "/e """ & ProdPath & """", 1, 3)
            End If
        Else
            msgStr = "参数文件【" & ProdPath & "】不存在。"
            msgStr = GetLanguage(msgStr, "MSG001019")
            ' The translated message carries the "$##$" placeholder, which is replaced here by the
            ' missing path.
            msgStr = Replace(msgStr, "$##$", ProdPath)
            MsgBox(msgStr)
        End If
    End Sub
    ''' <summary>
    ''' Opens the workbook in a separate hidden Excel instance using the stored open and write
    ''' passwords. It then saves it over itself with empty passwords, which removes both
    ''' protections. DisplayAlerts is off so the overwrite gives no confirmation prompt. On any
    ''' error the instance is quit and the message is shown.
    ''' </summary>
    Private Sub CleanExcelDocPass(ByVal doc As String)
        Dim objExcel As Excel.Application = Nothing
        Try
            objExcel = CreateObject("Excel.Application")
            objExcel.DisplayAlerts = False

            Dim ObjWBook As Excel.Workbook
            ObjWBook = objExcel.Workbooks.Open(doc,
            Password:=G_ExcelOpenPass, WriteResPassword:=G_ExcelWritePass)

            ObjWBook.SaveAs(doc, Password:="", WriteResPassword:="")
            ObjWBook.Close()
            objExcel.Quit()
        Catch ex As Exception
            If objExcel IsNot Nothing Then objExcel.DisplayAlerts = False : objExcel.Quit()
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripMenuItemP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM001002.Click
        ' Stops at the upgrade dialog when G_RegOK is false.
        If Not G_RegOK Then
            g_SksInfo = "体验版不支持此功能。"
            g_SksInfo = GetLanguage(g_SksInfo, "MSG001142")
            Dim Updater As New MelvoViaSoft
            Updater.ShowDialog()
            Exit Sub
        End If

        '对新型号进行选型，更新详细参数
        Dim prodIndex As Integer
        If Me.ComboBoxProd3.Text = "" Then
            msgStr = "请先完成选型。"
            msgStr = GetLanguage(msgStr, "MSG001020")
            MsgBox(msgStr)
            Exit Sub
        End If
        For j As Integer = 0 To UBound(g_Prod23)
            If Me.ComboBoxProd3.Text = g_Prod23(j, 1) Then
                prodIndex = j
            End If
        Next

        ' Clears the previous new-dimension lists and grid before reading, so old values are not
        ' mixed with the new ones.
        Me.ShowNewDim.Checked = False
        Erase g_NewList
        Erase g_NewSubList
        Me.DataGridViewProd4.Rows.Clear()

        Dim ProdPath As String
        ProdPath = g_ProdPath
        If Dir(ProdPath, FileAttribute.Directory) = "" Then Exit Sub
        If Strings.Right(ProdPath, 1) <> "\" Then ProdPath = ProdPath & "\"
        ' Success of the read is judged afterwards from g_ReadOK.
        ReadExcel(ProdPath & g_Prod23(prodIndex, 4))
        If g_ReadOK Then
            Me.ProgressBarDim.Visible = False
            g_Current = False
            Me.ShowNewDim.Checked = True
            ' GetDrwList runs only after g_Current is cleared and ShowNewDim is checked.
            GetDrwList() '将生成的尺寸信息写入Datagrid
            msgStr = "参数已读入，您可以进行模型更新操作了！"
            msgStr = GetLanguage(msgStr, "MSG001021")
            MsgBox(msgStr)
        Else
            msgStr = "参数读取出错，请检查并调整参数表，再重新读入。"
            msgStr = GetLanguage(msgStr, "MSG001022")
            MsgBox(msgStr)
        End If
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        '重建全部模型
        Try
            Dim FileName As String
            Dim error0, warning0 As Integer
            ' Rows are walked from last to first, and only those whose column 7 equals 1 are
            ' processed.
            For i As Integer = DataGridViewProd2.Rows.Count - 1 To 0 Step -1
                If DataGridViewProd2.Rows(i).Cells(7).Value = 1 Then
                    FileName = S_TempPath.Text & "\" & DataGridViewProd2.Rows(i).Cells(2).Value

                    ' Files with an SLDPRT extension open silently as parts; all others open as
                    ' lightweight assemblies.
                    If GetRightStr2(FileName, ".", 0).ToUpper = "SLDPRT" Then
                        swModel = swApp.OpenDoc6(FileName, swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_Silent, "", longstatus, longwarnings)
                    Else
                        swModel = swApp.OpenDoc6(FileName, swDocumentTypes_e.swDocASSEMBLY, swOpenDocOptions_e.swOpenDocOptions_LoadLightweight, "", longstatus, longwarnings)
                    End If

                    swModel.ForceRebuild3(False)
                    ' SaveReferenced also saves the documents the rebuilt model references; the
                    ' returned error and warning codes are not checked.
                    swModel.Save3(swSaveAsOptions_e.swSaveAsOptions_Silent Or swSaveAsOptions_e.swSaveAsOptions_SaveReferenced, error0, warning0)
                End If
            Next
            MsgBox("模型重建并保存完毕。")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
