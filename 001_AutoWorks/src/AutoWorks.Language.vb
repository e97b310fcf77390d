' Imports a multi-language pack into the application's SQLite language tables and resolves
' translated strings at run time. btnUpdateLang_Click drives an import in two stages. ReadLng_Lang
' or ReadExcel_Lang first fills shared arrays and sets g_ReadOK. UpdateSqlDb or UpdateLangLng then
' writes those arrays out. GetLanguage, GetLanguageTip and GetLanguageMax form a fallback chain
' over the loaded G_Languages, G_LanguageTips and G_LanguageMax tables, returning the caller's
' default text when no ID matches.
Imports Microsoft.Office.Interop

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

    Private Sub btnUpdateLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateLang.Click
        Dim Err As Boolean
        Err = False
        Try
            ' Import needs flag 3 of G_RegEdition; without it an info dialog is shown and nothing
            ' is read.
            If G_RegEdition(3) = False Then
                G_SksInfo = "高级版管理员权限才可进行多语言包导入操作。"
                G_SksInfo = GetLanguage(G_SksInfo, "MSG001146")
                Dim FSksInfoText As New MelvoViaSoft
                FSksInfoText.ShowDialog()
                Exit Sub
            End If
            ' Rejects an empty path, a path ending in a backslash (a folder), and a path for which
            ' Dir finds no file.
            If LanguageData.Text = "" Or Strings.Right(LanguageData.Text, 1) = "\" Or Dir(LanguageData.Text) = "" Then
                msgStr = "请指定有效的语言包文件。"
                msgStr = GetLanguage(msgStr, "MSG001149")
                MsgBox(msgStr)
                Exit Sub
            End If
            msgStr = "您确定要导入新的语言包？" & vbCrLf _
                     & "【提示】：本次操作将替换当前语言包数据，建议在操作前进行数据备份。" & vbCrLf _
                     & "点击【是】：执行导入操作；" & vbCrLf _
                     & "点击【否】：取消操作。"
            msgStr = GetLanguage(msgStr, "MSG001134")
            If MsgBox(msgStr, vbYesNo) <> vbYes Then
                Exit Sub
            End If
            ' Stops any progress display already running before starting a new one.
            Call ThreadPBManger.Stop()
            Err = True
            Call ThreadPBManger.Start("Loading Language...")
            Err = False
            Dim LangSqlFile As String
            LangSqlFile = ""
            ' The extension picks the reader. .lng data later replaces the tables through
            ' UpdateSqlDb, while .xlsx data is written into a separate .lng file named by
            ' LangSqlFile.
            If GetRightStr2(LanguageData.Text, ".", 0).ToUpper = "LNG" Then
                Call ReadLng_Lang()
                LangSqlFile = ""
            ElseIf GetRightStr2(LanguageData.Text, ".", 0).ToUpper = "XLSX" Then
                Call ReadExcel_Lang()
                LangSqlFile = GetLeftStr2(LanguageData.Text, "\", 0) & "\_LanguageUpdatePackage15.lng"
            End If
            Call ThreadPBManger.Stop()
            ' Both readers set g_ReadOK to False on entry and to True only after a complete read;
            ' they report their own errors, so this just stops.
            If g_ReadOK = False Then
                Exit Sub
            End If

            Call ThreadPBManger.Start("Update Language...")
            If GetRightStr2(LanguageData.Text, ".", 0).ToUpper = "LNG" Then
                Call UpdateSqlDb()
            ElseIf GetRightStr2(LanguageData.Text, ".", 0).ToUpper = "XLSX" Then
                ' UpdateSqlDb and UpdateLangLng throw on failure with a stage marker; the Catch
                ' below stops the progress display and shows that message.
                Call UpdateLangLng(LangSqlFile)
            End If
            Call ThreadPBManger.Stop()
            Err = True
            msgStr = "语言包更新完毕。"
            msgStr = GetLanguage(msgStr, "MSG001103")
            MsgBox(msgStr)
            ' Reloads and reapplies the language so the imported text takes effect without a
            ' restart.
            Call LoadLanguage(True)
            Call SetLanguage()
        Catch ex As Exception
            Call ThreadPBManger.Stop()
            Err = True
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ReadExcel_Lang()
        g_ReadOK = False
        If G_RegEdition(3) = False Then
            G_SksInfo = "您没有导入语言包的权限。"
            G_SksInfo = GetLanguage(G_SksInfo, "MSG001104")
            Dim FSksInfoText As New MelvoViaSoft
            FSksInfoText.ShowDialog()
            Exit Sub
        End If
        ' Taking the first three letters of the extension accepts .xls, .xlsx and .xlsm alike.
        If LanguageData.Text = "" Or Strings.Left(GetRightStr2(LanguageData.Text, ".", 0), 3).ToUpper <> "XLS" Then
            msgStr = "请先指定语言包数据文件。"
            msgStr = GetLanguage(msgStr, "MSG001018")
            MsgBox(msgStr)
            Exit Sub
        End If
        If Dir(LanguageData.Text) = "" Then
            msgStr = "未发现Excel文件，请检查路径是否正确。"
            msgStr = GetLanguage(msgStr, "MSG001105")
            MsgBox(msgStr)
            Exit Sub
        End If

        Dim my_Excel As Excel.Application = Nothing
        Dim my_Workbooks As Excel.Workbook = Nothing
        Dim my_Worksheet As Excel.Worksheet = Nothing
        Dim FileName As String
        Dim Blank As Boolean = False
        ' Row 1 of each sheet is treated as a header; data starts at row 2.
        Dim StartRow As Integer = 2
        Dim Col As Integer
        ' Rows are stored as columns of a 5×N array because ReDim Preserve can only grow the last
        ' dimension. Index 0 holds the ID, 1–2 the two Chinese columns and 3–4 the two English
        ' columns.
        Dim oRangeArray As Object(,) = New Object(4, 0) {}

        Try
            FileName = LanguageData.Text
            my_Excel = CreateObject("Excel.Application")
            ' Suppresses Excel prompts, since the instance runs unseen and a dialog would block
            ' the import.
            my_Excel.DisplayAlerts = False
            my_Workbooks = my_Excel.Workbooks.Open(FileName, , , , G_ExcelOpenPass, G_ExcelWritePass)
            Col = 0
            For i = 1 To my_Workbooks.Worksheets.Count
                my_Worksheet = my_Workbooks.Worksheets(i)
                ' Sheets with "#" in their name are skipped. On the rest, reading stops at the
                ' first empty cell in column B, so a gap ends that sheet's data.
                If InStr(my_Worksheet.Name, "#") = 0 Then
                    Dim k As Integer = 0
                    While my_Worksheet.Cells(StartRow + k, 2).Value <> Nothing
                        ' Grows the array by one slot for each row found; Col counts rows across
                        ' all sheets.
                        ReDim Preserve oRangeArray(UBound(oRangeArray, 1), Col)
                        oRangeArray(0, Col) = my_Worksheet.Cells(StartRow + k, 2).Value
                        oRangeArray(1, Col) = my_Worksheet.Cells(StartRow + k, 3).Value
                        oRangeArray(2, Col) = my_Worksheet.Cells(StartRow + k, 4).Value
                        oRangeArray(3, Col) = my_Worksheet.Cells(StartRow + k, 5).Value
                        oRangeArray(4, Col) = my_Worksheet.Cells(StartRow + k, 6).Value
                        k = k + 1
                        Col = Col + 1
                    End While
                End If
            Next
            ' Excel is closed and quit before the arrays are built so the process is released even
            ' if later steps fail.
            my_Worksheet = Nothing
            my_Workbooks.Close()
            my_Workbooks = Nothing
            my_Excel.Quit()
            my_Excel = Nothing
            If Col > 0 Then
                ' Worked example: 3 rows leave UBound = 2, so Col = 3 and G_Language gets rows 0–2
                ' in Chinese and rows 3–5 in English, each with the same ID. Column 2 holds the
                ' text or a #TIPS#/#MAX# marker, and column 3 holds the tip or max text.
                Col = UBound(oRangeArray, 2) + 1
                ' When no rows are found g_ReadOK stays False and nothing is imported.
                ReDim G_Language(2 * Col - 1, 3)
                For i = 0 To Col - 1
                    G_Language(i, 0) = oRangeArray(0, i)
                    G_Language(i, 1) = "中文简体"
                    G_Language(i, 2) = oRangeArray(1, i)
                    G_Language(i, 3) = oRangeArray(2, i)

                    G_Language(i + Col, 0) = oRangeArray(0, i)
                    G_Language(i + Col, 1) = "English"
                    G_Language(i + Col, 2) = oRangeArray(3, i)
                    G_Language(i + Col, 3) = oRangeArray(4, i)
                Next
                g_ReadOK = True
            End If
        Catch ex As Exception
            ' Releases the workbook and Excel on error so no hidden Excel process is left running.
            If my_Workbooks IsNot Nothing Then my_Workbooks.Close()
            If my_Excel IsNot Nothing Then my_Excel.Quit()
            MsgBox(ex.Message & vbCrLf & "Err: ReadExcel_Lang")
        End Try
    End Sub
    Private Sub ReadLng_Lang()
        Dim sSql As String
        Dim oDatTable As DataTable

        Try
            g_ReadOK = False
            If G_RegEdition(3) = False Then
                G_SksInfo = "您没有导入语言包的权限。"
                G_SksInfo = GetLanguage(G_SksInfo, "MSG001104")
                Dim FSksInfoText As New MelvoViaSoft
                FSksInfoText.ShowDialog()
                Exit Sub
            End If
            If LanguageData.Text = "" Or GetRightStr2(LanguageData.Text, ".", 0).ToUpper <> "LNG" Then
                msgStr = "请先指定语言包数据文件。"
                msgStr = GetLanguage(msgStr, "MSG001018")
                MsgBox(msgStr)
                Exit Sub
            End If

            ' Err records a stage marker such as "2.5" (tips table, row 5) that the Catch appends
            ' to the message so the failing row can be located.
            Err = 1
            sSql = "Select ID, LangType, LangText From SK_Languages"
            ' The selected .lng file is opened as a SQLite database and its three tables are read.
            oDatTable = QuerySQLite(sSql, LanguageData.Text)
            If oDatTable.Rows.Count <> 0 Then
                ' Each array is N×3 (ID, LangType, LangText). A table with no rows leaves its
                ' array unassigned by this call.
                ReDim g_LanguagesUp(oDatTable.Rows.Count - 1, 2)
                For i = 0 To oDatTable.Rows.Count - 1
                    Err = 1 & "." & i
                    g_LanguagesUp(i, 0) = oDatTable.Rows(i)(0)
                    g_LanguagesUp(i, 1) = oDatTable.Rows(i)(1)
                    g_LanguagesUp(i, 2) = oDatTable.Rows(i)(2)
                Next
            End If

            sSql = "Select ID, LangType, LangText From SK_LanguageTips"
            oDatTable = QuerySQLite(sSql, LanguageData.Text)
            Err = 2
            If oDatTable.Rows.Count <> 0 Then
                ReDim g_LanguageTipsUp(oDatTable.Rows.Count - 1, 2)
                For i = 0 To oDatTable.Rows.Count - 1
                    Err = 2 & "." & i
                    g_LanguageTipsUp(i, 0) = oDatTable.Rows(i)(0)
                    g_LanguageTipsUp(i, 1) = oDatTable.Rows(i)(1)
                    g_LanguageTipsUp(i, 2) = oDatTable.Rows(i)(2)
                Next
            End If

            sSql = "Select ID, LangType, LangText From SK_LanguageMax"
            oDatTable = QuerySQLite(sSql, LanguageData.Text)
            Err = 3
            If oDatTable.Rows.Count <> 0 Then
                ReDim g_LanguageMaxUp(oDatTable.Rows.Count - 1, 2)
                For i = 0 To oDatTable.Rows.Count - 1
                    Err = 3 & "." & i
                    g_LanguageMaxUp(i, 0) = oDatTable.Rows(i)(0)
                    g_LanguageMaxUp(i, 1) = oDatTable.Rows(i)(1)
                    g_LanguageMaxUp(i, 2) = oDatTable.Rows(i)(2)
                Next
            End If

            g_ReadOK = True
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err-" & Err)
        End Try
    End Sub
    Private Function UpdateSqlDb() As Boolean
        Dim sSql As String
        Dim iRtn As Integer

        UpdateSqlDb = False
        Try
            Err = 1
            ' Each table is replaced only when its array was filled: all rows are deleted, then
            ' every array row is inserted.
            If g_LanguagesUp Is Nothing = False Then
                sSql = "DELETE FROM SK_Languages"
                iRtn = ExecuteSQLite(sSql, "DelLanguages", "")
                For i = 0 To UBound(g_LanguagesUp)
                    Err = 1 & "." & i
                    ' Single quotes are doubled so text such as O'Neil is stored as written inside
                    ' the quoted literal.
                    sSql = "INSERT INTO SK_Languages " _
                            & " (ID, LangType, LangText) " _
                            & " VALUES ('" & Replace(g_LanguagesUp(i, 0), "'", "''") & "', '" & Replace(g_LanguagesUp(i, 1), "'", "''") _
                            & "', '" & Replace(g_LanguagesUp(i, 2), "'", "''") & "')"
                    iRtn = ExecuteSQLite(sSql, "SetLanguages", "")
                Next
                ' Clearing the array after writing keeps a later import from reapplying stale
                ' rows.
                g_LanguagesUp = Nothing
            End If

            Err = 2
            If g_LanguageTipsUp Is Nothing = False Then
                sSql = "DELETE FROM SK_LanguageTips"
                iRtn = ExecuteSQLite(sSql, "DelLanguageTips", "")
                For i = 0 To UBound(g_LanguageTipsUp)
                    Err = 2 & "." & i
                    sSql = "INSERT INTO SK_LanguageTips " _
                            & " (ID, LangType, LangText) " _
                            & " VALUES ('" & Replace(g_LanguageTipsUp(i, 0), "'", "''") & "', '" & Replace(g_LanguageTipsUp(i, 1), "'", "''") _
                            & "', '" & Replace(g_LanguageTipsUp(i, 2), "'", "''") & "')"
                    iRtn = ExecuteSQLite(sSql, "SetLanguageTips", "")
                Next
                g_LanguageTipsUp = Nothing
            End If

            Err = 3
            If g_LanguageMaxUp Is Nothing = False Then
                sSql = "DELETE FROM SK_LanguageMax"
                iRtn = ExecuteSQLite(sSql, "DelLanguageMax", "")
                For i = 0 To UBound(g_LanguageMaxUp)
                    Err = 3 & "." & i
                    sSql = "INSERT INTO SK_LanguageMax " _
                            & " (ID, LangType, LangText) " _
                            & " VALUES ('" & Replace(g_LanguageMaxUp(i, 0), "'", "''") & "', '" & Replace(g_LanguageMaxUp(i, 1), "'", "''") _
                            & "', '" & Replace(g_LanguageMaxUp(i, 2), "'", "''") & "')"
                    iRtn = ExecuteSQLite(sSql, "SetLanguageMax", "")
                Next
                g_LanguageMaxUp = Nothing
            End If
            UpdateSqlDb = True
        Catch ex As Exception
            ' Rethrows with the stage marker so btnUpdateLang_Click can show where the write
            ' stopped.
            Throw New Exception(ex.Message & vbCrLf & "Err-" & Err)
        End Try
    End Function
    Private Function UpdateLangLng(ByVal sqlFile As String) As Boolean
        Dim sSql As String
        Dim iRtn As Integer

        UpdateLangLng = False
        Try
            Err = 1
            ' Every ExecuteSQLite call here passes sqlFile, so the tables are created in that file
            ' when missing and all writes go there.
            For Each tableName As String In {"SK_Languages", "SK_LanguageTips", "SK_LanguageMax"}
                iRtn = ExecuteSQLite("Create Table If Not Exists " & tableName & " (ID nvarchar(20), LangType nvarchar(20), LangText TEXT)", "CreateLng", sqlFile)
            Next

            Err = 2
            sSql = "DELETE FROM SK_Languages"
            iRtn = ExecuteSQLite(sSql, "DelLanguages", sqlFile)
            For i = 0 To UBound(G_Language)
                Err = 2 & "." & i
                ' Rows with empty text are skipped. Rows whose text is a #TIPS# or #MAX# marker
                ' are left for the second pass.
                If G_Language(i, 2) <> "" Then
                    If G_Language(i, 2).ToUpper() <> "#TIPS#" And G_Language(i, 2).ToUpper() <> "#MAX#" Then
                        sSql = "INSERT INTO SK_Languages " _
                                & " (ID, LangType, LangText) " _
                                & " VALUES ('" & Replace(G_Language(i, 0), "'", "''") & "', '" & Replace(G_Language(i, 1), "'", "''") _
                                & "', '" & Replace(G_Language(i, 2), "'", "''") & "')"
                        iRtn = ExecuteSQLite(sSql, "SetLanguages", sqlFile)
                    End If
                End If
            Next

            Err = 3
            sSql = "DELETE FROM SK_LanguageTips"
            iRtn = ExecuteSQLite(sSql, "DelLanguageTips", sqlFile)

            sSql = "DELETE FROM SK_LanguageMax"
            iRtn = ExecuteSQLite(sSql, "DelLanguageMax", sqlFile)
            ' Second pass: the column 2 marker sends column 3 to a table. For example,
            ' ("MSG1","English","#TIPS#","Hint") becomes a row (MSG1, English, Hint) in
            ' SK_LanguageTips. Rows with empty column 3 are skipped.
            For i = 0 To UBound(G_Language)
                Err = 3 & "." & i
                If G_Language(i, 3) <> "" Then
                    If G_Language(i, 2) <> "" Then
                        If G_Language(i, 2).ToUpper() = "#TIPS#" Then
                            sSql = "INSERT INTO SK_LanguageTips " _
                                & " (ID, LangType, LangText) " _
                                & " VALUES ('" & Replace(G_Language(i, 0), "'", "''") & "', '" & Replace(G_Language(i, 1), "'", "''") _
                                & "', '" & Replace(G_Language(i, 3), "'", "''") & "')"
                            iRtn = ExecuteSQLite(sSql, "SetLanguageTips", sqlFile)
                        ElseIf G_Language(i, 2).ToUpper() = "#MAX#" Then
                            sSql = "INSERT INTO SK_LanguageMax " _
                                & " (ID, LangType, LangText) " _
                                & " VALUES ('" & Replace(G_Language(i, 0), "'", "''") & "', '" & Replace(G_Language(i, 1), "'", "''") _
                                & "', '" & Replace(G_Language(i, 3), "'", "''") & "')"
                            iRtn = ExecuteSQLite(sSql, "SetLanguageMax", sqlFile)
                        End If
                    End If
                End If
            Next

            UpdateLangLng = True
        Catch ex As Exception
            Throw New Exception(ex.Message & vbCrLf & "Err-" & Err)
        End Try
    End Function
    ''' <summary>
    ''' Returns the first G_Languages entry whose ID matches. A match with empty text keeps Text0
    ''' and stops without consulting tips. No match falls through to GetLanguageTip, then
    ''' GetLanguageMax, then Text0.
    ''' </summary>
    Public Function GetLanguage(ByVal Text0 As String, ByVal ID As String) As String
        Dim Result As Boolean

        GetLanguage = Text0
        Try
            Result = False
            ' With G_Languages unloaded, Text0 is returned and the tip and max tables are not
            ' consulted.
            If G_Languages Is Nothing Then Exit Function
            For i As Integer = 0 To UBound(G_Languages)
                If G_Languages(i, 0) = ID Then
                    If G_Languages(i, 1) <> "" Then GetLanguage = G_Languages(i, 1)
                    Result = True
                    Exit Function
                End If
            Next
            ' Reaching this point means no ID matched, because a match exits the function above.
            If Result = False Then
                GetLanguage = GetLanguageTip(Text0, ID)
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message & "ID = " & ID)
        End Try
    End Function
    ''' <summary>
    ''' Same lookup over G_LanguageTips, falling back to GetLanguageMax when no ID matches.
    ''' </summary>
    Public Function GetLanguageTip(ByVal Text0 As String, ByVal ID As String) As String
        Dim Result As Boolean

        GetLanguageTip = Text0
        Try
            Result = False
            If G_LanguageTips Is Nothing Then Exit Function
            For i As Integer = 0 To UBound(G_LanguageTips)
                If G_LanguageTips(i, 0) = ID Then
                    If G_LanguageTips(i, 1) <> "" Then GetLanguageTip = G_LanguageTips(i, 1)
                    Result = True
                    Exit Function
                End If
            Next
            If Result = False Then
                GetLanguageTip = GetLanguageMax(Text0, ID)
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Last link of the chain: a match with non-empty text wins, otherwise Text0 is returned.
    ''' </summary>
    Public Function GetLanguageMax(ByVal Text0 As String, ByVal ID As String) As String
        GetLanguageMax = Text0
        Try
            If G_LanguageMax Is Nothing Then Exit Function
            For i As Integer = 0 To UBound(G_LanguageMax)
                If G_LanguageMax(i, 0) = ID Then
                    If G_LanguageMax(i, 1) <> "" Then GetLanguageMax = G_LanguageMax(i, 1)
                    Exit Function
                End If
            Next
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Private Sub S_Language_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S_Language.SelectedIndexChanged
        Dim tmp0, tmp1 As String

        tmp0 = S_Language.Text
        tmp1 = GetOption("S_Language", (S_Language.Text))
        ' G_LanguageSwitch is set when the shown language differs from the stored option and is
        ' never cleared here, so once set, every later change reloads.
        If tmp0 <> tmp1 Then G_LanguageSwitch = True
        If G_LanguageSwitch = True Then
            ' Reloading needs SK_Languages to exist; without it the user is asked to import a
            ' language pack.
            If TestSQLTable("SK_Languages") = False Then
                msgStr = "未发现多语言数据，请更新语言包。"
                msgStr = GetLanguage(msgStr, "MSG001133")
                MsgBox(msgStr)
            Else
                Call LoadLanguage(G_LanguageSwitch)
                Call SetLanguage()
            End If
        End If
    End Sub
    Private Sub btnBrowseLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseLang.Click
        Dim FilePath As String

        ' One fixed machine ID value selects the "lng*" filter pattern; every other machine uses
        ' "lng".
        If TextMachID.Text = "9WED6Z0A9T070W0CF0F0" Then
            FilePath = BrowseExcel("lng*")
        Else
            FilePath = BrowseExcel("lng")
        End If
        ' An empty result leaves the current path unchanged.
        If FilePath <> "" Then
            LanguageData.Text = FilePath
        End If
    End Sub

    Private Sub FunctionalModule()
        Try
            ' Stores the translated captions of two tabs in column 1 of G_RegCode rows 1 and 2;
            ' any error is ignored and the entries are left as they were.
            If G_RegCode Is Nothing = False Then
                G_RegCode(1, 1) = GetLanguage(TabPageAsm.Text, "TAB001000")
                G_RegCode(2, 1) = GetLanguage(TabPageMain.Text, "TAB002000")
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
