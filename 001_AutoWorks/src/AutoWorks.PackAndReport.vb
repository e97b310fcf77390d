Imports SolidWorks.Interop.swdocumentmgr

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "打包项目及报表"

    '命名规则：打开打包设置窗口，取消时清除勾选
    Private Sub CheckBoxPack_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPack.CheckedChanged
        ' The handler only acts when the box becomes checked. The dialog is modal, so
        ' G_PackSettings is read after it closes and decides whether the check stays.
        If Not CheckBoxPack.Checked Then Exit Sub
        Dim frmPack As New PackSettings
        frmPack.ShowDialog()
        If Not G_PackSettings Then CheckBoxPack.Checked = False
    End Sub

    Private Sub btnPackPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPackPath.Click
        ' Browsing starts at the path already entered.
        If txtPackPath.Text <> "" Then FolderBrowserDialog.SelectedPath = txtPackPath.Text
        If FolderBrowserDialog.ShowDialog() = DialogResult.OK Then txtPackPath.Text = FolderBrowserDialog.SelectedPath
    End Sub

    '当前产品的总装配体：完成选型后位于临时目录中；未选型时提示并返回空
    Private Function GetProdAsm() As String
        GetProdAsm = ""
        ' The path is built from the temp folder plus the part of column 3 of the selected
        ' g_Prod23 row that GetRightStr2 splits off at "\".
        If ComboBoxProd3.Text <> "" And g_Prod23 IsNot Nothing Then GetProdAsm = GetTempPath() & "\" & GetRightStr2(g_Prod23(GetProdIndex(), 3), "\", 0)
        ' Dir returns "" for a missing file. So "no selection" and "file not in temp folder" both
        ' show the message, and the function returns "".
        If GetProdAsm = "" OrElse Dir(GetProdAsm) = "" Then
            msgStr = "请先完成选型。"
            msgStr = GetLanguage(msgStr, "MSG001020")
            MsgBox(msgStr)
            GetProdAsm = ""
        End If
    End Function

    '打包项目：总装及其全部参考引用文件按命名规则复制到保存路径，副本的参考引用指向新文件
    Private Sub btnPack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPack.Click
        Try
            Dim PackPath As String = txtPackPath.Text
            If PackPath = "" Then
                msgStr = "请先指定打包文件的保存路径。"
                msgStr = GetLanguage(msgStr, "MSG001170")
                MsgBox(msgStr)
                Exit Sub
            End If
            Dim AsmFile As String = GetProdAsm()
            If AsmFile = "" Then Exit Sub
            If g_dmDocMgr Is Nothing Then
                msgStr = "SOLIDWORKS文档管理器未获授权，无法读取模型的参考引用，打包中止。"
                msgStr = GetLanguage(msgStr, "MSG001171")
                MsgBox(msgStr)
                Exit Sub
            End If
            CreateFolders(PackPath)
            ' A trailing backslash is ensured so that names can be appended directly.
            If Strings.Right(PackPath, 1) <> "\" Then PackPath = PackPath & "\"

            '第0项为总装本身，其后为全部参考引用文件
            Dim dmError As SwDmDocumentOpenError
            ' The assembly is opened read-only here, only to read its active configuration.
            Dim swDocument As SwDMDocument18 = g_dmDocMgr.GetDocument(AsmFile, 2, True, dmError)
            Dim swConfMgr As SwDMConfigurationMgr = swDocument.ConfigurationManager
            ' Rows of g_RefList are: 0 full path, 1 configuration, 2 file name. Column 0 is the
            ' assembly itself. g_asmPath is set before GetReferencesInfo runs.
            ReDim g_RefList(2, 0)
            g_RefList(0, 0) = AsmFile
            g_RefList(1, 0) = swConfMgr.GetActiveConfigurationName()
            g_RefList(2, 0) = GetRightStr2(AsmFile, "\", 0)
            g_asmPath = S_TempPath.Text & "\"
            GetReferencesInfo(swConfMgr.GetConfigurationByName(g_RefList(1, 0)))

            '未勾选全部打包时，模块库中的文件不复制，仍引用原文件
            Dim NewFile(UBound(g_RefList, 2)) As String
            For i As Integer = 0 To UBound(g_RefList, 2)
                NewFile(i) = g_RefList(0, i)
                ' A file is left in place only when library packing is off, a library path is set,
                ' and the file path starts with it (InStr = 1, case-insensitive). For example,
                ' library "D:\Lib" and file "d:\lib\a.sldprt" give InStr 1, so the file is not
                ' copied and NewFile keeps the original path.
                If G_PackLib Or g_ModlibPath = "" Or InStr(1, NewFile(i), g_ModlibPath, CompareMethod.Text) <> 1 Then
                    NewFile(i) = PackPath & GetPackName(i)
                    FileCopy(g_RefList(0, i), NewFile(i))
                End If
            Next

            For i As Integer = 0 To UBound(g_RefList, 2)
                ' Only assemblies that received a new copy are edited, so the original files are
                ' never changed.
                If GetDocType(NewFile(i)) = 2 And NewFile(i) <> g_RefList(0, i) Then
                    ' Here the copy is opened writable (False) so that its references can be
                    ' replaced and saved.
                    swDocument = g_dmDocMgr.GetDocument(NewFile(i), 2, False, dmError)
                    swConfMgr = swDocument.ConfigurationManager
                    Dim vComponents As Object = swConfMgr.GetConfigurationByName(swConfMgr.GetActiveConfigurationName()).GetComponents
                    If vComponents IsNot Nothing Then
                        For Each swComp As ISwDMComponent7 In vComponents
                            For j As Integer = 0 To UBound(g_RefList, 2)
                                ' Components are matched by file name, ignoring case, against row
                                ' 2. Each match is redirected to that entry's NewFile, which is
                                ' the original path for library files that were not copied.
                                If GetRightStr2(swComp.PathName, "\", 0).ToUpper = g_RefList(2, j).ToUpper Then swDocument.ReplaceReference(swComp.PathName, NewFile(j))
                            Next
                        Next
                    End If
                    swDocument.Save()
                End If
            Next

            msgStr = "项目打包完成，共$##$个文件。"
            msgStr = GetLanguage(msgStr, "MSG001172")
            ' The count includes every entry, including library files that were not copied.
            msgStr = Replace(msgStr, "$##$", UBound(NewFile) + 1)
            MsgBox(msgStr)

            '启动批量编码工具，处理带有编码标识的新文件
            If S_BatchCoding.Checked And BC_NewCodFile.Text <> "" Then
                Dim CodFiles As String = ""
                For i As Integer = 0 To UBound(NewFile)
                    ' Each matching file is quoted and space-separated. Trim then drops the
                    ' leading space before the list is passed as one argument string.
                    If InStr(GetRightStr2(NewFile(i), "\", 0), BC_NewCodFile.Text) > 0 Then CodFiles = CodFiles & " """ & NewFile(i) & """"
                Next
                If CodFiles <> "" Then StartPrg(Trim(CodFiles))
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: btnPack_Click")
        End Try
    End Sub

    '新文件名：替换重命名（前缀、字符替换、后缀）或属性重命名（<Code><Name><Type><Mat>取模型属性值）
    Private Function GetPackName(ByVal Index As Integer) As String
        Dim FileName As String = GetRightStr2(g_RefList(0, Index), "\", 0)
        ' For "Base.SLDPRT", FileExt becomes ".SLDPRT".
        Dim FileExt As String = "." & GetRightStr2(FileName, ".", 0)
        FileName = GetLeftStr2(FileName, ".", 0)
        If G_ReNameReplace Then
            ' All occurrences are replaced (start 1, count -1), and G_IgnoreCase chooses text or
            ' binary comparison.
            If G_Search <> "" Then FileName = Replace(FileName, G_Search, G_NewStr, 1, -1, IIf(G_IgnoreCase, CompareMethod.Text, CompareMethod.Binary))
            Return G_Prefix & FileName & G_Suffix & FileExt
        End If

        Dim dmError As SwDmDocumentOpenError
        ' Each referenced file is opened read-only with its own document type, so its properties
        ' can be read.
        Dim swDocument As SwDMDocument18 = g_dmDocMgr.GetDocument(g_RefList(0, Index), GetDocType(g_RefList(0, Index)), True, dmError)
        Dim swConfMgr As SwDMConfigurationMgr = swDocument.ConfigurationManager
        Dim ConfName As String = g_RefList(1, Index)
        ' An empty configuration entry falls back to the document's active configuration.
        If ConfName = "" Then ConfName = swConfMgr.GetActiveConfigurationName()
        Dim swConf As SwDMConfiguration14 = swConfMgr.GetConfigurationByName(ConfName)
        Dim RuleKeys() As String = {"<Code>", "<Name>", "<Type>", "<Mat>"}
        Dim PropNames() As String = {S_Number.Text, S_Name.Text, S_Type.Text, S_Material.Text}
        Dim NewName As String = G_RenameRule
        For k As Integer = 0 To UBound(RuleKeys)
            ' Only keys present in the rule are resolved. For example, rule "<Code>-<Name>" with
            ' code "A100" and name "Plate" gives "A100-Plate.SLDPRT".
            If InStr(1, NewName, RuleKeys(k), CompareMethod.Text) > 0 Then
                Dim PropVal As String = ""
                ' The configuration property is tried first, then the document-level property.
                If swConf IsNot Nothing Then PropVal = swConf.GetCustomProperty(PropNames(k))
                ' If any used key has no value, the whole rule is dropped for this file, not just
                ' that key.
                If PropVal = "" Then PropVal = swDocument.GetCustomProperty(PropNames(k))
                '属性值为空时保留原文件名
                If PropVal = "" Then Return FileName & FileExt
                NewName = Replace(NewName, RuleKeys(k), PropVal, 1, -1, CompareMethod.Text)
            End If
        Next
        Return NewName & FileExt
    End Function

    '生成报表：以报表模板调用报表程序处理当前产品的总装配体
    Private Sub btnBOM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBOM.Click
        Try
            Dim AsmFile As String = GetProdAsm()
            If AsmFile = "" Then Exit Sub
            ' The arguments are the quoted assembly path, followed by the quoted report template
            ' name when one is set.
            StartPrg("""" & AsmFile & """" & IIf(S_BomName.Text = "", "", " """ & S_BomName.Text & """"))
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: btnBOM_Click")
        End Try
    End Sub

    '启动设置中的报表程序（S_PrgPath），程序不存在时提示
    Private Sub StartPrg(ByVal Args As String)
        ' Dir returning "" means the configured program file does not exist, so nothing is
        ' started.
        If S_PrgPath.Text = "" OrElse Dir(S_PrgPath.Text) = "" Then
            msgStr = "报表程序【$##$】不存在，请在设置中指定程序路径。"
            msgStr = GetLanguage(msgStr, "MSG001173")
            msgStr = Replace(msgStr, "$##$", S_PrgPath.Text)
            MsgBox(msgStr)
            Exit Sub
        End If
        Process.Start(S_PrgPath.Text, Args)
    End Sub

    '正则表达式工具
    Private Sub LAB004038_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LAB004038.Click
        Dim frmRegex As New RegexTool.RegexTool
        ' The tool opens non-modally, so the main window stays usable.
        frmRegex.Show()
    End Sub

#End Region

End Class
