' Builds a flat table of an assembly's components from SOLIDWORKS, and separately collects the
' files an assembly references through the Document Manager. GetAsmAllComponents reads the active
' document and fills row 0 for the assembly itself and one row per component: path, configuration,
' state markers and four custom property values. It then drops suppressed rows, sorts, marks rows
' for removal, compacts, and stores the result in g_Tree or g_SubTree. The names of the four
' properties come from the S_Number, S_Name, S_Type and S_Material text boxes. GetReferencesInfo
' walks a Document Manager configuration's components, appends unseen files to g_RefList and
' recurses into sub-assemblies.
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports SolidWorks.Interop.swdocumentmgr
Imports System.Text.RegularExpressions

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each table row has twelve columns, indexes 0 to 11. Columns 7 to 10 hold the property
    ''' values, and column 11 flags repeated file/configuration pairs. swModel is shared with the
    ''' rest of the form and is switched to other documents while suppressed components are opened.
    ''' </summary>
    Private Sub GetAsmAllComponents()
        Dim vnComp As Object
        Dim ModelName As String
        Dim Tree(,) As String
        Dim NewTree(,) As String
        Dim SuppCount As Integer = 0
        Dim Component As Component2
        Dim cModeldoc2 As ModelDoc2
        Dim nModelDocExtension As ModelDocExtension = Nothing
        Dim customPropMgr As CustomPropertyManager
        Dim cfgMgr As ConfigurationManager
        Dim cfgNames() As String
        Dim valOut As String = ""
        ' These are property names to look up, not values. The matching *Val variables receive the
        ' values and are reused for every row.
        Dim PDMNum As String = S_Number.Text
        Dim PDMName As String = S_Name.Text
        Dim PDMType As String = S_Type.Text
        Dim PDMMaterial As String = S_Material.Text

        Dim PDMNumVal As String = ""
        Dim PDMNameVal As String = ""
        Dim PDMTypeVal As String = ""
        Dim PDMMaterialVal As String = ""

        ' g_TreeValid starts true and is set false only by the component tree check below, so
        ' callers can tell that failure apart from the other early exits.
        g_TreeValid = True

        ' A single part gets a one-row table built from g_thisDoc. It is written straight to
        ' g_Tree, and the assembly logic below is skipped.
        If g_ProdPrt Then
            ReDim g_Tree(0, 11)
            g_Tree(0, Info_Comp) = GetLeftStr2(GetRightStr2(g_thisDoc, "\", 0), ".", 0)
            g_Tree(0, Info_Path) = GetRightStr2(g_thisDoc, "\", 0)
            g_Tree(0, Just_Path) = g_thisDoc
            Exit Sub
        End If

        Try
            swModel = swApp.ActiveDoc
            If swModel Is Nothing Then
                msgStr = "请先在SOLIDWORKS中打开模型。"
                msgStr = GetLanguage(msgStr, "MSG001053")
                MsgBox(msgStr)
                Exit Sub
            End If

            ' ShowSubTree decides which global file name is set here. At the end the same flag
            ' decides whether the table lands in g_SubTree or g_Tree.
            If ShowSubTree.Checked Then
                g_SubFile = GetRightStr2(swModel.GetPathName, "\", 0).ToUpper
                ModelName = g_SubFile
            Else
                g_AsmFile = GetRightStr2(swModel.GetPathName, "\", 0).ToUpper
                ModelName = g_AsmFile
            End If

            cfgMgr = swModel.ConfigurationManager
            cfgNames = swModel.GetConfigurationNames

            ' ModelName is already upper case, so this compares the text after the last dot with
            ' the assembly extension, regardless of case.
            If GetRightStr2(ModelName, ".", 0).ToUpper <> "SLDASM" Then
                msgStr = "只能对SOLIDWORKS装配体提取总装结构。"
                msgStr = GetLanguage(msgStr, "MSG001059")
                MsgBox(msgStr)
                Exit Sub
            End If

            swAssembly = swModel
            g_TreeValid = swAssembly.IsComponentTreeValid
            If Not g_TreeValid Then
                msgStr = "该装配体结构树发现无效信息，请重建并修正错误后再次尝试。"
                msgStr = GetLanguage(msgStr, "MSG001060")
                MsgBox(msgStr)
                Exit Sub
            End If

            ' With False, GetComponents returns components at every level of the assembly, not
            ' only its direct children. Nesting depth is recovered later from the name.
            vnComp = swAssembly.GetComponents(False)

            ' Row 0 is the assembly, so n components need rows 0..n. For example, 3 components
            ' give UBound 2, and Tree is dimensioned (3, 11).
            ReDim Tree(UBound(vnComp) + 1, 11)

            Tree(0, Info_Comp) = GetLeftStr2(ModelName, ".", 0)
            Tree(0, Info_Path) = ModelName
            Tree(0, Inst_Info) = ""
            Tree(0, Info_Cfg) = cfgMgr.ActiveConfiguration.Name

            ' Each property is read first from the active configuration's properties. Any value
            ' still empty is then retried from the file-level manager, which is opened with an
            ' empty configuration name.
            customPropMgr = swModel.Extension.CustomPropertyManager(Tree(0, Info_Cfg))
            customPropMgr.Get2(PDMName, valOut, PDMNameVal)
            customPropMgr.Get2(PDMNum, valOut, PDMNumVal)
            customPropMgr.Get2(PDMType, valOut, PDMTypeVal)
            customPropMgr.Get2(PDMMaterial, valOut, PDMMaterialVal)

            If PDMNameVal = "" Then
                customPropMgr = swModel.Extension.CustomPropertyManager("")
                customPropMgr.Get2(PDMName, valOut, PDMNameVal)
            End If
            If PDMNumVal = "" Then
                customPropMgr = swModel.Extension.CustomPropertyManager("")
                customPropMgr.Get2(PDMNum, valOut, PDMNumVal)
            End If
            If PDMTypeVal = "" Then
                customPropMgr = swModel.Extension.CustomPropertyManager("")
                customPropMgr.Get2(PDMType, valOut, PDMTypeVal)
            End If
            If PDMMaterialVal = "" Then
                customPropMgr = swModel.Extension.CustomPropertyManager("")
                customPropMgr.Get2(PDMMaterial, valOut, PDMMaterialVal)
            End If

            ' All configuration names are kept as one "|"-separated string. Info_Cfg holds only
            ' the one in use.
            Tree(0, Info_Cfgs) = Join(cfgNames, "|")
            Tree(0, Just_Path) = swModel.GetPathName
            ' Columns 7 to 10 hold the PDM name, number, type and material.
            Tree(0, 7) = PDMNameVal 'Component PDM Name
            Tree(0, 8) = PDMNumVal 'Component PDM Number
            Tree(0, 9) = PDMTypeVal 'Component PDM Type
            Tree(0, 10) = PDMMaterialVal 'Component PDM Material

            ' The bars run from 1 to rows+1. Each is set to i+1 after component i, so the last
            ' component fills them.
            BarGetTree.Maximum = UBound(Tree, 1) + 1
            BarGetTree.Step = 1
            BarGetTree.Value = 1

            ProgressBarTree.Maximum = UBound(Tree, 1) + 1
            ProgressBarTree.Step = 1
            ProgressBarTree.Value = 1
            ProgressBarStatus.Maximum = UBound(Tree, 1) + 1
            ProgressBarStatus.Step = 1
            ProgressBarStatus.Value = 1

            For i = 1 To UBound(Tree, 1)
                ' Name2 separates nesting levels with "/". They are turned into "\" and prefixed
                ' with the assembly name, so a sub-assembly bolt in TOP becomes
                ' "TOP\Sub-1\Bolt-2". The depth test under g_Top splits on that separator.
                Tree(i, Info_Comp) = vnComp(i - 1).Name2
                Tree(i, Info_Comp) = Replace(Tree(i, Info_Comp), "/", "\")
                Tree(i, Info_Comp) = Tree(0, Info_Comp) & "\" & Tree(i, Info_Comp)
                cModeldoc2 = vnComp(i - 1).GetModelDoc2
                Component = vnComp(i - 1)
                ' Info_Note collects one marker character per state, always in this order. The
                ' later filters compare these strings exactly or search them for the suppressed
                ' marker.
                Tree(i, Info_Note) = ""
                If Component.IsSuppressed Then
                    Tree(i, Info_Note) = Tree(i, Info_Note) & "压"
                    SuppCount = SuppCount + 1
                End If
                If Component.IsHidden(False) Then
                    Tree(i, Info_Note) = Tree(i, Info_Note) & "隐"
                End If
                If Component.IsVirtual Then
                    Tree(i, Info_Note) = Tree(i, Info_Note) & "虚"
                End If
                If Component.ExcludeFromBOM Then
                    Tree(i, Info_Note) = Tree(i, Info_Note) & "排"
                End If
                If Component.IsPatternInstance() Then
                    Tree(i, Info_Note) = Tree(i, Info_Note) & "阵"
                End If
                If Component.IsMirrored() Then
                    Tree(i, Info_Note) = Tree(i, Info_Note) & "镜"
                End If
                If Component.IsEnvelope Then
                    Tree(i, Info_Note) = Tree(i, Info_Note) & "封"
                End If
                If Component.IsSmartComponent Then
                    Tree(i, Info_Note) = Tree(i, Info_Note) & "智"
                End If
                If Component.IsFixed() Then
                    Tree(i, Info_Note) = Tree(i, Info_Note) & "固"
                End If
                ' The toolbox marker is checked only when g_SW_Revision14 is set.
                If g_SW_Revision14 Then
                    ' The toolbox check reads cModeldoc2.Extension, which is reached here only for
                    ' components without the suppressed marker whose model is loaded.
                    If InStr(Tree(i, Info_Note), "压") = 0 And cModeldoc2 IsNot Nothing Then
                        nModelDocExtension = cModeldoc2.Extension
                        If nModelDocExtension.ToolboxPartType = swToolboxPartType_e.swToolboxStandardComponent Then
                            Tree(i, Info_Note) = Tree(i, Info_Note) & "标"
                        End If
                    End If
                End If

                ' Suppressed and lightweight components are not read through cModeldoc2. Their
                ' properties are filled only when S_Suppress is checked, by opening the file.
                If InStr(Tree(i, Info_Note), "压") Or Tree(i, Info_Comp) = "" Or cModeldoc2 Is Nothing Then
                    Tree(i, Just_Path) = Component.GetPathName
                    Tree(i, Info_Path) = GetRightStr2(Tree(i, Just_Path), "\", 0).ToUpper
                    Tree(i, Info_Cfg) = Component.ReferencedConfiguration
                    Tree(i, Info_Cfgs) = Tree(i, Info_Cfg)

                    If S_Suppress.Checked = True Then
                        ' Turns the tree name into a selectable component name. Any "<...>"
                        ' segment directly before a backslash is removed, the result goes through
                        ' GetLeftStr at "<", the separators go back to "/", and DocNameString
                        ' adjusts it.
                        g_thisDoc = Regex.Replace(Tree(i, Info_Comp), "<.*?>\\", "\")
                        g_thisDoc = GetLeftStr(g_thisDoc, "<", 1)
                        g_thisDoc = Replace(g_thisDoc, "\", "/")
                        g_thisDoc = DocNameString(g_thisDoc)
                        swModel.Extension.SelectByID2(g_thisDoc, "COMPONENT", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                        ' OpenCompFile opens the selected component's file as the active document,
                        ' so swModel now points at that file. The following reads therefore come
                        ' from the component, not the assembly.
                        CObj(swModel).OpenCompFile()
                        swModel = swApp.ActiveDoc
                        cfgNames = swModel.GetConfigurationNames
                        customPropMgr = swModel.Extension.CustomPropertyManager(Tree(i, Info_Cfg))
                        customPropMgr.Get2(PDMName, valOut, PDMNameVal)
                        customPropMgr.Get2(PDMNum, valOut, PDMNumVal)
                        customPropMgr.Get2(PDMType, valOut, PDMTypeVal)
                        customPropMgr.Get2(PDMMaterial, valOut, PDMMaterialVal)

                        If PDMNameVal = "" Then
                            customPropMgr = swModel.Extension.CustomPropertyManager("")
                            customPropMgr.Get2(PDMName, valOut, PDMNameVal)
                        End If
                        If PDMNumVal = "" Then
                            customPropMgr = swModel.Extension.CustomPropertyManager("")
                            customPropMgr.Get2(PDMNum, valOut, PDMNumVal)
                        End If
                        If PDMTypeVal = "" Then
                            customPropMgr = swModel.Extension.CustomPropertyManager("")
                            customPropMgr.Get2(PDMType, valOut, PDMTypeVal)
                        End If
                        If PDMMaterialVal = "" Then
                            customPropMgr = swModel.Extension.CustomPropertyManager("")
                            customPropMgr.Get2(PDMMaterial, valOut, PDMMaterialVal)
                        End If

                        Tree(i, Info_Cfgs) = Join(cfgNames, "|")
                        Tree(i, 7) = PDMNameVal 'Component PDM Name
                        Tree(i, 8) = PDMNumVal 'Component PDM Number
                        Tree(i, 9) = PDMTypeVal 'Component PDM Type
                        Tree(i, 10) = PDMMaterialVal 'Component PDM Material

                        ' The component file is closed by its file name, and swModel is taken from
                        ' ActiveDoc again. The next suppressed component is then selected in
                        ' whatever document is active after the close.
                        swApp.CloseDoc(Tree(i, Info_Path))
                        swModel = swApp.ActiveDoc
                    End If
                Else
                    ' Loaded, unsuppressed components are read directly from their ModelDoc2,
                    ' without opening any file.
                    cfgNames = cModeldoc2.GetConfigurationNames
                    Tree(i, Just_Path) = Component.GetPathName
                    Tree(i, Info_Path) = GetRightStr2(Tree(i, Just_Path), "\", 0).ToUpper
                    Tree(i, Info_Cfg) = Component.ReferencedConfiguration

                    customPropMgr = cModeldoc2.Extension.CustomPropertyManager(Tree(i, Info_Cfg))
                    customPropMgr.Get2(PDMName, valOut, PDMNameVal)
                    customPropMgr.Get2(PDMNum, valOut, PDMNumVal)
                    customPropMgr.Get2(PDMType, valOut, PDMTypeVal)
                    customPropMgr.Get2(PDMMaterial, valOut, PDMMaterialVal)

                    If PDMNameVal = "" Then
                        customPropMgr = cModeldoc2.Extension.CustomPropertyManager("")
                        customPropMgr.Get2(PDMName, valOut, PDMNameVal)
                    End If

                    If PDMNumVal = "" Then
                        customPropMgr = cModeldoc2.Extension.CustomPropertyManager("")
                        customPropMgr.Get2(PDMNum, valOut, PDMNumVal)
                    End If

                    If PDMTypeVal = "" Then
                        customPropMgr = cModeldoc2.Extension.CustomPropertyManager("")
                        customPropMgr.Get2(PDMType, valOut, PDMTypeVal)
                    End If
                    If PDMMaterialVal = "" Then
                        customPropMgr = cModeldoc2.Extension.CustomPropertyManager("")
                        customPropMgr.Get2(PDMMaterial, valOut, PDMMaterialVal)
                    End If

                    Tree(i, Info_Cfgs) = Join(cfgNames, "|")
                    Tree(i, 7) = PDMNameVal 'Component PDM Name
                    Tree(i, 8) = PDMNumVal 'Component PDM Number
                    Tree(i, 9) = PDMTypeVal 'Component PDM Type
                    Tree(i, 10) = PDMMaterialVal 'Component PDM Material

                End If
                BarGetTree.Value = i + 1
                ProgressBarTree.Value = i + 1
                ProgressBarStatus.Value = i + 1

            Next i

            ' Unless S_SuppressTree is checked, rows carrying the suppressed marker are dropped.
            ' Row 0 never carries a marker, so it always survives. Example: rows 0..4 with one
            ' suppressed give NewTree(3, 11). Here SuppCount is reused as the write index.
            If Not S_SuppressTree.Checked Then
                ReDim NewTree(UBound(Tree, 1) - SuppCount, 11)
                SuppCount = 0
                For i = 0 To UBound(Tree, 1)
                    If InStr(Tree(i, Info_Note), "压") = 0 Then
                        For j = 0 To UBound(Tree, 2)
                            NewTree(SuppCount, j) = Tree(i, j)
                        Next
                        SuppCount = SuppCount + 1
                    End If
                Next
                Tree = NewTree
            End If

            Dim intArray(1) As Integer
            intArray(0) = 0
            intArray(1) = 0

            ' The sort runs before the "#" marking below. "Earlier row" in those loops therefore
            ' means earlier in sorted order.
            Tree = Sort2DAdv(Tree, intArray, False, False)

            ' From here, SuppCount counts rows whose name was replaced by "#". Both the depth pass
            ' and the merge pass add to it, and the compaction uses the total.
            SuppCount = 0
            ' With g_Top, only direct children are kept. "TOP\Sub-1" splits to UBound 1 and stays,
            ' while "TOP\Sub-1\Bolt-2" splits to UBound 2 and is marked "#".
            If g_Top Then
                For i = 1 To UBound(Tree, 1)
                    If UBound(Split(Tree(i, Info_Comp), "\")) > 1 Then
                        Tree(i, Info_Comp) = "#"
                        SuppCount += 1
                    End If
                Next
            End If

            ' A row is merged away when an earlier row has the same file name, the same
            ' configuration and the same markers apart from the pattern marker. Exit For ensures
            ' each row is counted in SuppCount only once. Rows already marked "#" are not counted
            ' again.
            If S_MergeSameCfg.Checked Then
                For i = 1 To UBound(Tree, 1)
                    For j = 0 To i - 1
                        If Tree(i, Info_Comp) <> "#" And Tree(i, Info_Path) = Tree(j, Info_Path) And Tree(i, Info_Cfg) = Tree(j, Info_Cfg) And Replace(Tree(i, Info_Note), "阵", "") = Replace(Tree(j, Info_Note), "阵", "") Then
                            Tree(i, Info_Comp) = "#"
                            SuppCount += 1
                            Exit For
                        End If
                    Next
                Next
            Else
                ' Without merging, any row whose markers are exactly the pattern marker alone is
                ' removed. The test does not use j, so it fires on the first pass of the inner
                ' loop.
                For i = 1 To UBound(Tree, 1)
                    For j = 0 To i - 1
                        If Tree(i, Info_Comp) <> "#" And Tree(i, Info_Note) = "阵" Then
                            Tree(i, Info_Comp) = "#"
                            SuppCount += 1
                            Exit For
                        End If
                    Next
                Next
            End If

            ' The new size is rows minus the "#" count, so that count must match the number of
            ' marks exactly. Row 0 is never marked, because both marking loops start at 1.
            ReDim NewTree(UBound(Tree, 1) - SuppCount, UBound(Tree, 2))
            SuppCount = 0
            For i = 0 To UBound(Tree, 1)
                If Tree(i, Info_Comp) <> "#" Then
                    For j = 0 To UBound(Tree, 2)
                        NewTree(SuppCount, j) = Tree(i, j)
                    Next
                    SuppCount = SuppCount + 1
                End If
            Next

            For i = 0 To UBound(NewTree, 1)
                ' The configuration is appended to every name, row 0 included. For example,
                ' "TOP\Sub-1" with configuration "Default" becomes "TOP\Sub-1<Default>".
                NewTree(i, Info_Comp) = NewTree(i, Info_Comp) & "<" & NewTree(i, Info_Cfg) & ">"
            Next

            ' Column 11 becomes -1 on each later row that repeats an earlier row's file name and
            ' configuration. The first occurrence keeps an empty value.
            For i = 1 To UBound(NewTree, 1)
                For j = 0 To i - 1
                    If NewTree(i, Info_Path) = NewTree(j, Info_Path) And NewTree(i, Info_Cfg) = NewTree(j, Info_Cfg) Then
                        NewTree(i, 11) = -1
                        Exit For
                    End If
                Next
            Next

            If ShowSubTree.Checked Then
                g_SubTree = NewTree
            Else
                g_Tree = NewTree
            End If
        Catch ex As Exception
            ' On any exception the message is shown, and neither g_Tree nor g_SubTree is replaced.
            ' g_AsmFile or g_SubFile may already have been set.
            MsgBox(ex.Message & vbNewLine & "Err: GetAsmAllComponents")
        End Try
    End Sub
    ''' <summary>
    ''' g_RefList is a 3-row list, one column per file: row 0 holds the full path, row 1 the
    ''' configuration name and row 2 the file name. It must already be dimensioned, because it is
    ''' read with UBound. A file counts as seen when its name matches case-insensitively, and, when
    ''' chkConfig is set, its configuration matches too.
    ''' </summary>
    Private Sub GetReferencesInfo(ByVal bvConfig As ISwDMConfiguration14, Optional chkConfig As Boolean = False, Optional chkCurPath As Boolean = True)
        Dim swDocument As SwDMDocument18
        Dim swConfMgr As SwDMConfigurationMgr
        Dim swConf As SwDMConfiguration14
        Dim FileType As Long
        Dim dmError As SwDmDocumentOpenError

        Try
            Dim ConfName As Object
            Dim vComponents As Object
            Dim swComp As ISwDMComponent7
            Dim sPath As String
            Dim newPath As String
            Dim chk As Boolean
            Dim chk0 As Boolean
            Dim Index As Integer

            swConf = Nothing
            chk = True
            chk0 = False
            vComponents = bvConfig.GetComponents
            ' A configuration without components ends this level of the walk at once.
            If vComponents Is Nothing Then Exit Sub
            For Each swComp In vComponents
                sPath = swComp.PathName
                ConfName = swComp.ConfigurationName
                chk = False

                ' Dir returns an empty string for a missing file. A component is processed only if
                ' its recorded path exists, or if a same-named file is found under g_asmPath.
                If Dir(sPath) <> "" Then chk = True

                If chkCurPath Then
                    ' g_asmPath is joined directly to the file name, so it must already end with a
                    ' separator. When that file exists, it replaces the recorded path.
                    newPath = g_asmPath & GetRightStr2(sPath, "\", 0)
                    If Dir(newPath) <> "" Then
                        sPath = newPath
                        chk = True
                    End If
                End If

                chk0 = False
                If chk Then

                    For i = 0 To UBound(g_RefList, 2)
                        If GetRightStr2(sPath, "\", 0).ToUpper = g_RefList(2, i).ToUpper Then
                            If chkConfig Then
                                If ConfName = g_RefList(1, i) Then
                                    chk0 = True
                                    Exit For
                                End If
                            Else
                                chk0 = True
                                Exit For
                            End If
                        End If
                    Next

                    If Not chk0 Then
                        ' ReDim Preserve can only grow the last dimension. That is why entries are
                        ' stored as columns and the list grows by one column per new file.
                        ReDim Preserve g_RefList(2, UBound(g_RefList, 2) + 1)
                        Index = UBound(g_RefList, 2)
                        g_RefList(0, Index) = sPath
                        g_RefList(1, Index) = ConfName
                        g_RefList(2, Index) = GetRightStr2(sPath, "\", 0)
                        Index = Index + 1
                        FileType = GetDocType(sPath)
                        swDocument = g_dmDocMgr.GetDocument(sPath, FileType, True, dmError)
                        swConfMgr = swDocument.ConfigurationManager
                        ' Recursion follows the referenced document's active configuration, not
                        ' the configuration recorded in row 1 for this reference.
                        ConfName = swConfMgr.GetActiveConfigurationName()
                        swConf = swConfMgr.GetConfigurationByName(ConfName)
                        ' Only documents whose type is 2, the Document Manager's assembly value,
                        ' are descended into. Their components are added by the same rules.
                        If FileType = 2 Then GetReferencesInfo(swConf, chkConfig, chkCurPath)
                    End If
                End If

            Next
        Catch ex As Exception
            ' An exception stops the walk at this level, and entries already appended to g_RefList
            ' remain. The message also includes the current Err object.
            MsgBox(ex.Message & vbNewLine & "Err: GetRef- " & Err)
        End Try

    End Sub
End Class
