' Drives the form's automatic-assembly tab: a combo box picks an operation and the option button
' runs it. The root assembly path and name chosen first are kept in g_AutoAsmRootPath and
' g_AutoAsmRootName, and later steps build file paths, tree nodes and selection strings from them.
' A sub-assembly picked into row 0 of DataGridViewMate is copied by AddSubToAsm into
' DataGridViewAsm and listed under the tree's root node, and that grid can also be written to or
' read back from Excel. AutoMating then opens the root assembly in SOLIDWORKS, inserts each row's
' file not yet flagged in column 0 as a component, mates it by the named features and flags the
' row as done.
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swdocumentmgr
Imports SolidWorks.Interop.swconst
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports ADODB
Imports System.Data.SQLite
Imports System.Management
Imports office = Microsoft.Office.Core

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the operation picked in ComboBoxAsm by matching its text against entries 0 to 4 of
    ''' g_ComboBoxAsmList; any other text only shows a message. When G_RegEdition(1) is false
    ''' nothing runs, and items 1 and 2 also need G_RegEdition(2).
    ''' </summary>
    Private Sub btnAsmOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsmOption.Click
        Try
            If Not G_RegEdition(1) Then
                G_SksInfo = "体验版不支持自动装配功能。"
                G_SksInfo = GetLanguage(G_SksInfo, "MSG001142")

                ' The edition dialog is shown modally and the click ends without running any
                ' operation.
                Dim editionForm As New MelvoViaSoft
                editionForm.ShowDialog()
                Return
            End If

            Select Case ComboBoxAsm.Text
                Case g_ComboBoxAsmList(0)
                    '//设置总成文件的创建路径和文件名称
                    If TextAsmPath.Text = "" Then
                        msgStr = "请先指定总成文件路径。"
                        msgStr = GetLanguage(msgStr, "MSG001031")
                        MsgBox(msgStr)
                        Return
                    End If
                    ' Only a path whose extension, as GetRightStr2 returns it for '.', is SLDASM
                    ' when upper-cased is accepted.
                    If GetRightStr2(TextAsmPath.Text, ".", 0).ToUpper <> "SLDASM" Then
                        msgStr = "您必须指定SOLIDWORKS装配体文件。"
                        msgStr = GetLanguage(msgStr, "MSG001032")
                        MsgBox(msgStr)
                        Return
                    End If
                    g_AutoAsmRootPath = TextAsmPath.Text
                    ' The root name is the file name without folder or extension as the helpers
                    ' split it. For example, D:\Jobs\Frame.SLDASM gives Frame, and AutoMating
                    ' appends it after '@' in every selection string.
                    g_AutoAsmRootName = GetLeftStr2(GetRightStr2(g_AutoAsmRootPath, "\", 0), ".", 0)
                    ' The tree's first node stands for the root assembly; an existing root is
                    ' renamed rather than replaced, so its child nodes stay.
                    If TreeViewAsm.Nodes.Count = 0 Then
                        With TreeViewAsm
                            .Nodes.Add(New TreeNode(g_AutoAsmRootName) With {.Name = g_AutoAsmRootName})
                        End With
                    Else
                        TreeViewAsm.Nodes(0).Text = g_AutoAsmRootName
                        TreeViewAsm.Nodes(0).Name = g_AutoAsmRootName
                    End If

                    ' Choosing a root clears every row's done flag in column 0, so the next
                    ' AutoMating run treats all rows as not yet mated.
                    If DataGridViewAsm.Rows.Count > 0 Then
                        For i = 0 To DataGridViewAsm.Rows.Count - 1
                            DataGridViewAsm.Rows(i).Cells(0).Value = False
                        Next
                    End If

                Case g_ComboBoxAsmList(1)
                    '//向Asm文件中添加子装
                    If Not G_RegEdition(2) Then
                        G_SksInfo = "当前版本不支持此功能。"
                        G_SksInfo = GetLanguage(G_SksInfo, "MSG001147")

                        Dim editionForm As New MelvoViaSoft
                        editionForm.ShowDialog()
                        Return
                    End If

                    AddSubToAsm()

                Case g_ComboBoxAsmList(2)
                    '//导出Excel数据，生成自动装配文件
                    If Not G_RegEdition(2) Then
                        G_SksInfo = "当前版本不支持此功能。"
                        G_SksInfo = GetLanguage(G_SksInfo, "MSG001147")

                        Dim editionForm As New MelvoViaSoft
                        editionForm.ShowDialog()
                        Return
                    End If

                    If DataGridViewAsm.Rows.Count = 0 Then
                        msgStr = "先定义装配信息。"
                        msgStr = GetLanguage(msgStr, "MSG001035")
                        MsgBox(msgStr)
                        Return
                    End If

                    WriteExcel_2()

                Case g_ComboBoxAsmList(3)
                    '//读取自动装配设置信息
                    ReadExcel_2(TextAsmPath.Text)
                    If g_ReadOK Then
                        ResetSubToAsm()
                        msgStr = "自动装配信息读取完毕。"
                        msgStr = GetLanguage(msgStr, "MSG001033")
                        MsgBox(msgStr)
                    End If

                Case g_ComboBoxAsmList(4)
                    '//第一个子装设置有效，就认为已经执行过装配操作。
                    Dim anyMated As Boolean = False
                    If DataGridViewAsm.Rows.Count > 0 Then
                        For i = 0 To DataGridViewAsm.Rows.Count - 1
                            If DataGridViewAsm.Rows(i).Cells(0).Value = True Then
                                anyMated = True
                                Exit For
                            End If
                        Next
                    End If
                    If anyMated Then
                        '//发现已有子装执行过装配，再次装配可能导致配合问题，请检查装配信息，并重置状态。
                        msgStr = "发现已有子装执行过装配，再次装配可能导致配合问题，请检查装配信息，并重置状态。" + vbCrLf +
                            "点击【是】：中止操作，进行检查；" + vbCrLf +
                            "点击【否】：继续进行自动装配。"
                        msgStr = GetLanguage(msgStr, "MSG001036")
                        ' Yes aborts the run. No continues, and AutoMating still skips rows
                        ' already flagged True.
                        If MsgBox(msgStr, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Return
                    End If
                    '//检查是否已定义装配关系
                    If DataGridViewAsm.Rows.Count = 0 Then Return

                    '//开始自动装配
                    AutoMating(True)

                Case Else
                    '//选择其他选项，则无效果
                    msgStr = "请重新选择正确的操作类型。"
                    msgStr = GetLanguage(msgStr, "MSG001037")
                    MsgBox(msgStr)
                    Return
            End Select

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: AsmOption")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen operation onto the option button's caption and resets its colour and the
    ''' path button for each selection.
    ''' </summary>
    Private Sub ComboBoxAsm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxAsm.SelectedIndexChanged
        btnAsmOption.Text = ComboBoxAsm.Text
        btnAsmOption.ForeColor = Color.DarkBlue
        btnAsmPath.Enabled = True
        Select Case ComboBoxAsm.Text
            Case g_ComboBoxAsmList(0)
                '指定总成文件
            Case g_ComboBoxAsmList(1)
                '添加子装到装配文件中
            Case g_ComboBoxAsmList(2)
                '创建自动装配Excel文件
                If g_AutoAsmRootPath <> "" And g_AutoAsmRootName <> "" Then
                    ' Suggests an Excel path beside the root assembly, named ASM_<root
                    ' name>_<date>.xlsx with the date in YYYYMMDD form. Nothing is suggested until
                    ' both root values are set.
                    TextAsmPath.Text = GetLeftStr2(g_AutoAsmRootPath, "\", 0) & "\ASM_" & g_AutoAsmRootName & "_" & GetDateFormat("YYYYMMDD") & ".xlsx"
                End If
            Case g_ComboBoxAsmList(3)
                '读取自动装配Excel文件
            Case g_ComboBoxAsmList(4)
                '执行装配操作
                btnAsmPath.Enabled = False
                btnAsmPath.Text = ""
                btnAsmOption.ForeColor = Color.DarkRed
        End Select
    End Sub

    '添加子装到TreeView
    Private Sub AddSubToAsm()
        ' Treats row 0 of DataGridViewMate as the one pending sub-assembly. It appends that row to
        ' DataGridViewAsm with a new tree node, or, when the row's column 0 holds a row number,
        ' overwrites that existing row's settings.
        Try
            ' Column 1 of the mate row holds the sub-assembly name. An empty grid, or an empty or
            ' Nothing name, stops here, because VB compares Nothing as equal to "".
            If DataGridViewMate.Rows.Count = 0 OrElse DataGridViewMate.Rows(0).Cells(1).Value = "" Then
                '//请先定义子装文件路径
                msgStr = "请先定义子装文件路径。"
                msgStr = GetLanguage(msgStr, "MSG001039")
                MsgBox(msgStr)
                Return
            End If

            '第一步，检查是否已指定总成名称，总成名称为TreeView第一个节点
            With TreeViewAsm
                ' Recreates the root node from g_AutoAsmRootName when the tree is empty; without a
                ' root name the new node would have no parent.
                If .Nodes.Count = 0 Then
                    If g_AutoAsmRootName <> "" Then
                        .Nodes.Add(New TreeNode(g_AutoAsmRootName) With {.Name = g_AutoAsmRootName})
                    Else
                        '//请先指定总成文件
                        msgStr = "请先指定总成文件。"
                        msgStr = GetLanguage(msgStr, "MSG001040")
                        MsgBox(msgStr)
                        Return
                    End If
                End If

                '//检查是已添加过要插入的子装
                Dim newIndex As Integer = 1
                ' FindStr is the 1-based row to update. numUpdate defaults to the current row
                ' count, which becomes the index of the row added below.
                Dim FindStr As String = CStr(DataGridViewMate.Rows(0).Cells(0).Value)
                Dim numUpdate As Integer = DataGridViewAsm.Rows.Count
                ' Val("") is 0, so an empty FindStr always passes this check. For example, with 4
                ' rows, "5" is rejected while "4" updates index 3.
                If Val(FindStr) > numUpdate Then
                    '/要更新的数据序号超出范围，请重新选择文件。
                    msgStr = "要更新的数据序号超出范围，请重新选择文件。"
                    msgStr = GetLanguage(msgStr, "MSG001136")
                    MsgBox(msgStr)
                    Return
                End If
                If FindStr <> "" Then
                    numUpdate = Val(FindStr) - 1
                Else
                    ' Numbers repeated instances of the same sub-assembly. A row whose column 2 is
                    ' "Bracket-2" with a matching base name makes newIndex 3. Later matches
                    ' overwrite earlier ones, and with no match the suffix stays 1.
                    For k = 0 To DataGridViewAsm.Rows.Count - 1
                        '//如果要插入的子装在现有装配信息中已有（已导入到装配信息），则不添加，而关联更新
                        If DataGridViewMate.Rows(0).Cells(1).Value = GetLeftStr2(CStr(DataGridViewAsm.Rows(k).Cells(2).Value), "-", 0) Then
                            newIndex = CDbl(GetRightStr2(CStr(DataGridViewAsm.Rows(k).Cells(2).Value), "-", 0)) + 1
                        End If
                    Next
                    '第二步：
                    '1、添加到datagridview中
                    '2、添加到TreeView
                    DataGridViewAsm.Rows.Add()
                    '停止添加行
                    DataGridViewMate.AllowUserToAddRows = False

                    ' Column 1 gets the 1-based sequence number. Column 2 gets "<name>-<n>", which
                    ' is also the tree node's text and key, and which AutoMating selects as
                    ' "<name>-<n>@<root>".
                    DataGridViewAsm.Rows(numUpdate).Cells(1).Value = numUpdate + 1
                    Dim parentNode = TreeViewAsm.Nodes(0)
                    parentNode.Nodes.Add(New TreeNode(DataGridViewMate.Rows(0).Cells(1).Value & "-" & newIndex.ToString) With {.Name = DataGridViewMate.Rows(0).Cells(1).Value & "-" & newIndex.ToString}) '//添加道treeview中
                    DataGridViewAsm.Rows(numUpdate).Cells(2).Value = DataGridViewMate.Rows(0).Cells(1).Value & "-" & newIndex.ToString
                    ' Column 9 keeps the full file path that AutoMating opens and inserts.
                    DataGridViewAsm.Rows(numUpdate).Cells(9).Value = DataGridViewMate.Rows(0).Cells(8).Value '//将子装路径添加到数据表中，该单元为隐藏状态
                End If

                ' Mate columns 2 to 8 move one place right into assembly columns 3 to 9:
                ' configuration, target component, mate type, left and right feature, flip flag
                ' and path. This copy runs for both new and updated rows.
                For j = 2 To 8
                    DataGridViewAsm.Rows(numUpdate).Cells(j + 1).Value = DataGridViewMate.Rows(0).Cells(j).Value
                Next
                ' A new or edited row is flagged as not yet mated, so AutoMating will process it.
                DataGridViewAsm.Rows(numUpdate).Cells(0).Value = False
                .ExpandAll()
            End With
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: AddSubToAsm")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch: the root node from g_AutoAsmRootName, then one child per
    ''' grid row with column 2 as text and key, so the tree matches rows loaded from Excel.
    ''' </summary>
    Private Sub ResetSubToAsm()
        Try
            TreeViewAsm.Nodes.Clear()

            '第一步，检查是否已指定总成名称，总成名称为TreeView第一个节点
            With TreeViewAsm
                ' After Clear the tree is empty, so this branch recreates the root, or stops when
                ' no root name is set.
                If .Nodes.Count = 0 Then
                    If g_AutoAsmRootName <> "" Then
                        .Nodes.Add(New TreeNode(g_AutoAsmRootName) With {.Name = g_AutoAsmRootName})
                    Else
                        '//请先指定总成文件
                        msgStr = "请先指定总成文件。"
                        msgStr = GetLanguage(msgStr, "MSG001040")
                        MsgBox(msgStr)
                        Return
                    End If
                End If
                '第二步：更新到TreeView
                For i = 0 To DataGridViewAsm.Rows.Count - 1
                    Dim parentNode = TreeViewAsm.Nodes(0)
                    parentNode.Nodes.Add(New TreeNode(DataGridViewAsm.Rows(i).Cells(2).Value) With {.Name = DataGridViewAsm.Rows(i).Cells(2).Value}) '//添加道treeview中
                Next
                .ExpandAll()
            End With
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: ResetSubToAsm")
        End Try
    End Sub

    '自动装配子装
    Private Sub AutoMating(Optional ByVal AsmAll As Boolean = True, Optional ByVal StartLine As Integer = 0, Optional ByVal StopLine As Integer = -1)
        ' Mates rows StartLine to StopLine of DataGridViewAsm into the root assembly. Err works as
        ' a step marker: each stage sets it, so the catch message "AutoMating-<marker>" shows
        ' where a failure happened.
        Err = 0
        Try
            If AsmAll Then
                msgStr = "您确定已经设置好装配信息，现在进行自动装配操作？" + vbCrLf +
                         "点击【是】：立即进行自动装配；" + vbCrLf +
                         "点击【否】：不进行任何操作。"
                msgStr = GetLanguage(msgStr, "MSG001041")
                If MsgBox(msgStr, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return
            End If

            Dim DocumentType As Integer
            Dim Title As String
            Dim MateName As String
            Dim subName As String
            Dim subComp As String
            Dim subCfg As String
            Dim subFullName As String
            Dim selLeft As String
            Dim selRight As String
            Dim selMate As Boolean
            Dim mateTypeID As String = ""
            Dim mateType As Integer = 0

            Dim errCode As Integer

            Dim swComponent As Component2
            Dim swExt As ModelDocExtension
            Dim longstatus As Integer
            Dim boolstatus As Boolean

            Dim swFeat As Feature
            Dim errors As Integer

            Err = 1
            Try
                ' If ConnectSldWorks throws, the user is told to start SOLIDWORKS and nothing is
                ' changed.
                ConnectSldWorks(True)
            Catch ex As Exception
                msgStr = "请先启动SOLIDWORKS程序。"
                msgStr = GetLanguage(msgStr, "ERR001003")
                MsgBox(ex.Message & vbCrLf & msgStr)
                Return
            End Try

            Err = 2
            ' Opens the root assembly lightweight; swModel and swAssembly are then taken from the
            ' active document.
            swApp.OpenDoc6(g_AutoAsmRootPath, swDocumentTypes_e.swDocASSEMBLY, swOpenDocOptions_e.swOpenDocOptions_LoadLightweight, "", longstatus, errors)
            swModel = swApp.ActiveDoc
            swAssembly = swModel

            ' With AsmAll every row is covered. Otherwise the given range is used, with StopLine
            ' clipped to the last row: with 5 rows, 2 to 9 becomes 2 to 4, and the default
            ' StopLine of -1 leaves the loop empty.
            If AsmAll Then
                StartLine = 0
                StopLine = DataGridViewAsm.Rows.Count - 1
            Else
                If StopLine > DataGridViewAsm.Rows.Count - 1 Then StopLine = DataGridViewAsm.Rows.Count - 1
            End If
            '//调整视图角度
            Err = 3

            swModel.ShowNamedView2("*等轴测", 7)

            For i = StartLine To StopLine
                swModel.ViewZoomtofit2() '//视图自适应窗口
                ' Only rows whose column 0 is False are processed, so rows mated on an earlier run
                ' are skipped.
                If DataGridViewAsm.Rows(i).Cells(0).Value = False Then
                    Err = 3.1
                    ' The mate type comes from row i's 定位类型 column. Text matching no case keeps
                    ' the values from the previous row, or "" and 0 on the first row.
                    Select Case DataGridViewAsm.Rows(i).Cells(5).Value
                        Case "坐标系"
                            mateTypeID = "COORDSYS"
                            mateType = swMateType_e.swMateCOORDINATE
                        Case "基准面"
                            mateTypeID = "PLANE"
                            mateType = swMateType_e.swMateCOINCIDENT
                        Case "基准轴"
                            mateTypeID = "AXIS"
                            mateType = swMateType_e.swMateCOINCIDENT
                        Case "基准点"
                            mateTypeID = "DATUMPOINT"
                            mateType = swMateType_e.swMateCOINCIDENT
                    End Select
                    Err = 3.2
                    ' Column 9 is the file to insert, column 2 the instance name to select after
                    ' insertion, and column 4 the component that carries the right-hand feature.
                    subFullName = DataGridViewAsm.Rows(i).Cells(9).Value
                    subName = GetRightStr2(subFullName, "\", 0)
                    subComp = DataGridViewAsm.Rows(i).Cells(2).Value
                    Title = DataGridViewAsm.Rows(i).Cells(4).Value
                    Err = 3.3
                    ' The file extension decides whether OpenDoc6 gets the part or the assembly
                    ' document type.
                    If GetRightStr2(subFullName, ".", 0).ToUpper = "SLDPRT" Then
                        DocumentType = swDocumentTypes_e.swDocPART
                    Else
                        DocumentType = swDocumentTypes_e.swDocASSEMBLY
                    End If
                    '//包括配置文件的路径和名称
                    Err = 3.4
                    ' When S_AsmRefCfg is checked, the column 3 configuration is used to open the
                    ' file and is later set on the component; otherwise an empty name is passed.
                    If S_AsmRefCfg.Checked Then
                        subCfg = DataGridViewAsm.Rows(i).Cells(3).Value
                    Else
                        subCfg = ""
                    End If
                    ' The file is opened first so AddComponent5 can insert it by file name at the
                    ' origin in its current configuration. The opened document is closed right
                    ' after the insertion.
                    swApp.OpenDoc6(subFullName, DocumentType, swOpenDocOptions_e.swOpenDocOptions_Silent, subCfg, longstatus, errors)
                    '//添加子装
                    swComponent = swAssembly.AddComponent5(subName, swAddComponentConfigOptions_e.swAddComponentConfigOptions_CurrentSelectedConfig, "", False, "", 0, 0, 0)
                    swApp.CloseDoc(subFullName)

                    '//选择子装组件
                    boolstatus = swModel.Extension.SelectByID2(subComp & "@" & g_AutoAsmRootName, "COMPONENT", 0, 0, 0, False, 0,
                                                               Nothing, swSelectOption_e.swSelectOptionDefault)
                    '//设置配置信息
                    If subCfg <> "" Then
                        ' The component was just selected by name, so the first selected component
                        ' is the inserted instance whose referenced configuration is changed.
                        Dim SelectedComponent2 As Component2 = swModel.SelectionManager.GetSelectedObjectsComponent4(1, -1)
                        SelectedComponent2.ReferencedConfiguration = subCfg
                    End If
                    ' Unfixes the selected component so the mate can move it into place.
                    CObj(swModel).UnfixComponent()
                    '//添加配合
                    Err = 3.5
                    Dim mateAlign As Integer = 0
                    ' A true column 8 flips the mate to anti-aligned; otherwise the alignment
                    ' stays 0.
                    If DataGridViewAsm.Rows(i).Cells(8).Value Then
                        '//反方向选项
                        mateAlign = swMateAlign_e.swMateALIGN_ANTI_ALIGNED
                    End If
                    Err = 3.6
                    ' For example, sequence 3 with left feature "CS1" and right feature "CS2"
                    ' gives the mate name "AW3_CS1_CS2".
                    MateName = "AW" & DataGridViewAsm.Rows(i).Cells(1).Value.ToString() & "_" & DataGridViewAsm.Rows(i).Cells(6).Value & "_" & DataGridViewAsm.Rows(i).Cells(7).Value
                    selLeft = DataGridViewAsm.Rows(i).Cells(6).Value & "@" & subComp & "@" & g_AutoAsmRootName
                    ' A target of "#RootAsm#" or "<root>-1" means the right-hand feature sits in
                    ' the top assembly and is selected as "<feature>@<root>". Any other target is
                    ' a component, for example "Plane1@Frame-1@Main".
                    If Title = "#RootAsm#" Or Title = g_AutoAsmRootName & "-1" Then
                        selRight = DataGridViewAsm.Rows(i).Cells(7).Value & "@" & g_AutoAsmRootName
                    Else
                        selRight = DataGridViewAsm.Rows(i).Cells(7).Value & "@" & Title & "@" & g_AutoAsmRootName
                    End If

                    ' Clearing first means only the two feature selections made below, both
                    ' appended with mark 1, feed AddMate5.
                    swModel.ClearSelection2(True)
                    swExt = swModel.Extension
                    Err = 3.7
                    selMate = swExt.SelectByID2(selLeft, mateTypeID, 0, 0, 0, True, 1, Nothing, swSelectOption_e.swSelectOptionDefault)
                    '//选择右键要配合的特征
                    selMate = swExt.SelectByID2(selRight, mateTypeID, 0, 0, 0, True, 1, Nothing, swSelectOption_e.swSelectOptionDefault)

                    '//配合类型
                    Err = "添加配合时出现错误"
                    ' AddMate5 mates the two selected entities with this row's type and alignment,
                    ' and the new mate feature is renamed to MateName.
                    swFeat = swAssembly.AddMate5(mateType, mateAlign, False, 0, 0, 0, 0, 0, 0, 0, 0, False, False, 0, errCode)

                    swFeat.Name = MateName

                    ' The done flag is set only after the mate was created. An exception leaves
                    ' this row and all later rows unflagged, so a rerun picks them up.
                    DataGridViewAsm.Rows(i).Cells(0).Value = True
                End If
            Next

            '3、退出
            Err = 4
            swModel.ClearSelection2(True)
            ' Saves the root assembly silently once every row in the range has been handled.
            swModel.Save3(swSaveAsOptions_e.swSaveAsOptions_Silent, errors, longstatus)
            swModel.ViewZoomtofit2() '//视图自适应窗口
            If AsmAll Then
                msgStr = "自动装配已完成，请检查总成文件。"
                msgStr = GetLanguage(msgStr, "MSG001042")
                MsgBox(msgStr)
            Else
                msgStr = "已装配到指定行（" & CStr(StopLine + 1) & "）。"
                msgStr = GetLanguage(msgStr, "MSG001043")
                ' The translated text carries a $##$ placeholder that receives the 1-based last
                ' row; StopLine 4 shows 5.
                msgStr = Replace(msgStr, "$##$", CStr(StopLine + 1))
                MsgBox(msgStr)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: AutoMating-" & Err)
        End Try
    End Sub

    '添加子装 / 创建mate选择一个零件（作为单独装配体的mate中的一个零件）
    Private Sub AddSubAsm()
        ' Stores the file picked through BrowseExcel in row 0 of the mate grid, creating that row
        ' when the grid is empty. The full path goes into column 8 and the name without folder or
        ' extension into column 1.
        Dim filePath As String = BrowseExcel("")
        If filePath <> "" Then
            If DataGridViewMate.Rows.Count = 0 Then DataGridViewMate.Rows.Add()
            DataGridViewMate.Rows(0).Cells(8).Value = filePath
            DataGridViewMate.Rows(0).Cells(1).Value = GetLeftStr2(GetRightStr2(filePath, "\", 0), ".", 0)
        End If
    End Sub

    '添加子装到装配文件中
    Private Sub TSM_Mate_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM002002.Click
        ' Runs AddSubToAsm directly, without the G_RegEdition(2) check that the option button
        ' applies.
        AddSubToAsm()
    End Sub

End Class
