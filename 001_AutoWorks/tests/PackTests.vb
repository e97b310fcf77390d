' Tab 自动设计: 命名规则 (PackSettings), save path, 打包项目, 生成报表; 设置: 正则表达式.
Imports SolidWorks.Interop.swdocumentmgr

Public Class PackTests
    Inherits FormTest

    Public Sub New()
        G_ReNameReplace = True : G_RenameRule = "SK-<Code>-<Name>" : G_Prefix = "" : G_Suffix = "-{NEW}"
        G_IgnoreCase = True : G_Search = "" : G_NewStr = "" : G_PackLib = True : G_PackSettings = False
    End Sub

    ' The state after 完成选型: product F-1 whose assembly Frame is in S_TempPath with a part in parts\ and
    ' a sub-assembly that uses a part of the module library; the Document Manager made by the test.
    Private Sub MakeProduct()
        ' The temp folder holds the product's models and parts\ its own part; lib is the module
        ' library, so Pin is the only file that lies outside the product folder.
        Directory.CreateDirectory(Dir & "/temp/parts") : Directory.CreateDirectory(Dir & "/lib")
        ' Frame names Bracket by a path relative to its own folder with configuration Short, and
        ' Sub by a bare file name, so packing has to resolve both forms and rewrite both.
        File.WriteAllText(Dir & "/temp/Frame.SLDASM", "[Component Bracket-1]" & vbLf & "Path = parts\Bracket.SLDPRT" & vbLf & "Configuration = Short" & vbLf & "[Component Sub-1]" & vbLf & "Path = Sub.SLDASM")
        ' 名称 sits in the file-level properties and 代号 only in configuration Short; the rule
        ' "SK-<Code>-<Name>" yields SK-BK-100-支架 only if the code is read from the configuration
        ' the component uses.
        File.WriteAllText(Dir & "/temp/parts/Bracket.SLDPRT", "[Properties]" & vbLf & "名称 = 支架" & vbLf & "[Configuration Long]" & vbLf & "[Configuration Short]" & vbLf & "代号 = BK-100")
        ' Sub points at Pin by an absolute library path and at Bracket a second time, so the
        ' product has 4 distinct files (Frame, Sub, Bracket, Pin) and Bracket is packed once.
        File.WriteAllText(Dir & "/temp/Sub.SLDASM", "[Component Pin-1]" & vbLf & "Path = " & Dir & "/lib\Pin.SLDPRT" & vbLf & "[Component Bracket-2]" & vbLf & "Path = parts\Bracket.SLDPRT")
        File.WriteAllText(Dir & "/lib/Pin.SLDPRT", "[Feature Top]" & vbLf & "Type = RefPlane")
        Form.S_TempPath.Text = Dir & "/temp"
        ' Items.Add returns the new index, so the product F-1 becomes the selection.
        Form.ComboBoxProd3.SelectedIndex = Form.ComboBoxProd3.Items.Add("F-1")
        Dim prod(0, 8) As String
        ' Column 1 holds the product code and column 3 a relative path, but the report test
        ' expects Dir & "/temp\Frame.SLDASM", so only the file name is joined to S_TempPath.
        prod(0, 1) = "F-1" : prod(0, 3) = "Frame\Frame.SLDASM"
        Field("g_Prod23") = prod
        Field("g_ModlibPath") = Dir & "/lib"
        ' Packing reads references through this manager; ReportedMistakes clears it to get the
        ' unlicensed message.
        Field("g_dmDocMgr") = New SwDMApplication4
        Form.txtPackPath.Text = Dir & "/pack"
    End Sub

    ' A report program that writes its arguments, one a line, to args.txt.
    Private Function MakeProgram() As String
        ' The script writes a.tmp and then moves it, so args.txt only appears once complete and
        ' ArgsOf never reads half a list.
        File.WriteAllText(Dir & "/report.sh", "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > """ & Dir & "/a.tmp""; mv """ & Dir & "/a.tmp"" """ & Dir & "/args.txt""" & vbLf)
        Process.Start("chmod", "+x " & Dir & "/report.sh").WaitForExit()
        Form.S_PrgPath.Text = Dir & "/report.sh"
        Return Dir & "/args.txt"
    End Function

    ''' <summary>
    ''' The program runs on its own process, so this polls 100 times at 100 ms (about 10 s) and
    ''' returns an empty array on timeout, letting the assertion fail instead of throwing.
    ''' </summary>
    Private Function ArgsOf(f As String) As String()
        For i = 1 To 100
            If File.Exists(f) Then Return File.ReadAllLines(f)
            Threading.Thread.Sleep(100)
        Next
        Return {}
    End Function

    ' The components of a packed assembly as file names, checked to exist.
    Private Function RefsOf(asm As String) As String()
        Dim err As SwDmDocumentOpenError
        Dim cm = New SwDMApplication4().GetDocument(asm, 2, True, err).ConfigurationManager
        Dim comps = CType(cm.GetConfigurationByName(cm.GetActiveConfigurationName()).GetComponents(), Object())
        ' FileSystem.Dir returns "" for a missing file, so every reference must point at a file
        ' that exists after packing.
        Assert.All(comps, Sub(c) Assert.NotEqual("", FileSystem.Dir(c.PathName)))
        ' Cuts after the last \ or /, since paths here mix both separators.
        Return comps.Select(Function(c) CStr(c.PathName).Substring(CStr(c.PathName).LastIndexOfAny({"\"c, "/"c}) + 1)).ToArray()
    End Function

    <Fact>
    Public Sub NamingRuleKeepsDialogChoiceWithTrialLimits()
        Dim seen As String = ""
        ' Cleared on purpose: the dialog still reports S_PackLib checked and OK sets G_PackLib
        ' True, while the suffix and property renaming stay disabled before registration.
        G_PackLib = False
        Dialogs.OnDialog = Sub(f)
                               Dim p = TryCast(f, Global.AutoWorks.PackSettings)
                               If p Is Nothing Then Return
                               seen = p.S_Suffix.Text & p.S_Suffix.Enabled & p.ReNameProp.Enabled & p.S_PackLib.Checked
                               p.S_Prefix.Text = "P-" : p.S_Search.Text = "bracket" : p.S_NewStr.Text = "BK"
                               p.btnOK.PerformClick()
                           End Sub
        ' Checking the box opens PackSettings, which the OnDialog hook fills in and confirms.
        Form.CheckBoxPack.Checked = True
        Assert.Equal("-{NEW}FalseFalseTrue", seen)
        Assert.True(Form.CheckBoxPack.Checked)
        Assert.Equal({"P-", "bracket", "BK", "-{NEW}"}, {G_Prefix, G_Search, G_NewStr, G_Suffix})
        Assert.True(G_PackLib And G_ReNameReplace And G_PackSettings)

        Form.CheckBoxPack.Checked = False
        ' Cancel unchecks the box again and clears G_PackSettings, but keeps the prefix accepted
        ' earlier.
        Dialogs.OnDialog = Sub(f) TryCast(f, Global.AutoWorks.PackSettings)?.btnCancel.PerformClick()
        Form.CheckBoxPack.Checked = True
        Assert.False(Form.CheckBoxPack.Checked)
        Assert.False(G_PackSettings)
        Assert.Equal("P-", G_Prefix)

        ' A registered user's cleared library choice stands when OK is pressed again.
        G_RegOK = True : G_PackLib = False
        Dialogs.OnDialog = Sub(f) TryCast(f, Global.AutoWorks.PackSettings)?.btnOK.PerformClick()
        Form.CheckBoxPack.Checked = True
        Assert.False(G_PackLib)
    End Sub

    <Fact>
    Public Sub PackPathFromFolderBrowser()
        Form.FolderBrowserDialog.SelectedPath = Dir
        Dialogs.Answer = DialogResult.OK
        Form.btnPackPath.PerformClick()
        Assert.Equal(Dir, Form.txtPackPath.Text)
    End Sub

    <Fact>
    Public Sub PackCopiesRenamedFilesPointingAtEachOtherAndStartsBatchCoding()
        MakeProduct()
        Dim args = MakeProgram()
        ' "bracket" matches "Bracket" only through G_IgnoreCase from the constructor: Bracket
        ' becomes BK, then P- and -{NEW} are added, giving P-BK-{NEW}.SLDPRT; Frame and Sub have
        ' no match and only gain prefix and suffix.
        G_Prefix = "P-" : G_Search = "bracket" : G_NewStr = "BK" : G_PackLib = False
        ' With batch coding on, the program receives each packed file, top assembly first; Pin
        ' stays in the library and is not passed.
        Form.S_BatchCoding.Checked = True : Form.BC_NewCodFile.Text = "-{NEW}"
        Form.btnPack.PerformClick()
        ' The count of 4 includes Pin even though only 3 files are copied, since G_PackLib is
        ' False here.
        Assert.Contains("项目打包完成，共4个文件。", Dialogs.Texts)
        Assert.Equal({"P-BK-{NEW}.SLDPRT", "P-Frame-{NEW}.SLDASM", "P-Sub-{NEW}.SLDASM"}, Directory.GetFiles(Dir & "/pack").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
        Assert.Equal({"P-BK-{NEW}.SLDPRT", "P-Sub-{NEW}.SLDASM"}, RefsOf(Dir & "/pack/P-Frame-{NEW}.SLDASM"))
        ' Pin keeps its name, and RefsOf confirms it still resolves to the library copy.
        Assert.Equal({"Pin.SLDPRT", "P-BK-{NEW}.SLDPRT"}, RefsOf(Dir & "/pack/P-Sub-{NEW}.SLDASM"))
        Assert.Equal({"P-Frame-{NEW}.SLDASM", "P-BK-{NEW}.SLDPRT", "P-Sub-{NEW}.SLDASM"}, ArgsOf(args).Select(Function(a) Path.GetFileName(a.Replace("\", "/"))))
    End Sub

    <Fact>
    Public Sub PackRenamesByProperties()
        MakeProduct()
        G_RegOK = True
        ' False selects rule mode, so names come from the 代号 and 名称 properties; Frame and Sub
        ' carry neither and keep their names.
        G_ReNameReplace = False
        Form.S_Number.Text = "代号" : Form.S_Name.Text = "名称"
        Form.S_BatchCoding.Checked = False
        Form.btnPack.PerformClick()
        Assert.Contains("项目打包完成，共4个文件。", Dialogs.Texts)
        Assert.Equal({"SK-BK-100-支架.SLDPRT", "Sub.SLDASM"}, RefsOf(Dir & "/pack/Frame.SLDASM"))
        ' G_PackLib stays True from the constructor, so the library part is copied into the pack
        ' folder.
        Assert.True(File.Exists(Dir & "/pack/Pin.SLDPRT"))
    End Sub

    <Fact>
    Public Sub ReportProgramGetsAssemblyAndTemplate()
        MakeProduct()
        Dim args = MakeProgram()
        Form.S_BomName.Text = "结构BOM"
        Form.btnBOM.PerformClick()
        ' The program gets the top assembly under S_TempPath and the BOM template name, in that
        ' order.
        Assert.Equal({Dir & "/temp\Frame.SLDASM", "结构BOM"}, ArgsOf(args))
    End Sub

    <Fact>
    Public Sub ReportedMistakes()
        Dim said = Sub(b As Button, text As String)
                       b.PerformClick()
                       Assert.Equal(text, Dialogs.Texts.LastOrDefault())
                   End Sub
        ' The checks run in this order: save path, then selection, then document manager; each
        ' message is checked before the next precondition is met.
        said(Form.btnPack, "请先指定打包文件的保存路径。")
        Form.txtPackPath.Text = Dir & "/pack"
        said(Form.btnPack, "请先完成选型。")
        said(Form.btnBOM, "请先完成选型。")
        MakeProduct()
        Field("g_dmDocMgr") = Nothing
        said(Form.btnPack, "SOLIDWORKS文档管理器未获授权，无法读取模型的参考引用，打包中止。")
        ' The pack folder must not exist, so the manager check comes before any folder is created.
        Assert.False(Directory.Exists(Dir & "/pack"))
        Form.S_PrgPath.Text = Dir & "/none.exe"
        said(Form.btnBOM, "报表程序【" & Dir & "/none.exe】不存在，请在设置中指定程序路径。")
    End Sub

    <Fact>
    Public Sub RegexToolOpensFromSettings()
        ' [Call] invokes the private click handler by name.
        [Call]("LAB004038_Click", Form.LAB004038, EventArgs.Empty)
        Dim tool = Application.OpenForms.OfType(Of Global.RegexTool.RegexTool).Single()
        Assert.True(tool.Visible)
        tool.Close()
    End Sub
End Class
