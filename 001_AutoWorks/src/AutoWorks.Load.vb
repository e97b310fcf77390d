Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swdocumentmgr

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "启动"

    '保存在SK_Settings中的设置项，与SaveSettings中的名称一致
    Private Const g_OptionNames As String = "S_ComName,S_Language,S_Number,S_Name,S_Type,S_TypeVale,S_NoDim,S_YesDim,S_ToolboxType,S_NotGetDim,S_NotDrivenDim,S_GetAllDim,S_Suppress,S_SuppressTree,S_Digits,S_Sheet,S_RowStart,S_ParaRow,S_ParaCol,S_DataStart,S_SheetPara,S_MergeSameCfg,S_ReplacePart,S_TreeCount,S_DimCount,S_DelSuppress,S_RenameRule,S_ProdPath,S_ModlibPath,S_TempPath,S_PackLib,S_AutoOpenSW,S_HideWin,S_Preview,S_LockSettings,S_NotUpdPropty,S_PrgPath,S_BomName,S_AsmRefCfg,S_CS,S_Plane,S_Axis,S_Point,S_PrjPath,S_NotUpdDrw,S_WeldMemberFeat,S_SheetMetalFeat,S_Unit,S_TreeFromPara,S_RenameNewDim,S_Material,S_MatPath,S_DefaultMat,S_WeldProfile,S_ConfigDimModify,S_BatchCoding,S_SWVersion,BC_NewCodFile,S_TestMode,S_ReadExcelFirst,S_SaveEach,S_CheckReplace,S_RebuildPrj,S_ExcelPath"

    ''' <summary>
    ''' Loading runs in stages, and each stage first sets Err to a label so that the catch block can
    ''' report which stage failed. Any exception skips all later stages, including the SOLIDWORKS
    ''' connection and the window reset.
    ''' </summary>
    Private Sub AutoWorks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Err = "Option"
            AlterTableName()
            '读取设置信息
            For Each sName As String In Split(g_OptionNames, ",")
                ' Controls.Find searches nested controls as well. Taking element (0) assumes a
                ' control exists for every name in g_OptionNames; a missing name throws, and
                ' loading stops in the "Option" stage.
                Dim ctrl As Control = Me.Controls.Find(sName, True)(0)
                ' Checkboxes are restored through CheckState. Every other control is restored
                ' through its Text.
                If TypeOf ctrl Is CheckBox Then
                    GetOption(sName, CType(ctrl, CheckBox).CheckState)
                Else
                    GetOption(sName, ctrl.Text)
                End If
            Next
            '建立数据表，并写入未保存过的设置
            SaveSettings(False)
            SetProdPath()
            GetUnitSys()

            Err = "Language"
            LoadLanguage()
            ' Language runs after the saved options are restored. SetLanguage leaves text boxes
            ' and combo boxes alone, so the restored values in them are not overwritten.
            SetLanguage()
            FunctionalModule()
            If S_LockSettings.Checked Then LockSettings()

            Err = "Product"
            ' Companies come back newest first, because the query orders by rowid descending.
            Dim dt As DataTable = QuerySQLite("Select Company From SK_ProductKey ORDER BY rowid DESC", "")
            S_ComName.Items.Clear()
            ' When registered, the list holds every company except the G_EX_SK entry, and
            ' G_ComProd takes the combo text restored from the settings. Otherwise G_ComProd is
            ' G_EX_SK, and the product tables are read for that entry.
            If G_RegOK Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    If dt.Rows(i).Item(0) <> G_EX_SK Then S_ComName.Items.Add(dt.Rows(i).Item(0))
                Next
                G_ComProd = S_ComName.Text
            Else
                S_ComName.Items.Add("MelvoVia免费体验版")
                S_ComName.Text = "MelvoVia免费体验版"
                G_ComProd = G_EX_SK
            End If
            RegComName.Text = S_ComName.Text
            ' ShowProdData filters by G_ComProd, so it must come after G_ComProd is set above.
            ShowProdData()
            GetProdKey()
            swSelectTypeList()
            If ComboBoxProd1.Items.Count <> 0 Then ComboBoxProd1.SelectedIndex = 0

            ' These arrays copy the three combo item lists as they stand once loading and language
            ' setup are done.
            g_ComboBoxAsmList = ComboBoxAsm.Items.Cast(Of String).ToArray()
            g_ComboBoxGetData = ComboBoxGetData.Items.Cast(Of String).ToArray()
            g_ComboBoxSetData = ComboBoxSetData.Items.Cast(Of String).ToArray()

            Err = "Register"
            btnGetID_Click(Nothing, Nothing)
            TextAbout.Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString & vbCrLf & G_MainPage

            Err = "SolidWorks"
            DM_sLicenseKey()
            g_dmClassFact = New SwDMClassFactory
            ' DM_sLicenseKey is called just before sLicenseKey is passed here to create the
            ' Document Manager, which the packing code later needs.
            g_dmDocMgr = g_dmClassFact.GetApplication(sLicenseKey)
            If S_AutoOpenSW.Checked Then
                ConnectSldWorks(True)
                ' The version is read only when the connection actually produced swApp.
                If swApp IsNot Nothing Then GetSWVersion()
            End If
            ResetMeWin()
            ShowLogoPic(System.Windows.Forms.Application.StartupPath & "\Logo.png")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: AutoWorks_Load-" & Err)
        End Try
    End Sub

    '按控件名称（语言ID）设定窗体语言
    Private Sub SetLanguage(Optional ByVal parent As Control = Nothing)
        ' Recursion starts from the form and reaches every nested container.
        If parent Is Nothing Then parent = Me
        For Each ctrl As Control In parent.Controls
            ' The current text and the control name are passed to GetLanguage. Text boxes and
            ' combo boxes are skipped because their text holds user values.
            If Not (TypeOf ctrl Is TextBoxBase Or TypeOf ctrl Is ComboBox) Then ctrl.Text = GetLanguage(ctrl.Text, ctrl.Name)
            If TypeOf ctrl Is DataGridView Then
                For Each col As DataGridViewColumn In CType(ctrl, DataGridView).Columns
                    col.HeaderText = GetLanguage(col.HeaderText, col.Name)
                Next
            End If
            ' Context menus are not in Controls, so their items are translated separately.
            If ctrl.ContextMenuStrip IsNot Nothing Then SetMenuLanguage(ctrl.ContextMenuStrip.Items)
            SetLanguage(ctrl)
        Next
    End Sub

    Private Sub SetMenuLanguage(ByVal items As ToolStripItemCollection)
        For Each item As ToolStripItem In items
            item.Text = GetLanguage(item.Text, item.Name)
            ' Drop-down items are handled recursively, so nested submenus at any depth are
            ' translated.
            If TypeOf item Is ToolStripMenuItem Then SetMenuLanguage(CType(item, ToolStripMenuItem).DropDownItems)
        Next
    End Sub

    '读取当前公司的产品分类：系列、类型、型号
    Private Sub ShowProdData()
        Try
            ' All three tables are read for the company in G_ComProd.
            g_Prod1 = GetProdTable("SK_Product1")
            g_Prod2 = GetProdTable("SK_Product2")
            g_Prod3 = GetProdTable("SK_ProductType")
            ComboBoxProd1.Items.Clear()
            ' With no series rows the combo stays empty, but g_Prod2 and g_Prod3 are already
            ' assigned.
            If g_Prod1 Is Nothing Then Exit Sub
            For i As Integer = 0 To UBound(g_Prod1)
                ' Column 1 is shown here, which is the name still including its 【】 keywords.
                ComboBoxProd1.Items.Add(g_Prod1(i, 1))
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: ShowProdData")
        End Try
    End Sub

    ''' <summary>
    ''' One row per product: the table's columns without Company, then the keywords in 【】 as
    ''' ";A;B;", the name without them (its [Name=value] parameters) and the score column.
    ''' </summary>
    Private Function GetProdTable(ByVal TableName As String) As String(,)
        ' The table name is joined into the SQL text, while the company goes in as parameter @p0.
        Dim dt As DataTable = QuerySQLite("Select * From " & TableName & " Where Company = @p0 ORDER BY rowid", "", G_ComProd)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        ' n is the column count minus one. Only columns 0 to n-1 are copied, and slots n to n+2
        ' are filled in afterwards. For example, with 5 columns: n=4, columns 0–3 are copied,
        ' keywords go to 4, the cleaned name to 5 and the score to 6.
        Dim n As Integer = dt.Columns.Count - 1
        Dim prod(dt.Rows.Count - 1, n + 2) As String
        For i As Integer = 0 To dt.Rows.Count - 1
            For j As Integer = 0 To n - 1
                prod(i, j) = dt.Rows(i).Item(j).ToString
            Next
            Dim keys As String = GetStrIn2Sign(prod(i, 1), "【", "】")
            ' A name "Pump【A；B】" gives keys "A；B", stored as ";A;B;". The surrounding semicolons
            ' let each keyword be matched as ";A;".
            prod(i, n) = ";" & Replace(keys, "；", ";") & ";"
            ' The same example yields "Pump".
            prod(i, n + 1) = Replace(prod(i, 1), "【" & keys & "】", "")
            prod(i, n + 2) = 0
        Next
        Return prod
    End Function

    '压缩/解除压缩时依次尝试的选择类型
    Private Sub swSelectTypeList()
        ' The types are tried in this order.
        g_swSelectType = Split("BODYFEATURE,COMPONENT,SKETCH,REFPLANE,REFAXIS,DATUMPOINT,COORDSYS,MATE,FTRFOLDER", ",")
    End Sub

#End Region

End Class
