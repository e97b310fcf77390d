' Drives automatic product selection on the AutoWorks form, using a running SolidWorks session and
' a SQLite product table. GetProdKey loads the keywords and parameter names stored for the current
' company into two list views. AutoSelection then scores three levels of product arrays (g_Prod1,
' g_Prod2, g_Prod3) against the keywords in ListViewKeyword. Scores pass down from a scored parent
' to child entries whose code before "-" matches it, or up from a child hit to its parents.
' CheckPara adds points for each checked row of DataGridViewPara, and each level's leading score
' value ends up in g_Prod123. GetSWVersion reads the SolidWorks build numbers, and LockSettings
' freezes the settings controls.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Data.SQLite
Imports System.Linq

Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports SolidWorks.Interop.swdocumentmgr
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

    Private Sub DM_sLicenseKey()
        sLicenseKey = "YOUR_DOCUMENT_MANAGER_LICENSE_KEY"
        sLicenseKey = "YOUR_DOCUMENT_MANAGER_LICENSE_KEY"
        sLicenseKey = "YOUR_DOCUMENT_MANAGER_LICENSE_KEY"
        sLicenseKey = "YOUR_DOCUMENT_MANAGER_LICENSE_KEY"
        sLicenseKey = "YOUR_DOCUMENT_MANAGER_LICENSE_KEY"
        sLicenseKey = "YOUR_DOCUMENT_MANAGER_LICENSE_KEY"
    End Sub


    Private Sub GetSWVersion()
        g_RevisionNumber = swApp.RevisionNumber()
        swApp.GetBuildNumbers2(g_BaseVersion, g_CurrentVersion, g_HotFixes)
        ' Mid is 1-based, so g_MainVersion takes the four characters that start at the third
        ' character of the base version string filled by GetBuildNumbers2.
        g_MainVersion = Mid(g_BaseVersion, 3, 4)
    End Sub

    Private Sub LockSettings()
        ' Every settings input becomes read-only or disabled; DropDownList lets the company only
        ' be picked from the list, not typed.
        S_ComName.DropDownStyle = ComboBoxStyle.DropDownList
        S_LockSettings.Enabled = False
        S_Number.ReadOnly = True
        S_Name.ReadOnly = True
        S_Type.ReadOnly = True
        S_NotGetDim.Enabled = False
        S_TypeVale.ReadOnly = True
        S_ToolboxType.Enabled = False
        S_NotDrivenDim.Enabled = False
        S_GetAllDim.Enabled = False
        S_YesDim.ReadOnly = True
        S_NoDim.ReadOnly = True
        S_Suppress.Enabled = False
        S_SuppressTree.Enabled = False
        S_DelSuppress.Enabled = False
        S_Unit.Enabled = False
        ProductData.ReadOnly = True
        S_TreeCount.ReadOnly = True
        S_DimCount.ReadOnly = True
        btnImportProd.Enabled = False
        S_Digits.ReadOnly = True
        S_Sheet.ReadOnly = True
        S_RowStart.ReadOnly = True
        S_SheetPara.ReadOnly = True
        S_ParaCol.ReadOnly = True
        S_ParaRow.ReadOnly = True
        S_DataStart.ReadOnly = True
        S_RenameRule.ReadOnly = True
        S_MergeSameCfg.Enabled = False
        btnDelComProd.Enabled = False
        S_ReplacePart.Enabled = False
        S_NotUpdPropty.Enabled = False
        S_NotUpdDrw.Enabled = False
        S_WeldMemberFeat.Enabled = False
        S_SheetMetalFeat.Enabled = False
        S_CS.ReadOnly = True
        S_Plane.ReadOnly = True
        S_Axis.ReadOnly = True
        S_Point.ReadOnly = True
        btnUpdateLang.Enabled = False
        S_Material.ReadOnly = True
        LanguageData.ReadOnly = True
    End Sub

    Private Sub GetProdKey()
        Try
            Err = 1
            ' Single quotes in the company name are doubled so it stays one SQL string literal,
            ' e.g. A'B becomes 'A''B'.
            Dim sqlStr = "Select KeyWords, ParaName" _
                 & " From SK_ProductKey " _
                 & " Where (Company = '" & Replace(G_ComProd, "'", "''") & "') "

            Dim dt = QuerySQLite(sqlStr, "")
            Err = 2
            If dt Is Nothing Then
                Exit Sub
            End If
            ' Only the first matching row is used. With no rows, g_ProdKeyStr and g_ProdParaStr
            ' keep their earlier values, and the lists are refilled from those.
            If dt.Rows.Count <> 0 Then
                g_ProdKeyStr = (dt.Rows(0).Item(0))
                g_ProdParaStr = (dt.Rows(0).Item(1))
            End If

            Err = 3
            ' Both strings are ";"-separated, and each piece becomes one list item, so "a;b" gives
            ' two items.
            Dim strTmp() As String = Split(g_ProdKeyStr, ";")
            If strTmp IsNot Nothing Then
                ListViewKeyToSel.Items.Clear()
                For i = 0 To UBound(strTmp)
                    ListViewKeyToSel.Items.Add(strTmp(i))
                Next
            End If
            Err = 4
            strTmp = Split(g_ProdParaStr, ";")
            If strTmp IsNot Nothing Then
                ListViewPara.Items.Clear()
                For i = 0 To UBound(strTmp)
                    ListViewPara.Items.Add(strTmp(i))
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "Err: GetProdKey-" + Err)
        End Try
    End Sub

    Private Sub AutoSelection()
        Try
            Dim keywordMatched As Boolean = False
            Dim paraMatched As Boolean = False
            Dim strTmp As String
            Dim tmpVal As Integer
            Dim paraChecked As Boolean
            Dim iSortArr() As Integer
            ' Scores are reset before each run. Column 5 of g_Prod1 and g_Prod2 and column 8 of
            ' g_Prod3 hold the running scores, and they are read through Val when incremented.
            For i = 0 To UBound(g_Prod1)
                g_Prod1(i, 5) = 0
            Next
            For i = 0 To UBound(g_Prod2)
                g_Prod2(i, 5) = 0
            Next
            For i = 0 To UBound(g_Prod3)
                g_Prod3(i, 8) = 0
            Next

            ' Keyword columns are wrapped in ";", so searching for ";kw;" counts whole keywords
            ' only, not substrings. Each matching keyword adds 1 to that g_Prod1 entry.
            For i = 0 To ListViewKeyword.Items.Count - 1
                For j = 0 To UBound(g_Prod1)
                    If InStr(g_Prod1(j, 3), ";" & ListViewKeyword.Items(i).Text & ";") Then
                        g_Prod1(j, 5) = Val(g_Prod1(j, 5)) + 1
                        keywordMatched = True
                    End If
                Next
            Next
            strTmp = ""

            ' After a g_Prod1 hit, each g_Prod2 entry whose GetLeftStr2 prefix before "-" equals a
            ' scored g_Prod1 code gets 1 per keyword, plus 1 more for each keyword found in its
            ' column 3. For example, two keywords with one found gives 2 + 1 = 3.
            If keywordMatched Then
                For i = 0 To UBound(g_Prod1)
                    If Val(g_Prod1(i, 5)) > 0 Then
                        strTmp = g_Prod1(i, 0)
                        For j = 0 To ListViewKeyword.Items.Count - 1
                            For k = 0 To UBound(g_Prod2)
                                If GetLeftStr2(g_Prod2(k, 0), "-", 0) = strTmp Then
                                    g_Prod2(k, 5) = Val(g_Prod2(k, 5)) + 1
                                    If InStr(g_Prod2(k, 3), ";" & ListViewKeyword.Items(j).Text & ";") Then
                                        g_Prod2(k, 5) = Val(g_Prod2(k, 5)) + 1
                                    End If

                                End If
                            Next
                        Next
                    End If
                Next
            Else
                ' With no g_Prod1 hit, g_Prod2 is searched directly. Each hit adds 1 and sets its
                ' parent's g_Prod1 score to 1, so the parent still counts as selected.
                For j = 0 To ListViewKeyword.Items.Count - 1
                    For k = 0 To UBound(g_Prod2)
                        If InStr(g_Prod2(k, 3), ";" & ListViewKeyword.Items(j).Text & ";") Then
                            g_Prod2(k, 5) = Val(g_Prod2(k, 5)) + 1
                            For i = 0 To UBound(g_Prod1)
                                If g_Prod1(i, 0) = GetLeftStr2(g_Prod2(k, 0), "-", 0) Then
                                    g_Prod1(i, 5) = 1
                                End If
                            Next
                            keywordMatched = True
                        End If
                    Next
                Next
            End If

            ' Modules are scored from their parent type in the same way, using keyword column 6
            ' and score column 8. keywordMatched is still true from the type step, so a type hit also
            ' takes this branch.
            If keywordMatched Then
                For i = 0 To UBound(g_Prod2)
                    If Val(g_Prod2(i, 5)) > 0 Then
                        strTmp = g_Prod2(i, 0)
                        For j = 0 To ListViewKeyword.Items.Count - 1
                            For k = 0 To UBound(g_Prod3)
                                If GetLeftStr2(g_Prod3(k, 0), "-", 0) = strTmp Then
                                    g_Prod3(k, 8) = Val(g_Prod3(k, 8)) + 1
                                    If InStr(g_Prod3(k, 6), ";" & ListViewKeyword.Items(j).Text & ";") Then
                                        g_Prod3(k, 8) = Val(g_Prod3(k, 8)) + 1
                                    End If
                                End If
                            Next
                        Next
                    End If
                Next
            Else
                ' This is the same fallback one level lower: a g_Prod3 hit sets both its g_Prod2
                ' parent and its g_Prod1 ancestor to score 1.
                For j = 0 To ListViewKeyword.Items.Count - 1
                    For k = 0 To UBound(g_Prod3)
                        If InStr(g_Prod3(k, 6), ";" & ListViewKeyword.Items(j).Text & ";") Then
                            g_Prod3(k, 8) = Val(g_Prod3(k, 8)) + 1
                            For m = 0 To UBound(g_Prod2)
                                If g_Prod2(m, 0) = GetLeftStr2(g_Prod3(k, 0), "-", 0) Then
                                    g_Prod2(m, 5) = 1
                                End If
                            Next
                            For m = 0 To UBound(g_Prod1)
                                If g_Prod1(m, 0) = GetLeftStr(g_Prod3(k, 0), "-", 0) Then
                                    g_Prod1(m, 5) = 1
                                End If
                            Next
                            keywordMatched = True
                        End If
                    Next
                Next
            End If

            paraChecked = False
            ' Parameter points go only to g_Prod3 entries that already scored on keywords. Each
            ' checked row (cell 0 true) tests the name and value in cells 1 and 2 against the
            ' entry's parameter text in column 7.
            For k = 0 To DataGridViewPara.Rows.Count - 1
                For i = 0 To UBound(g_Prod3)
                    If Val(g_Prod3(i, 8)) > 0 Then
                        If DataGridViewPara.Rows(k).Cells(0).Value Then
                            paraChecked = True
                            tmpVal = CheckPara(g_Prod3(i, 7), DataGridViewPara.Rows(k).Cells(1).Value, DataGridViewPara.Rows(k).Cells(2).Value)
                            g_Prod3(i, 8) = Val(g_Prod3(i, 8)) + tmpVal
                            If tmpVal > 0 Then
                                paraMatched = True
                            End If
                        End If
                    End If
                Next
            Next
            ' The message appears when checked rows matched nothing. In that case scores stay
            ' keyword-only, because every CheckPara call added 0.
            If paraChecked And Not paraMatched Then
                msgStr = "选型参数设置不正确，未匹配成功。现在忽略选型参数，仅按照关键字进行匹配。"
                msgStr = GetLanguage(msgStr, "MSG001002")
                MsgBox(msgStr)
            End If

            ' Index 0 of g_Prod123 is left unset; indexes 1 to 3 hold the three levels.
            ReDim g_Prod123(3)

            ' Each level is sorted on its score column and then column 1, and the score column of
            ' the first row of the sorted result is kept.
            ReDim iSortArr(1)
            iSortArr(0) = 5
            iSortArr(1) = 1
            g_Prod123(1) = Sort2DAdv(g_Prod1, iSortArr, False, False)(0, 5)

            iSortArr(0) = 5
            iSortArr(1) = 1
            g_Prod123(2) = Sort2DAdv(g_Prod2, iSortArr, False, False)(0, 5)

            iSortArr(0) = 8
            iSortArr(1) = 1
            g_Prod123(3) = Sort2DAdv(g_Prod3, iSortArr, False, False)(0, 8)

        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "Err: AutoSelection")
        End Try
    End Sub

    ''' <summary>
    ''' Returns 2 when paraValue fits the entry for paraName inside paraStr, otherwise 0;
    ''' AutoSelection adds this to the g_Prod3 score.
    ''' </summary>
    Private Function CheckPara(ByVal paraStr As String, ByVal paraName As String, ByVal paraValue As String) As Integer
        CheckPara = 0
        Try
            Dim tmpVal As Integer
            Dim tmpStr As String
            Dim rangeBounds(1) As Integer
            tmpVal = Val(paraValue)
            ' "[name=" is replaced by a 【 marker so GetStrIn2Sign can take the text between that
            ' marker and "]". For "[D=10-20][L=5]" with name D, that should give 10-20.
            tmpStr = Replace(paraStr, "[" & paraName & "=", "【")
            tmpStr = GetStrIn2Sign(tmpStr, "【", "]")
            ' A hyphen marks an inclusive range: value 15 against 10-20 gives 2, while 25 gives 0.
            ' The bounds and the value are Integers, so fractional text is rounded on conversion.
            If InStr(tmpStr, "-") Then
                rangeBounds(0) = GetLeftStr(tmpStr, "-", 0)
                rangeBounds(1) = GetRightStr(tmpStr, "-", 0)
                If tmpVal >= rangeBounds(0) And tmpVal <= rangeBounds(1) Then
                    CheckPara = 2
                End If
            Else
                ' Without a hyphen, the value must equal the stored number exactly to score.
                If tmpVal = Val(tmpStr) Then
                    CheckPara = 2
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "Err: CheckPara")
        End Try
    End Function

End Class 'AutoWorks
