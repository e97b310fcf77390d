' Keeps the form's settings and product catalogue in the application's SQLite store. Save_Click
' validates the temporary and library paths, normalising the product path through SetProdPath,
' before SaveSettings creates any missing SK_ tables and writes each control's value through
' SetOption. AlterTableName renames legacy YDSF_ tables to their SK_ names, and TestSQLTable is
' the existence probe that both it and SaveSettings call before touching a table.
' btnImportProd_Click relies on ReadExcel_Prod to fill the g_Prod arrays and key strings, then
' replaces the current company's rows in the product tables and refreshes the product lists on the
' form.
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Data.SQLite
Imports SKPublic

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "设置信息"

    '检查和保存设置信息
    Private Sub SaveSettings(Optional ByVal ShowMsg As Boolean = True)
        ' Every CREATE runs only when TestSQLTable reports the table missing, so calling this
        ' again on an existing database leaves its tables and data untouched.
        Try
            Dim SqlStr As String
            Dim tempStr As String = "SK_Settings"
            If TestSQLTable("SK_Settings") = False Then
                SqlStr = "Create Table SK_Settings ( " & vbCr & _
                    " ParaName nvarchar(200), " & vbCr & _
                    " ParaValue nvarchar(1000), " & vbCr & _
                    " Company nvarchar(100) " & vbCr & _
                    ") "
                ExecuteSQLite(SqlStr, tempStr, "")
            End If

            tempStr = "SK_ProductKey"
            If TestSQLTable("SK_ProductKey") = False Then
                SqlStr = "Create Table SK_ProductKey ( " & vbCr & _
                     " KeyWords nvarchar(2000), " & vbCr & _
                     " ParaName nvarchar(2000), " & vbCr & _
                     " Company nvarchar(100) " & vbCr & _
                     ") "
                ExecuteSQLite(SqlStr, tempStr, "")
            End If

            tempStr = "SK_Product1"
            If TestSQLTable("SK_Product1") = False Then
                SqlStr = "Create Table SK_Product1 ( " & vbCr & _
                  " ID nvarchar(20), " & vbCr & _
                  " Name nvarchar(2000), " & vbCr & _
                  " PicPath nvarchar(250), " & vbCr & _
                  " Company nvarchar(100) " & vbCr & _
                  ") "
                ExecuteSQLite(SqlStr, tempStr, "")
            End If

            tempStr = "SK_Product2"
            If TestSQLTable("SK_Product2") = False Then
                SqlStr = "Create Table SK_Product2 ( " & vbCr & _
                     " ID nvarchar(20), " & vbCr & _
                     " Name nvarchar(2000), " & vbCr & _
                     " PicPath nvarchar(250), " & vbCr & _
                     " Company nvarchar(100) " & vbCr & _
                     ") "
                ExecuteSQLite(SqlStr, tempStr, "")
            End If

            tempStr = "SK_ProductType"
            If TestSQLTable("SK_ProductType") = False Then
                SqlStr = "Create Table SK_ProductType ( " & vbCr & _
                    " ID nvarchar(20), " & vbCr & _
                    " Name nvarchar(2000), " & vbCr & _
                    " PicPath nvarchar(250), " & vbCr & _
                    " AsmPath nvarchar(250), " & vbCr & _
                    " DocPath nvarchar(250), " & vbCr & _
                    " SameDoc nvarchar(20), " & vbCr & _
                    " Company nvarchar(100) " & vbCr & _
                    ") "
                ExecuteSQLite(SqlStr, tempStr, "")
            End If

            If TestSQLTable("SK_Version") = False Then
                SqlStr = "Create Table SK_Version ( " & vbCr & _
                    "  Version nvarchar(20), " & vbCr & _
                    "  Description nvarchar(200), " & vbCr & _
                    "  SN nvarchar(50), " & vbCr & _
                    "  Mark nvarchar(50), " & vbCr & _
                    "  Date DATE, " & vbCr & _
                    "  Company nvarchar(100) " & vbCr & _
                    ") "
                ExecuteSQLite(SqlStr, tempStr, "")
            End If

            If TestSQLTable("SK_Languages") = False Then
                SqlStr = "Create Table SK_Languages ( " & vbCr & _
                    "  ID nvarchar(20), " & vbCr & _
                    "  LangType nvarchar(20), " & vbCr & _
                    "  LangText nvarchar(200) " & vbCr & _
                    ") "
                ExecuteSQLite(SqlStr, tempStr, "")
            End If

            If TestSQLTable("SK_LanguageTips") = False Then
                SqlStr = "Create Table SK_LanguageTips ( " & vbCr & _
                    "  ID nvarchar(20), " & vbCr & _
                    "  LangType nvarchar(20), " & vbCr & _
                    "  LangText nvarchar(4000) " & vbCr & _
                    ") "
                ExecuteSQLite(SqlStr, tempStr, "")
            End If

            If TestSQLTable("SK_LanguageMax") = False Then
                SqlStr = "Create Table SK_LanguageMax ( " & vbCr & _
                    "  ID nvarchar(20), " & vbCr & _
                    "  LangType nvarchar(20), " & vbCr & _
                    "  LangText TEXT " & vbCr & _
                    ") "
                ExecuteSQLite(SqlStr, tempStr, "")
            End If

            ' Text boxes and combos store their Text, while check boxes store CheckState, so those
            ' options hold the enum's numeric state rather than a caption.
            SetOption("S_ComName", S_ComName.Text)
            SetOption("S_Language", S_Language.Text)
            SetOption("S_Number", S_Number.Text)
            SetOption("S_Name", S_Name.Text)
            SetOption("S_Type", S_Type.Text)
            SetOption("S_TypeVale", S_TypeVale.Text)
            SetOption("S_NoDim", S_NoDim.Text)
            SetOption("S_YesDim", S_YesDim.Text)
            SetOption("S_ToolboxType", S_ToolboxType.CheckState)
            SetOption("S_NotGetDim", S_NotGetDim.CheckState)
            SetOption("S_NotDrivenDim", S_NotDrivenDim.CheckState)
            SetOption("S_GetAllDim", S_GetAllDim.CheckState)
            SetOption("S_Suppress", S_Suppress.CheckState)
            SetOption("S_SuppressTree", S_SuppressTree.CheckState)
            SetOption("S_Digits", S_Digits.Text)
            SetOption("S_Sheet", S_Sheet.Text)
            SetOption("S_RowStart", S_RowStart.Text)
            SetOption("S_ParaRow", S_ParaRow.Text)
            SetOption("S_ParaCol", S_ParaCol.Text)
            SetOption("S_DataStart", S_DataStart.Text)

            SetOption("S_SheetPara", S_SheetPara.Text)

            SetOption("S_MergeSameCfg", S_MergeSameCfg.CheckState)
            SetOption("S_ReplacePart", S_ReplacePart.CheckState)
            SetOption("S_TreeCount", S_TreeCount.Text)
            SetOption("S_DimCount", S_DimCount.Text)
            SetOption("S_DelSuppress", S_DelSuppress.CheckState)
            SetOption("S_RenameRule", S_RenameRule.Text)

            SetOption("S_ProdPath", S_ProdPath.Text)
            SetOption("S_ModlibPath", S_ModlibPath.Text)
            SetOption("S_TempPath", S_TempPath.Text)
            SetOption("S_PackLib", S_PackLib.CheckState)
            SetOption("S_AutoOpenSW", S_AutoOpenSW.CheckState)
            SetOption("S_HideWin", S_HideWin.CheckState)
            SetOption("S_Preview", S_Preview.CheckState)
            SetOption("S_LockSettings", S_LockSettings.CheckState)
            SetOption("S_NotUpdPropty", S_NotUpdPropty.CheckState)
            SetOption("S_PrgPath", S_PrgPath.Text)
            SetOption("S_BomName", S_BomName.Text)
            SetOption("S_AsmRefCfg", S_AsmRefCfg.CheckState)
            SetOption("S_CS", S_CS.Text)
            SetOption("S_Plane", S_Plane.Text)
            SetOption("S_Axis", S_Axis.Text)
            SetOption("S_Point", S_Point.Text)
            SetOption("S_PrjPath", S_PrjPath.Text)
            SetOption("S_NotUpdDrw", S_NotUpdDrw.CheckState)
            SetOption("S_WeldMemberFeat", S_WeldMemberFeat.CheckState)
            SetOption("S_SheetMetalFeat", S_SheetMetalFeat.CheckState)
            SetOption("S_Unit", S_Unit.Text)
            SetOption("S_TreeFromPara", S_TreeFromPara.CheckState)
            SetOption("S_RenameNewDim", S_RenameNewDim.CheckState)
            SetOption("S_Material", S_Material.Text)
            SetOption("S_MatPath", S_MatPath.Text)
            SetOption("S_DefaultMat", S_DefaultMat.Text)
            SetOption("S_WeldProfile", S_WeldProfile.Text)
            SetOption("S_ConfigDimModify", S_ConfigDimModify.CheckState)

            SetOption("S_BatchCoding", S_BatchCoding.CheckState)
            SetOption("S_SWVersion", S_SWVersion.Text)
            SetOption("BC_NewCodFile", BC_NewCodFile.Text)
            ' G_Suffix is refreshed here as well as being persisted, so the running session picks
            ' up the new coding-file value without a reload.
            G_Suffix = BC_NewCodFile.Text

            SetOption("S_TestMode", S_TestMode.CheckState)
            SetOption("S_ReadExcelFirst", S_ReadExcelFirst.CheckState)
            SetOption("S_SaveEach", S_SaveEach.CheckState)
            SetOption("S_CheckReplace", S_CheckReplace.CheckState)
            SetOption("S_RebuildPrj", S_RebuildPrj.CheckState)

            SetOption("S_ExcelPath", S_ExcelPath.Text)

            ' Only the interactive save shows the confirmation and recomputes g_Unit; a silent
            ' call (ShowMsg False) writes the options but leaves the unit factor as it was.
            If ShowMsg Then
                msgStr = "设置信息保存成功！" : msgStr = GetLanguage(msgStr, "MSG001092") : MsgBox(msgStr)

                GetUnitSys()

            End If
        Catch ex As System.Exception
            ' Any failure in table creation or in one SetOption stops the remaining writes; the
            ' options written before it stay saved.
            MsgBox(ex.Message & vbCrLf & "Err: SaveSetings")
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing unless the config file named by G_Config is in the startup folder and the
    ''' legacy YDSF_Version table exists. Errors are swallowed, so a failed rename leaves that
    ''' legacy table under its old name without telling the user.
    ''' </summary>
    Sub AlterTableName()
        Try
            If Dir(System.Windows.Forms.Application.StartupPath & "\" & G_Config) <> "" Then
                If TestSQLTable("YDSF_Version") = True Then
                    Dim SqlStr As String
                    Dim VersionNo As String
                    ' The newest row by rowid is taken as the current version; a database whose
                    ' version table is empty falls through to the renames.
                    SqlStr = "Select Version From YDSF_Version ORDER BY rowid DESC "
                    Dim dt As DataTable
                    dt = QuerySQLite(SqlStr, "")
                    If dt.Rows.Count <> 0 Then
                        VersionNo = dt.Rows(0).Item(0)
                        ' When the text GetLeftStr returns for the newest version string is
                        ' exactly four characters long, the method returns and no table is
                        ' renamed.
                        If Len(GetLeftStr(VersionNo, ".", 0)) = 4 Then
                            Exit Sub
                        End If
                    End If
                Else
                    Exit Sub
                End If

                If TestSQLTable("YDSF_Settings") = True Then
                    RenameTableName("YDSF_Settings", "SK_Settings")
                End If

                If TestSQLTable("YDSF_Product1") = True Then
                    RenameTableName("YDSF_Product1", "SK_Product1")
                End If

                If TestSQLTable("YDSF_Product2") = True Then
                    RenameTableName("YDSF_Product2", "SK_Product2")
                End If

                If TestSQLTable("YDSF_ProductKey") = True Then
                    RenameTableName("YDSF_ProductKey", "SK_ProductKey")
                End If

                If TestSQLTable("YDSF_ProductType") = True Then
                    RenameTableName("YDSF_ProductType", "SK_ProductType")
                End If

                If TestSQLTable("YDSF_Languages") = True Then
                    RenameTableName("YDSF_Languages", "SK_Languages")
                End If

                If TestSQLTable("YDSF_LanguageTips") = True Then
                    RenameTableName("YDSF_LanguageTips", "SK_LanguageTips")
                End If

                If TestSQLTable("YDSF_LanguageMax") = True Then
                    RenameTableName("YDSF_LanguageMax", "SK_LanguageMax")
                End If

                ' The version table is renamed after the tables it gates, so the check above is
                ' still able to read it while the other renames run.
                If TestSQLTable("YDSF_Version") = True Then
                    RenameTableName("YDSF_Version", "SK_Version")
                End If
            End If

        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' The names are concatenated straight into the ALTER statement, so they must be plain
    ''' identifiers. SQLite refuses the rename when the target name already exists, and that error
    ''' is swallowed here.
    ''' </summary>
    Private Sub RenameTableName(ByVal oldname As String, ByVal newname As String)
        Try
            Dim SqlStr As String
            SqlStr = "Alter Table " & oldname & " Rename To " & newname & " "
            Dim dt As DataTable
            ' QuerySQLite is used to execute the ALTER; the returned table is not read.
            dt = QuerySQLite(SqlStr, "")
        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' g_Unit is how many of the chosen unit make one metre: m gives 1, cm 100, mm 1000, in
    ''' 1/0.0254 ≈ 39.37 and ft 1/0.3048 ≈ 3.281.
    ''' </summary>
    Private Sub GetUnitSys()
        '取得单位制
        Select Case S_Unit.Text
            Case "米(m)"
                g_Unit = 1
            Case "厘米(cm)"
                g_Unit = 100
            Case "毫米(mm)"
                g_Unit = 1000
            Case "英寸(in)"
                g_Unit = 1 / 0.0254
            Case "英尺(ft)"
                g_Unit = 1 / 0.3048
            ' Any text not matching one of the exact captions above, such as a blank box, falls
            ' back to millimetres.
            Case Else
                g_Unit = 1000
        End Select
    End Sub


    ' Save settings
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        ' The confirmation is asked only when G_ConfigKeyOK is set; otherwise the save goes ahead
        ' without asking.
        If G_ConfigKeyOK Then
            msgStr = "您确定要将设置保存下来吗？" : msgStr = GetLanguage(msgStr, "MSG001093") : If MsgBox(msgStr, vbYesNo) = vbYes Then
            Else : Exit Sub
            End If
        End If

        ' Refreshes g_ProdPath and g_ModlibPath from the text boxes before validation, so the
        ' globals change even if a check below aborts the save.
        SetProdPath()

        ' A temporary path ending in a backslash is passed through GetLeftStr2 and written back to
        ' the box, so the stored value is the text after this step.
        If Strings.Right(S_TempPath.Text, 1) = "\" Then
            S_TempPath.Text = GetLeftStr2(S_TempPath.Text, "\", 0)
        End If


        If S_TempPath.Text = "" Then
            msgStr = "临时目录不能为空。" : msgStr = GetLanguage(msgStr, "MSG001095") : MsgBox(msgStr)
            Exit Sub
        Else
            Dim tempStr As String
            tempStr = S_TempPath.Text
            ' GetLeftStr takes the text before the first backslash, for "D:\Temp\Work" the drive
            ' "D:", and the Dir check that follows is made against that.
            tempStr = GetLeftStr(tempStr, "\", 0)
            If Dir(tempStr, vbDirectory) = "" Then
                MsgBox("没有发现磁盘分区【" & tempStr & "】，请修改[临时目录]信息再重新保存。")
                Exit Sub
            End If
            '还要检查是创建目录
            tempStr = S_TempPath.Text
            If Strings.Right(tempStr, 1) = "\" Then
                tempStr = GetLeftStr2(tempStr, "\", 0)
            End If
            ' A missing temporary folder is created before saving; if CreateFolders fails it only
            ' shows the error and the save still continues.
            If Dir(tempStr, vbDirectory) = "" Then
                CreateFolders(tempStr)
            End If
        End If

        '2012-5-8
        If S_ModlibPath.Text <> "" Then
            If S_ProdPath.Text = S_ModlibPath.Text Then
                msgStr = "模块库目录不能与产品目录相同。如果不设库目录，请留空。" : msgStr = GetLanguage(msgStr, "MSG001097") : MsgBox(msgStr)
                Exit Sub
            End If

            ' The raw texts are compared, not the normalised g_ProdPath. Any product path
            ' containing the library path as a folder is rejected.
            If InStr(S_ProdPath.Text & "\", S_ModlibPath.Text & "\") <> 0 Then
                msgStr = "模块库目录不能是产品目录的上级目录。如果不设库目录，请留空。" : msgStr = GetLanguage(msgStr, "MSG001098") : MsgBox(msgStr)
                Exit Sub
            End If

        End If


        ' Reached only after every check has passed; the call uses the default ShowMsg True, so
        ' g_Unit is recomputed.
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Only g_ProdPath is normalised; g_ModlibPath is copied exactly as typed.
    ''' </summary>
    Private Sub SetProdPath()
        g_ProdPath = S_ProdPath.Text
        g_ModlibPath = S_ModlibPath.Text

        '处理路径的5种形式
        If g_ProdPath = "" Then
            ' An empty box uses the "产品分类" folder under the startup path if it exists, otherwise
            ' "Products" there; that second folder is not checked.
            g_ProdPath = System.Windows.Forms.Application.StartupPath & "\产品分类"
            If Dir(g_ProdPath, vbDirectory) = "" Then
                g_ProdPath = System.Windows.Forms.Application.StartupPath & "\Products"
            End If
        ElseIf InStr(g_ProdPath, ":") = 0 Then
            g_ProdPath = System.Windows.Forms.Application.StartupPath & "\" & g_ProdPath
            If Strings.Right(g_ProdPath, 1) = "\" Then
                g_ProdPath = GetLeftStr2(g_ProdPath, "\", 0)
            End If
        End If
        ' Collapses doubled separators from the joins above, e.g. a box value of "\Models" joined
        ' as startup & "\\Models".
        g_ProdPath = Replace(g_ProdPath, "\\", "\")
    End Sub

    ''' <summary>
    ''' Creates one folder when Dir does not find it; errors are reported in a message box and not
    ''' passed back, so callers cannot tell whether the folder exists afterwards.
    ''' </summary>
    Private Sub CreateFolders(ByVal path As String)
        Try
            If Strings.Right(path, 1) = "\" Then
                path = GetLeftStr2(path, "\", 0)
            End If
            If Dir(path, vbDirectory) = "" Then
                MkDir(Replace(path, "\", System.IO.Path.DirectorySeparatorChar))
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' A table counts as present when selecting from it yields a non-null DataTable; a thrown error
    ''' or Nothing means missing. The probe runs a full SELECT, so on a large table it reads every
    ''' row.
    ''' </summary>
    Private Function TestSQLTable(ByVal TableName As String) As Boolean

        TestSQLTable = False
        Try
            Dim SqlStr As String
            SqlStr = "Select * From " & TableName
            Dim dt As DataTable
            dt = QuerySQLite(SqlStr, "")
            If Not dt Is Nothing Then TestSQLTable = True
        Catch ex As System.Exception
            TestSQLTable = False
        End Try

    End Function

    ''' <summary>
    ''' Doubles each single quote so a value such as O'Neil becomes O''Neil and stays inside the
    ''' quoted SQL literal built by the callers.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ' 导入产品分类信息
    Private Sub btnImportProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportProd.Click
        Try

            ' Without the edition flag at index 3, the message is left in G_SksInfo for the dialog
            ' shown next and nothing is imported.
            If G_RegEdition(3) = False Then
                G_SksInfo = "高级版管理员权限才可进行产品管理操作。"
                G_SksInfo = GetLanguage(G_SksInfo, "MSG001143")
                Dim SKsSoft As New MelvoViaSoft
                SKsSoft.ShowDialog()
                Exit Sub
            End If

            '导入
            If G_ConfigKeyOK Then
                msgStr = "您确定要导入产品分类信息吗？本操作将覆盖原有分类信息。" : msgStr = GetLanguage(msgStr, "MSG001099") : If MsgBox(msgStr, vbYesNo) = vbYes Then
                Else : Exit Sub
                End If
            End If


            If S_ComName.Text = "" Then
                MsgBox("【产品分类名称】不可为空。")
                Exit Sub
            End If

            ' G_ComProd, the company key used for every delete and insert below, comes from the
            ' registration box only when both boxes hold G_EX_SK; otherwise the typed category
            ' name is used.
            If S_ComName.Text = G_EX_SK And RegComName.Text = G_EX_SK Then
                G_ComProd = RegComName.Text
            Else
                G_ComProd = S_ComName.Text
            End If


            '先读取新的产品分类配置文件
            ReadExcel_Prod()
            If g_ReadOK Then
                Dim ReturnID As Integer
                Dim SqlStr As String
                ' Delete-then-insert keeps one key row per company, so importing twice does not
                ' duplicate it; rows of other companies are left alone.
                SqlStr = "DELETE FROM SK_ProductKey  WHERE (Company = '" & SqlText(G_ComProd) & "') "
                ReturnID = ExecuteSQLite(SqlStr, "ProductKey", "")

                SqlStr = "INSERT INTO SK_ProductKey  (KeyWords, ParaName, Company) " & _
                 " VALUES ('" & SqlText(g_ProdKeyStr) & "', '" & SqlText(g_ProdParaStr) & "', '" & SqlText(G_ComProd) & "')"
                ReturnID = ExecuteSQLite(SqlStr, "ProductKey", "")

                ' A Nothing array skips both its delete and its inserts, so that table keeps this
                ' company's older rows.
                If Not g_Prod1 Is Nothing Then
                    SqlStr = "DELETE FROM SK_Product1  WHERE (Company = '" & SqlText(G_ComProd) & "') "
                    ReturnID = ExecuteSQLite(SqlStr, "g_Prod1", "")
                    Dim iLoop As Integer
                    Dim iLoopMax As Integer
                    ' The arrays are indexed (column, row): dimension 2 counts rows, so UBound
                    ' gives the last row index, and a three-row sheet loops 0 to 2.
                    iLoopMax = UBound(g_Prod1, 2)
                    For iLoop = 0 To iLoopMax
                        SqlStr = "INSERT INTO SK_Product1  (ID, Name, PicPath, Company) " & _
                            " VALUES ('" & SqlText(g_Prod1(0, iLoop)) & "', '" & SqlText(g_Prod1(1, iLoop)) & "', '" & SqlText(g_Prod1(2, iLoop)) & "', '" & SqlText(G_ComProd) & "')"
                        ReturnID = ExecuteSQLite(SqlStr, "g_Prod1", "")
                    Next
                End If

                If Not g_Prod2 Is Nothing Then
                    SqlStr = "DELETE FROM SK_Product2  WHERE (Company = '" & SqlText(G_ComProd) & "') "
                    ReturnID = ExecuteSQLite(SqlStr, "g_Prod2", "")
                    Dim iLoop As Integer
                    Dim iLoopMax As Integer
                    iLoopMax = UBound(g_Prod2, 2)
                    For iLoop = 0 To iLoopMax
                        SqlStr = "INSERT INTO SK_Product2  (ID, Name, PicPath, Company) " & _
                              " VALUES ('" & SqlText(g_Prod2(0, iLoop)) & "', '" & SqlText(g_Prod2(1, iLoop)) & "', '" & SqlText(g_Prod2(2, iLoop)) & "', '" & SqlText(G_ComProd) & "')"
                        ReturnID = ExecuteSQLite(SqlStr, "g_Prod2", "")
                    Next
                End If

                If Not g_Prod3 Is Nothing Then
                    SqlStr = "DELETE FROM SK_ProductType  WHERE (Company = '" & SqlText(G_ComProd) & "') "
                    ReturnID = ExecuteSQLite(SqlStr, "g_Prod3", "")
                    Dim iLoop As Integer
                    Dim iLoopMax As Integer
                    iLoopMax = UBound(g_Prod3, 2)
                    For iLoop = 0 To iLoopMax
                        ' g_Prod3 columns 0 to 5 map in order to ID, Name, PicPath, AsmPath,
                        ' DocPath and SameDoc; the company comes from G_ComProd, not the array.
                        SqlStr = "INSERT INTO SK_ProductType  (ID, Name, PicPath, AsmPath, DocPath, SameDoc, Company) " & _
                              " VALUES ('" & SqlText(g_Prod3(0, iLoop)) & "', '" & SqlText(g_Prod3(1, iLoop)) & "', '" & SqlText(g_Prod3(2, iLoop)) & "', " & _
                                            "'" & SqlText(g_Prod3(3, iLoop)) & "', '" & SqlText(g_Prod3(4, iLoop)) & "', '" & SqlText(g_Prod3(5, iLoop)) & "', '" & SqlText(G_ComProd) & "')"
                        ReturnID = ExecuteSQLite(SqlStr, "g_Prod3", "")
                    Next
                End If

                Dim dt As DataTable
                ' Company names are read newest first by rowid, so the most recently imported
                ' company heads the combo list.
                SqlStr = "Select Company From SK_ProductKey ORDER BY rowid DESC"
                dt = QuerySQLite(SqlStr, "")

                ' When G_RegOK is False the list is replaced by one fixed entry whatever the table
                ' holds; when registered and no rows come back, the old items stay.
                If G_RegOK = False Then
                    S_ComName.Items.Clear()
                    S_ComName.Items.Add("MelvoVia免费体验版")
                Else
                    If dt.Rows.Count <> 0 Then
                        S_ComName.Items.Clear()
                        For ic = 0 To dt.Rows.Count - 1
                            ' Rows whose company equals G_EX_SK are left out of the selectable
                            ' list.
                            If dt.Rows(ic).Item(0) <> G_EX_SK Then
                                S_ComName.Items.Add(dt.Rows(ic).Item(0))
                            End If
                        Next
                    End If
                End If

                msgStr = "产品分类信息导入完毕！" : msgStr = GetLanguage(msgStr, "MSG001100") : MsgBox(msgStr)

                '重新获取产品分类
                ShowProdData()

                ' The keyword and parameter views are cleared before GetProdKey reloads the keys,
                ' so entries tied to the replaced data do not remain.
                ListViewKeyToSel.Items.Clear()
                ListViewKeyword.Items.Clear()
                ListViewPara.Items.Clear()
                DataGridViewPara.Rows.Clear()

                GetProdKey()
                ' Choosing the first product item sets the combo's text after the reload; with an
                ' empty combo the text is left unchanged.
                If ComboBoxProd1.Items.Count <> 0 Then
                    ComboBoxProd1.Text = ComboBoxProd1.Items(0)
                End If
            End If

        Catch ex As System.Exception
            MsgBox(ex.Message & vbCrLf & "Err: btnImportProd")
        End Try
    End Sub


#End Region


End Class
