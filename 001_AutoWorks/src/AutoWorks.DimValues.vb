' Applies the values typed into a grid of parameter rows to the SOLIDWORKS model that is active.
' Each row with a value either rewrites a weldment structural member, sheet metal, pattern-skip or
' tolerance setting, or it suppresses or unsuppresses a feature or sets a dimension value. Outside
' product mode, and when g_Current is False, each row first makes its target document active by
' closing, selecting or opening documents. It finds that document in g_Tree or g_SubTree, using a
' number taken from the row ID. Progress bars track the rows, Err carries a step label into every
' message, and the end closes documents back to the sub or assembly file, rebuilds and reports
' counts.
Imports Microsoft.Office.Interop

Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swdocumentmgr
Imports SolidWorks.Interop.swconst

Imports System.Text.RegularExpressions
Imports Microsoft.Office.Interop.Excel

Imports System.Data.OleDb
Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "修改参数值"
    ''' <summary>
    ''' silence picks DataGridViewProd4 as the source and hides the final summary box; otherwise
    ''' DataGridViewFiles4 is used. Row columns read here are 0 for the ID, 1 for the tag, 2 for the
    ''' parameter or feature name, 4 for the new value and 5 for an extra bend allowance value.
    ''' </summary>
    Private Sub SetAllDimValue(Optional silence As Boolean = False)
        ' These three are declared outside the Try so that the Catch message can name the ID,
        ' document and parameter of the row that failed.
        Dim ThisEDMID As String = ""
        Dim ThisDocName As String = ""
        Dim ThisDimName As String = ""

        Try

            Dim swDim As Dimension
            Dim intProdNo As Integer
            Dim intValueNo As Integer = 0, intSuppressNo As Integer = 0

            Dim myTree(,) As String
            Dim DataView As System.Windows.Forms.DataGridView
            If silence Then
                DataView = DataGridViewProd4
            Else
                DataView = DataGridViewFiles4
            End If
            ' The ShowSubTree check box decides which tree array supplies the document path and
            ' configuration for each row ID.
            If Me.ShowSubTree.Checked = True Then
                myTree = g_SubTree
            Else
                myTree = g_Tree
            End If

            ' When g_Current is False, rows are mapped to documents through the tree, so a missing
            ' tree leaves nothing to do.
            If g_Current = False And myTree Is Nothing Then Exit Sub

            ' Err holds a step label that is appended to every message box, so a failure can be
            ' located. It is reassigned before each stage and carries the row index inside the
            ' loop.
            Err = "错误原因：结构树"
            ' A first check for an active document, made before any progress bar is shown.
            swModel = swApp.ActiveDoc
            If swModel Is Nothing Then
                msgStr = "请先在SOLIDWORKS中打开模型。"
                msgStr = GetLanguage(msgStr, "MSG001053")
                MsgBox(msgStr & "-" & Err)
                Exit Sub
            End If
            ' Unless the current file is used, the file list in DataGridViewFiles2 must hold rows
            ' as well.
            If g_Current = False And DataGridViewFiles2.Rows.Count = 0 Then Exit Sub
            Err = "错误原因：状态信息"
            If DataView.Rows.Count = 0 Then Exit Sub

            Const TitleRow As Integer = 1                '名称标题行数
            Const StartRow As Integer = TitleRow
            ' Both bars get the row count as Maximum and are set to i + 1 for each row, so they
            ' are full at the last row. They are hidden after the loop and in the Catch.
            ProgressBarDim.Visible = True
            ProgressBarDim.Maximum = DataView.Rows.Count
            ProgressBarDim.Step = 1
            DimsProgressBar4.Visible = True
            DimsProgressBar4.Maximum = DataView.Rows.Count
            DimsProgressBar4.Step = 1

            Err = StartRow
            Dim ActConfMgr As ConfigurationManager
            Dim TargetDocName As String, TargetConfName As String, ActiveConfName As String
            Dim swModelDocExt As ModelDocExtension
            Dim swSelMgr As SelectionMgr
            Dim bRet As Boolean
            Dim swFeat As Feature
            Dim swStructMemberFeatData As StructuralMemberFeatureData

            Dim ProfileFile As String
            Dim swGroups As StructuralMemberGroup
            Dim varGroupArr As Object
            Dim swSketchPoint As SketchPoint = Nothing
            ' AxisPoint holds the X, Y and Z text of the weldment locate point. Only a
            ' [WLD.SketchPointXYZ] row fills it, and the value stays for later rows of the same
            ' run.
            Dim AxisPoint(2) As String
            Dim swSketch As String = ""

            Dim swSheetMetalFeatData As SheetMetalFeatureData
            Dim swCustomBendAllowance As CustomBendAllowance

            ' PartChange marks a row handled by a tagged branch (WLD, SM, PTN.SKIP, TOL.EDIT), so
            ' the generic suppress and dimension step below skips it. It is reset for each row,
            ' and its value after the last row also chooses the final message.
            Dim PartChange As Boolean = False
            Dim nRetVal As Boolean

            For i = 0 To DataView.Rows.Count - 1

                '0，只更新一个部件，打开类型选项-关，更新打开的文件不在列表中，会报错。
                '打开类型选项-0
                '1，全部更新-只打开一个文件，Sub文件可以在不用替换文件的情况下更新。
                '激活类型-更新文件时，要根据窗口激活的文件类型更新相应状态的参数。
                Err = "1-" & i
                ' The parameter name is read before any document switching, so the Catch can
                ' report it whatever happens later.
                ThisDimName = DataView.Rows(i).Cells(2).Value

                ' The active document is read again for each row, because earlier rows may have
                ' closed or opened documents.
                swModel = swApp.ActiveDoc
                If swModel Is Nothing Then
                    msgStr = "请先在SOLIDWORKS中打开模型。"
                    msgStr = GetLanguage(msgStr, "MSG001053")
                    MsgBox(msgStr & "-" & Err)
                    Exit Sub
                End If

                ' The name is upper-cased before it is compared with TargetDocName, g_SubFile and
                ' g_AsmFile.
                ThisDocName = GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper()
                '激活Sketch或Feature时SW会自动选择相关联的草图和特征元素，所以要先选择元素才能修改相应尺寸
                swDim = swModel.Parameter(ThisDimName)
                ProgressBarDim.Value = i + 1
                DimsProgressBar4.Value = i + 1
                PartChange = False
                ' Only rows with a value in column 4 are acted on. Empty rows just advance the
                ' progress bars.
                If DataView.Rows(i).Cells(4).Value <> "" Then

                    If Not g_ProdPrt Then '非产品图模式
                        If g_Current = False Then
                            '不选择当前打开的文件

                            Err = "D1-" & i
                            ActConfMgr = swModel.ConfigurationManager
                            ThisEDMID = DataView.Rows(i).Cells(0).Value
                            ' The part of the ID that GetRightStr returns for "." is converted to
                            ' Integer and used as the row index into myTree. A non-numeric part
                            ' throws and ends in the Catch.
                            intProdNo = GetRightStr(ThisEDMID, ".", 1)
                            TargetDocName = myTree(intProdNo, Info_Path)
                            TargetConfName = myTree(intProdNo, Info_Cfg)
                            ActiveConfName = ActConfMgr.ActiveConfiguration.Name

                            If g_AutoClose = True Then
                                Err = "D2-" & i
                                ' With auto close, the active document is rebuilt and closed, and
                                ' the next active one is read. This repeats until its name and
                                ' active configuration match the target, or until it is the sub
                                ' file or the assembly file. If no document is left, the method
                                ' stops with a message.
                                While (ThisDocName <> TargetDocName Or ActiveConfName <> TargetConfName) And ThisDocName <> g_SubFile And ThisDocName <> g_AsmFile
                                    swModel.EditRebuild3()
                                    swApp.CloseDoc(ThisDocName)
                                    swModel = swApp.ActiveDoc
                                    If swModel Is Nothing Then
                                        msgStr = "请先在SOLIDWORKS中打开模型。"
                                        msgStr = GetLanguage(msgStr, "MSG001053")
                                        MsgBox(msgStr & "-" & Err)
                                        Exit Sub
                                    End If
                                    ThisDocName = GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper()
                                    ActiveConfName = swModel.ConfigurationManager.ActiveConfiguration.Name
                                End While
                            Else
                                Err = "D3-" & i
                                ' Without auto close, the user must already have the sub file or
                                ' the assembly file active; otherwise the run is abandoned.
                                If ThisDocName <> g_SubFile And ThisDocName <> g_AsmFile Then
                                    msgStr = "请先关闭无关文件，激活匹配的总成文件窗口。"
                                    msgStr = GetLanguage(msgStr, "MSG001055")
                                    MsgBox(msgStr & "-" & Err)
                                    Exit Sub
                                End If
                                ThisDocName = GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper()
                            End If
                            '当前文件‘总成文件 不是总成，自动更新全部子零件是不成的。一个文件处理完会关闭的。要在打开文件后指定出处理的文件。不只处理当前的总成，但编辑模式应该只能针对当前的文件（所在总成文件）
                            Err = "D4-" & i
                            ' The mode handling only runs when the active name or configuration
                            ' differs from the row's target.
                            If ThisDocName <> TargetDocName Or ActiveConfName <> TargetConfName Then
                                If ThisDocName = g_AsmFile Then
                                    '处理模式
                                    Err = "D5-" & i
                                    ' The component path comes from g_subFullPath. The regex swaps
                                    ' each "<...>\" instance segment for "\", so "A\B<1>\C<2>"
                                    ' becomes "A\B\C<2>". GetLeftStr then cuts at "<", backslashes
                                    ' become "/", and DocNameString gives the final select name.
                                    If ShowSubTree.Checked Then
                                        Dim expression As String
                                        expression = g_subFullPath
                                        expression = Regex.Replace(expression, "<.*?>\\", "\")
                                        expression = GetLeftStr(expression, "<", 1)
                                        g_thisDoc = expression
                                        g_thisDoc = Replace(g_thisDoc, "\", "/")
                                        g_thisDoc = DocNameString(g_thisDoc)
                                        '选择组件不需要使用剪切的零件名。g_subFullPath原本也是从列表中的配置文件全路径整理出来的。按零件名选择，可能但不影响所有同名零件的其他特征。只能按零件全路径选择，并且要根据选择到的零件配置来判断是否正是要处理的特征的配置。要选择配置全路径才能避免目录搜索带来的时间消耗。
                                        swModel.Extension.SelectByID2(g_thisDoc, "COMPONENT", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                                        ' OpenDoc6 gets its document type from the path's
                                        ' extension. SLDPRT opens as a part with the silent
                                        ' option; anything else opens as an assembly, loaded
                                        ' lightweight.
                                        Dim TopName As String = swModel.GetPathName.ToUpper
                                        If GetRightStr2(TopName, ".", 0).ToUpper = "SLDPRT" Then
                                            swModel = swApp.OpenDoc6(TopName, swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_Silent, "", longstatus, longwarnings)
                                        Else
                                            swModel = swApp.OpenDoc6(TopName, swDocumentTypes_e.swDocASSEMBLY, swOpenDocOptions_e.swOpenDocOptions_LoadLightweight, "", longstatus, longwarnings)
                                        End If
                                    End If
                                Else
                                    '处理模式
                                    Err = "D6-" & i
                                    ' When the active document is not the assembly and the sub
                                    ' tree is hidden, it is closed before the target is opened
                                    ' below.
                                    If Not Me.ShowSubTree.Checked Then swApp.CloseDoc(ThisDocName)
                                End If
                            End If
                            ' The target document is brought up when the names differ. In advanced
                            ' mode the component is selected inside the active assembly by its
                            ' Info_Comp path and opened with OpenCompFile. Otherwise the file
                            ' under the S_TempPath folder is opened directly.
                            If ThisDocName <> TargetDocName Then
                                Err = "D7-" & i
                                Dim SelName As String
                                SelName = S_TempPath.Text & "\" & myTree(intProdNo, Info_Path)
                                If g_AdvMode Then
                                    SelName = GetLeftStr(myTree(intProdNo, Info_Comp), "<", 1)
                                    SelName = Replace(SelName, "\", "/")
                                    SelName = DocNameString(SelName)
                                    '选择组件不需要使用剪切的零件名。g_subFullPath原本也是从列表中的配置文件全路径整理出来的。按零件名选择，可能但不影响所有同名零件的其他特征。只能按零件全路径选择，并且要根据选择到的零件配置来判断是否正是要处理的特征的配置。要选择配置全路径才能避免目录搜索带来的时间消耗。
                                    swModel.Extension.SelectByID2(SelName, "COMPONENT", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)

                                    ' OpenCompFile is called late-bound through CObj. The document
                                    ' it opens becomes active and is picked up as swModel on the
                                    ' next line.
                                    CObj(swModel).OpenCompFile()
                                    swModel = swApp.ActiveDoc
                                Else
                                    ' Dir returns an empty string for a missing file. The
                                    ' localized message then has $##$ replaced with the path, and
                                    ' the run stops.
                                    If Dir(SelName, 0) = "" Then
                                        msgStr = "请检查SOLIDWORKS文件【" & SelName & "】是否存在。"
                                        msgStr = GetLanguage(msgStr, "MSG001012")
                                        msgStr = Replace(msgStr, "$##$", SelName)
                                        MsgBox(msgStr & "-" & Err)
                                        Exit Sub

                                    End If
                                    If GetRightStr2(SelName, ".", 0).ToUpper = "SLDPRT" Then
                                        swModel = swApp.OpenDoc6(SelName, swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_Silent, "", longstatus, longwarnings)
                                    Else
                                        swModel = swApp.OpenDoc6(SelName, swDocumentTypes_e.swDocASSEMBLY, swOpenDocOptions_e.swOpenDocOptions_LoadLightweight, "", longstatus, longwarnings)
                                    End If

                                End If

                            End If

                        End If
                    Else
                        '产品图模式
                        Err = "N-" & i
                        '不选择当前打开的文件
                        ActConfMgr = swModel.ConfigurationManager
                        ' In product mode the target is always tree row 0, and no document is
                        ' closed or opened for the row.
                        TargetDocName = myTree(0, Info_Path)
                        TargetConfName = myTree(0, Info_Cfg)
                        ActiveConfName = ActConfMgr.ActiveConfiguration.Name

                    End If

                    '焊件

                    If G_RegEdition(2) And Strings.Left(DataView.Rows(i).Cells(1).Value, 5) = "[WLD." Then
                        '焊件关键属性
                        Err = "W-" & i
                        PartChange = True
                        g_WeldProfilePath = S_WeldProfile.Text
                        ' The profile folder comes from the S_WeldProfile text box. If that is
                        ' empty, it is read from the SOLIDWORKS registry key for g_MainVersion,
                        ' and if that is empty too, the run stops.
                        If g_WeldProfilePath = "" Then
                            GetSWVersion()
                            g_WeldProfilePath = "Software\SolidWorks\SolidWorks " & g_MainVersion & "\ExtReferences"
                            g_WeldProfilePath = GetRegKeyValue(g_WeldProfilePath, "Weldment Profile Folders")
                            If g_WeldProfilePath = "" Then
                                msgStr = "请正确设置焊件轮廓路径，再重新点击选型按钮。"
                                msgStr = GetLanguage(msgStr, "MSG001010")
                                MsgBox(msgStr & "-" & Err)
                                Exit Sub
                            End If
                        End If

                        swModelDocExt = swModel.Extension
                        swSelMgr = swModel.SelectionManager
                        ' The structural member feature is selected by the name in column 2 and
                        ' its definition fetched. AccessSelections must come before the property
                        ' changes so that ModifyDefinition can commit them at 298.
                        bRet = swModelDocExt.SelectByID2(DataView.Rows(i).Cells(2).Value, "BODYFEATURE", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)

                        swFeat = swSelMgr.GetSelectedObject6(1, -1)

                        swStructMemberFeatData = swFeat.GetDefinition

                        swStructMemberFeatData.AccessSelections(swModel, Nothing)

                        'Get the structural member groups of the weldment FeatureData
                        varGroupArr = swStructMemberFeatData.Groups
                        ' The loop runs over index 0 only, so only the first structural member
                        ' group is edited.
                        For j1 = 0 To 0
                            swGroups = varGroupArr(j1)
                            ' Each tag has an English and a Chinese spelling that act the same.
                            Select Case DataView.Rows(i).Cells(1).Value
                                Case "[WLD.Profile]", "[WLD.轮廓文件]"
                                    ProfileFile = DataView.Rows(i).Cells(4).Value
                                    ' InStr returns a position, so any match counts as True; only
                                    ' then is ProfileFile passed to ShowConfiguration2.
                                    If InStr(DataView.Rows(i).Cells(2).Value, " 尚未实现 Not yet realized- configured ") Then
                                        swModel.ShowConfiguration2(ProfileFile)
                                    Else
                                        ' ".sldlfp" is appended when the extension differs, so
                                        ' "tube 20" becomes "tube 20.sldlfp". A missing file only
                                        ' shows a message, and ModifyDefinition below still runs.
                                        If GetRightStr2(ProfileFile, ".", 0).ToLower <> "sldlfp" Then ProfileFile = ProfileFile & ".sldlfp"
                                        If Dir(g_WeldProfilePath & "\" & ProfileFile) <> "" Then
                                            swStructMemberFeatData.WeldmentProfilePath = g_WeldProfilePath & "\" & ProfileFile
                                        Else
                                            MsgBox("焊件轮廓路径【" & g_WeldProfilePath & "\" & ProfileFile & "】错误。")
                                        End If
                                    End If

                                Case "[WLD.AppCornerTreatment]", "[WLD.启用边角处理]"
                                    swGroups.ApplyCornerTreatment = DataView.Rows(i).Cells(4).Value
                                Case "[WLD.CornerType123]", "[WLD.边角处理类型123]"
                                    swGroups.CornerTreatmentType = DataView.Rows(i).Cells(4).Value
                                Case "[WLD.GapWithinGroup]", "[WLD.剪裁间隙]"
                                    swGroups.GapWithinGroup = DataView.Rows(i).Cells(4).Value
                                Case "[WLD.GapForOtherGroups]", "[WLD.组间剪裁间隙]"
                                    swGroups.GapForOtherGroups = DataView.Rows(i).Cells(4).Value
                                Case "[WLD.MirrorProfile]", "[WLD.镜像轮廓]"
                                    swGroups.MirrorProfile = DataView.Rows(i).Cells(4).Value
                                Case "[WLD.MirrorAxis12]", "[WLD.镜像轮廓轴12]"
                                    swGroups.MirrorProfileAxis = DataView.Rows(i).Cells(4).Value
                                Case "[WLD.Angle]", "[WLD.轮廓旋转角度]"                    '无效
                                    ' Degrees become radians; for example, 90 gives 90 / 180 * π ≈
                                    ' 1.5708.
                                    swGroups.Angle = Val(DataView.Rows(i).Cells(4).Value) / 180 * Math.PI
                                Case "[WLD.AlignmentVector]", "[WLD.对齐向量]"              '无效
                                    swGroups.AlignmentVector = DataView.Rows(i).Cells(4).Value
                                Case "[WLD.AlignAxis12]", "[WLD.对齐轴12]"                  '无效
                                    swGroups.AlignAxis = DataView.Rows(i).Cells(4).Value
                                Case "[WLD.SketchPointXYZ]", "[WLD.轮廓轴点XYZ]"
                                    ' Split needs three comma-separated parts. Fewer parts make
                                    ' AxisPoint(2) fail at 293, which ends in the Catch.
                                    AxisPoint = Split(DataView.Rows(i).Cells(4).Value, ",")
                            End Select
                            ' This runs after every WLD tag, not only the point tag. It selects
                            ' the "Point9999" sketch point at AxisPoint divided by g_Unit in the
                            ' sketch that GetSketchName finds among the feature's parents.
                            swSketch = GetSketchName(swFeat.GetParents())
                            swModel.Extension.SelectByID2("Point9999@" & swSketch, "EXTSKETCHPOINT", AxisPoint(0) / g_Unit, AxisPoint(1) / g_Unit, AxisPoint(2) / g_Unit, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                            ' When nothing was selected, the group's locate point is left as it
                            ' was.
                            swSketchPoint = swSelMgr.GetSelectedObject6(1, 0)
                            If Not swSketchPoint Is Nothing Then
                                swGroups.LocateProfilePoint = swSketchPoint
                            End If
                            bRet = swFeat.ModifyDefinition(swStructMemberFeatData, swModel, Nothing)
                        Next

                        ' intValueNo counts changed values. Each tagged row counts once.
                        intValueNo = intValueNo + 1
                        '钣金操作
                    ElseIf G_RegEdition(2) And Strings.Left(DataView.Rows(i).Cells(1).Value, 3) = "[SM" Then
                        '钣金属性
                        Err = "S-" & i
                        ' The "[SM" prefix covers both SMD tags and SMO tags. The SMO cases differ
                        ' only in first calling SetOverrideDefaultParameter2.
                        PartChange = True
                        Dim swBaseFeature As SolidWorks.Interop.sldworks.Component = Nothing
                        swModelDocExt = swModel.Extension
                        swSelMgr = swModel.SelectionManager
                        bRet = swModelDocExt.SelectByID2(DataView.Rows(i).Cells(2).Value, "BODYFEATURE", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                        swFeat = swSelMgr.GetSelectedObject6(1, -1)
                        swSheetMetalFeatData = swFeat.GetDefinition
                        ' The bend allowance object is fetched, changed and written back at 378
                        ' for every sheet metal row, even when only a feature field changed.
                        swCustomBendAllowance = swSheetMetalFeatData.GetCustomBendAllowance()
                        Select Case DataView.Rows(i).Cells(1).Value
                            ' Gauge table rows change nothing, yet they still reach
                            ' ModifyDefinition and are counted.
                            Case "[SMD.GaugeTable]", "[SMD.-1.GaugeTable]", "[SMD.规格表]", "[SMD.-1.规格表]"
                                '按索引，有可能会涉及对默认值的修改。
                            Case "[SMD.GaugeTableName]", "[SMD.规格表名]"   '没用，不更新默认值
                                swSheetMetalFeatData.SetUseGaugeTable(True, DataView.Rows(i).Cells(4).Value)
                            Case "[SMD.BendRadius]", "[SMD.折弯半径]"           '修改默认值，同时修改当前钣金件数值
                                ' Lengths are divided by g_Unit before being assigned; if g_Unit
                                ' were 1000, an input of 2 would become 0.002.
                                swSheetMetalFeatData.BendRadius = DataView.Rows(i).Cells(4).Value / g_Unit
                            Case "[SMD.Thickness]", "[SMD.厚度]"                   '修改默认值，同时修改当前钣金件数值·
                                swSheetMetalFeatData.Thickness = DataView.Rows(i).Cells(4).Value / g_Unit

                            Case "[SMD.BendParaType]", "[SMD.折弯参数类型]"      '改默认值
                                swCustomBendAllowance.Type = DataView.Rows(i).Cells(4).Value
                                ' The type is set first, then SetBendAllowance receives the type
                                ' from column 4 and the matching value from column 5.
                                SetBendAllowance(swCustomBendAllowance, DataView.Rows(i).Cells(4).Value, DataView.Rows(i).Cells(5).Value)
                            Case "[SMD.1.BendTableFile]", "[SMD.1.折弯系数表]"    '不改默认值
                                swCustomBendAllowance.BendTableFile = DataView.Rows(i).Cells(4).Value
                            Case "[SMD.2.KFactor]", "[SMD.2.K因子]"            '不改默认值
                                swCustomBendAllowance.KFactor = DataView.Rows(i).Cells(4).Value
                            Case "[SMD.3.BendAllowance]", "[SMD.3.折弯系数]"   '不改默认值
                                swCustomBendAllowance.BendAllowance = DataView.Rows(i).Cells(4).Value / g_Unit
                            Case "[SMD.4.BendDeduction]", "[SMD.4.折弯扣除]"   '不改默认值
                                swCustomBendAllowance.BendDeduction = DataView.Rows(i).Cells(4).Value / g_Unit
                            Case "[SMD.5.BendCalculation]", "[SMD.5.折弯计算表]"   '不改默认值
                                swCustomBendAllowance.BendTableFile = DataView.Rows(i).Cells(4).Value
                            Case "[SMD.AutoReliefType]", "[SMD.释放槽类型]"         '修改默认值
                                swSheetMetalFeatData.AutoReliefType = DataView.Rows(i).Cells(4).Value
                                'reserve for release
                            Case "[SMD.1.Rectangular]", "[SMD.3.Obround]", "[SMD.1.矩形]", "[SMD.3.矩圆形]"  '修改当前钣金件数值，未拉回参数栏。
                                ' The single value in column 4 is assigned to both UseAutoRelief
                                ' and ReliefRatio.
                                swSheetMetalFeatData.UseAutoRelief = DataView.Rows(i).Cells(4).Value
                                swSheetMetalFeatData.ReliefRatio = DataView.Rows(i).Cells(4).Value
                            Case "[SMO.BendRadius]", "[SMO.折弯半径]"
                                ' The SMO group passes index 0 before radius and thickness, 1
                                ' before bend allowance fields and 2 before relief fields. The
                                ' call is made late-bound through CObj.
                                CObj(swSheetMetalFeatData).SetOverrideDefaultParameter2(0, True)
                                swSheetMetalFeatData.BendRadius = DataView.Rows(i).Cells(4).Value / g_Unit
                            Case "[SMO.Thickness]", "[SMO.厚度]"
                                CObj(swSheetMetalFeatData).SetOverrideDefaultParameter2(0, True)
                                swSheetMetalFeatData.Thickness = DataView.Rows(i).Cells(4).Value / g_Unit

                            Case "[SMO.BendParaType]", "[SMO.折弯参数类型]"
                                CObj(swSheetMetalFeatData).SetOverrideDefaultParameter2(1, True)
                                swCustomBendAllowance.Type = DataView.Rows(i).Cells(4).Value
                                SetBendAllowance(swCustomBendAllowance, DataView.Rows(i).Cells(4).Value, DataView.Rows(i).Cells(5).Value)
                            Case "[SMO.1.BendTableFile]", "[SMO.1.折弯系数表]"
                                CObj(swSheetMetalFeatData).SetOverrideDefaultParameter2(1, True)
                                swCustomBendAllowance.BendTableFile = DataView.Rows(i).Cells(4).Value
                            Case "[SMO.2.KFactor]", "[SMO.2.K因子]"
                                CObj(swSheetMetalFeatData).SetOverrideDefaultParameter2(1, True)
                                swCustomBendAllowance.KFactor = DataView.Rows(i).Cells(4).Value
                            Case "[SMO.3.BendAllowance]", "[SMO.3.折弯系数]"
                                CObj(swSheetMetalFeatData).SetOverrideDefaultParameter2(1, True)
                                swCustomBendAllowance.BendAllowance = DataView.Rows(i).Cells(4).Value / g_Unit
                            Case "[SMO.4.BendDeduction]", "[SMO.4.折弯扣除]"
                                CObj(swSheetMetalFeatData).SetOverrideDefaultParameter2(1, True)
                                swCustomBendAllowance.BendDeduction = DataView.Rows(i).Cells(4).Value / g_Unit
                            Case "[SMO.5.BendCalculation]", "[SMO.5.折弯计算表]"
                                CObj(swSheetMetalFeatData).SetOverrideDefaultParameter2(1, True)
                                swCustomBendAllowance.BendTableFile = DataView.Rows(i).Cells(4).Value
                            Case "[SMO.AutoReliefType]", "[SMO.释放槽类型]"
                                CObj(swSheetMetalFeatData).SetOverrideDefaultParameter2(2, True)
                                swSheetMetalFeatData.AutoReliefType = DataView.Rows(i).Cells(4).Value
                            Case "[SMO.1.Rectangular]", "[SMO.3.Obround]", "[SMO.1.矩形]", "[SMO.3.矩圆形]"
                                CObj(swSheetMetalFeatData).SetOverrideDefaultParameter2(2, True)
                                swSheetMetalFeatData.UseAutoRelief = DataView.Rows(i).Cells(4).Value
                                swSheetMetalFeatData.ReliefRatio = DataView.Rows(i).Cells(4).Value
                        End Select
                        swSheetMetalFeatData.SetCustomBendAllowance(swCustomBendAllowance)

                        ' swBaseFeature stays Nothing, so no component is passed to
                        ' ModifyDefinition.
                        bRet = swFeat.ModifyDefinition(swSheetMetalFeatData, swModel, swBaseFeature)

                        intValueNo = intValueNo + 1
                    ElseIf G_RegEdition(2) And DataView.Rows(i).Cells(1).Value = "[PTN.SKIP]" Then
                        '1、添加零件编号，选中要跳过的零件编号。
                        Err = "P-" & i
                        PartChange = True
                        'C@##Pattern2(1065).1
                        Dim TopName As String = PublicVariables.GetRightStr(DataView.Rows(i).Cells(2).Value, "@", 0)
                        Dim SkipStr As String() = Split(DataView.Rows(i).Cells(4).Value, ",")
                        Dim skipInt As Integer() = New Integer(UBound(SkipStr)) {}
                        For skip As Integer = 0 To UBound(SkipStr)
                            skipInt(skip) = Val(SkipStr(skip)) - 1
                        Next
                        ' Pattern-skip rows set PartChange but do not raise intValueNo. A run of
                        ' only such rows ends with the short completion message.
                        SkippedPatternItem(TopName, skipInt)
                        '尺寸公差
                    ElseIf G_RegEdition(2) And DataView.Rows(i).Cells(1).Value = "[TOL.EDIT]" Then
                        '上下差
                        Err = "T-" & i
                        PartChange = True
                        ' The value takes the form "nominal(upper/lower)". TolerArr(0) is the
                        ' nominal. The text between the brackets is split at "/", and each part is
                        ' divided by g_Unit.
                        Dim TolStr As String = DataView.Rows(i).Cells(4).Value
                        Dim TolerArr As String() = New String(2) {}
                        If InStr(TolStr, "(") Then
                            TolerArr(0) = Val(GetLeftStr(TolStr, "(", 0))
                        Else
                            TolerArr(0) = Val(TolStr)
                        End If
                        TolStr = GetStrIn2Sign(TolStr, "(", ")")
                        '公差
                        If InStr(TolStr, "/") Then
                            TolerArr(1) = Val(GetLeftStr(TolStr, "/", 0)) / g_Unit
                            TolerArr(2) = Val(GetRightStr(TolStr, "/", 0)) / g_Unit
                        End If

                        ' Only a positive nominal is applied. Val stops at "(", so
                        ' Val("10(+0.1/-0.05)") sets the dimension to 10. The dimension is then
                        ' selected by name so that EditDimensionProperties2 can apply the two
                        ' limits.
                        If TolerArr(0) > 0 Then
                            swDim = swModel.Parameter(ThisDimName)
                            swDim.Value = Val(DataView.Rows(i).Cells(4).Value)
                            bRet = swModel.Extension.SelectByID2(DataView.Rows(i).Cells(2).Value, "DIMENSION", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                            bRet = swModel.EditDimensionProperties2(2, TolerArr(1), TolerArr(2), "", "", False, 4, 4, True, 12, 12, "", "", True, "", "", False)
                            intValueNo = intValueNo + 1
                        End If
                    End If
                End If
                '其他尺寸的参数设置
                If DataView.Rows(i).Cells(4).Value <> "" And (Not PartChange) Then
                    ' Name and dimension are fetched again because the active document may have
                    ' changed for this row.
                    ThisDocName = GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper()

                    swDim = swModel.Parameter(ThisDimName)

                    nRetVal = False
                    Dim TopName As String = DataView.Rows(i).Cells(2).Value
                    TopName = GetRightStr(TopName, "@", 0)
                    ' "S" in any case means suppress. Each entry of g_swSelectType is tried from
                    ' index 0 until one selection succeeds, and that success is counted.
                    ' EditSuppress2 runs even when no type matched.
                    If DataView.Rows(i).Cells(4).Value.ToUpper = "S" Then
                        Err = "S-" & i
                        '1、压缩，选中要压缩的名称，选择状态栏中可能的状态类型为压缩状态。
                        bRet = swModel.Extension.SelectByID2((TopName), "", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                        For j As Integer = 0 To UBound(g_swSelectType)
                            '使用默认是特征类型压缩
                            bRet = swModel.Extension.SelectByID2((TopName), g_swSelectType(j), 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                            If bRet Then
                                intSuppressNo = intSuppressNo + 1
                                Exit For
                            End If
                        Next
                        swModel.EditSuppress2()
                        nRetVal = True
                    End If

                    ' A [SPR] row without "S" is unsuppressed. The type loop starts at index 1,
                    ' and unsuppressing here does not raise intSuppressNo.
                    If DataView.Rows(i).Cells(1).Value.ToUpper = "[SPR]" Then
                        If DataView.Rows(i).Cells(4).Value.ToUpper <> "S" Then
                            '2、解除压缩，选择名称，选择状态栏中可能的状态类型为解除压缩状态。
                            bRet = swModel.Extension.SelectByID2((TopName), "", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                            For j As Integer = 1 To UBound(g_swSelectType)
                                '解除压缩选择时不用类型选择
                                bRet = swModel.Extension.SelectByID2((TopName), g_swSelectType(j), 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                                If bRet Then
                                    Exit For
                                End If
                            Next
                            swModel.EditUnsuppress2()
                            nRetVal = True

                        End If
                    End If

                    ' A [PTN.SPR] row suppresses the pattern feature for "1" or "S" and
                    ' unsuppresses it for any other value, counting both. For "S" the block at 432
                    ' has already run as well.
                    If DataView.Rows(i).Cells(1).Value.ToUpper = "[PTN.SPR]" Then
                        If DataView.Rows(i).Cells(4).Value.ToUpper = "1" Or DataView.Rows(i).Cells(4).Value.ToUpper = "S" Then
                            '3、压缩阵列所有实例，选择名称，选择状态栏中可能的状态类型为阵列特征类型。
                            Err = "PS-" & i
                            bRet = swModel.Extension.SelectByID2((TopName), "BODYFEATURE", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                            If bRet Then
                                swModel.EditSuppress2()
                                intSuppressNo = intSuppressNo + 1
                                nRetVal = True
                            End If
                        Else
                            Err = "PU-" & i
                            '4、解除压缩阵列所有实例，选择名称，选择状态栏中可能的状态类型为阵列特征类型。
                            bRet = swModel.Extension.SelectByID2((TopName), "BODYFEATURE", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                            If bRet Then
                                swModel.EditUnsuppress2()
                                intSuppressNo = intSuppressNo + 1
                                ' Because nRetVal stays False after an unsuppress, the row also
                                ' reaches the dimension assignment at 500; a value of "0" then
                                ' sets swDim to 0.
                                nRetVal = False
                            End If
                        End If

                    ElseIf DataView.Rows(i).Cells(4).Value.ToUpper = "1" Then
                        Err = "P-" & i
                        'PatternN.1 则在该阵列特征上操作。S只是阵列特征的一种操作类型。而套件，如果不PatternN.S则不压缩其他零件，套件。
                        If InStr(TopName.ToUpper, "PATTERN") Or InStr(TopName.ToUpper, "阵列") Then
                            bRet = swModel.Extension.SelectByID2(TopName, "BODYFEATURE", 0, 0, 0, False, 0, Nothing, swSelectOption_e.swSelectOptionDefault)
                            If bRet Then
                                swModel.EditSuppress2()
                                intSuppressNo = intSuppressNo + 1
                                nRetVal = True
                            End If
                        End If

                    End If

                    ' With no suppress action taken, column 4 is written through Val, so "25.4mm"
                    ' gives 25.4 and "abc" gives 0. If Parameter found nothing, the assignment
                    ' throws, and the Catch names the row.
                    If Not nRetVal Then
                        swDim.Value = Val(DataView.Rows(i).Cells(4).Value)
                        intValueNo = intValueNo + 1
                    End If

                End If
            Next

            ' The last row's label is kept after the new prefix, so a failure here still shows
            ' where the loop ended.
            Err = "2--" & Err
            ' After the loop, auto close closes documents until the sub file or the assembly file
            ' is active. Unlike the per-row loop, the configuration is not compared here.
            If Not g_ProdPrt Then
                If g_Current = False Then
                    ThisDocName = GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper()
                    If g_AutoClose Then
                        While ThisDocName <> g_SubFile And ThisDocName <> g_AsmFile
                            swModel.EditRebuild3()
                            swApp.CloseDoc(ThisDocName)
                            swModel = swApp.ActiveDoc
                            If swModel Is Nothing Then
                                msgStr = "请先在SOLIDWORKS中打开模型。" & Err
                                msgStr = GetLanguage(msgStr, "MSG001053")
                                MsgBox(msgStr & "-" & Err)
                                Exit Sub
                            End If
                            ThisDocName = GetRightStr2(swModel.GetPathName(), "\", 0).ToUpper()
                        End While
                    End If
                End If
            End If
            ProgressBarDim.Visible = False
            DimsProgressBar4.Visible = False

            Err = "3--" & Err
            ' The final rebuild acts on whichever document is active after the closing loop.
            swModel = swApp.ActiveDoc
            swModel.EditRebuild3()
            If swModel Is Nothing Then
                MsgBox("更新模型尺寸时，模型关闭，导致出错-" & Err)
            End If
            ' The count message fills $#1#$ and $#2#$ in the localized text. When no value was
            ' counted, the short message depends only on the last row's PartChange, and otherwise
            ' nothing is shown.
            If Not silence Then
                If intValueNo > 0 Then
                    msgStr = "修改了【" & intValueNo & "】个参数值。" & vbCrLf & "压缩了【" & intSuppressNo & "】个草图/特征。"
                    msgStr = GetLanguage(msgStr, "MSG001058")
                    msgStr = Replace(msgStr, "$#1#$", intValueNo)
                    msgStr = Replace(msgStr, "$#2#$", intSuppressNo)
                    MsgBox(msgStr)
                ElseIf PartChange Then
                    msgStr = "指定特征参数修改完毕。"
                    MsgBox(msgStr)
                End If
            End If

        Catch ex As Exception
            ' The bars are hidden, and the message puts the exception text first, followed by the
            ' localized ID, document and parameter placeholders and the Err step label.
            ProgressBarDim.Visible = False
            DimsProgressBar4.Visible = False

            msgStr = "标号【" & ThisEDMID & "】的文件【" & ThisDocName & "】参数值更新时出错，" & vbCrLf & "可能参数名【" & ThisDimName & "】定义有误。" & vbCrLf & "Err: SetAllDimValue"
            msgStr = GetLanguage(msgStr, "ERR001001")
            msgStr = Replace(msgStr, "$#1#$", ThisEDMID)
            msgStr = Replace(msgStr, "$#2#$", ThisDocName)
            msgStr = Replace(msgStr, "$#3#$", ThisDimName)
            MsgBox(ex.Message & vbCrLf & msgStr & " - " & Err)
        End Try

    End Sub

#End Region

End Class
