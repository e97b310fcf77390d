Imports AW = AutoWorks

Public Class SettingsTests
    Inherits FormTest

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxes()
        ' The three browse buttons are tried in turn, each with a real file made in Dir, so that
        ' each dialog returns a path that exists.
        Dim f = Path.Combine(Dir, "p.xlsx")
        File.WriteAllText(f, "x")
        ChooseFile(f)
        Click(Form.btnBrowseProd)
        ' The box shows the chosen path with "/" turned into "\", so the expected value gets the
        ' same replacement; where paths already use "\" the Replace changes nothing.
        Assert.Equal(f.Replace("/", "\"), Form.ProductData.Text)
        Dim exe = Path.Combine(Dir, "bom.exe")
        File.WriteAllText(exe, "x")
        ChooseFile(exe)
        Click(Form.btnBrowsePrg)
        Assert.Equal(exe.Replace("/", "\"), Form.S_PrgPath.Text)
        Dim lng = Path.Combine(Dir, "en.lng")
        File.WriteAllText(lng, "x")
        ChooseFile(lng)
        Click(Form.btnBrowseLang)
        Assert.Equal(lng.Replace("/", "\"), Form.LanguageData.Text)
        ' Answering Cancel and leaving no OnDialog action makes the next browse dialog close with
        ' no file chosen.
        Dialogs.Answer = DialogResult.Cancel : Dialogs.OnDialog = Nothing
        Click(Form.btnBrowseLang)
        ' A cancelled browse leaves the previous path in place instead of blanking the box.
        Assert.Equal(lng.Replace("/", "\"), Form.LanguageData.Text)
    End Sub
End Class

Public Class SettingsSaveTests
    Inherits FormTest

    <Fact>
    Public Sub SaveChecksThePathsAndKeepsTheSettingsAcrossARestart()
        ' Each invalid case is followed by its own Save click, and the assert checks for its
        ' message among all the dialog texts recorded so far.
        Form.S_TempPath.Text = ""
        Click(Form.Save)
        Assert.Contains("临时目录不能为空。", Dialogs.Texts)
        Form.S_TempPath.Text = Dir & "\temp\sub"
        ' The library path copies the product path exactly, so the two are equal.
        Form.S_ModlibPath.Text = Form.S_ProdPath.Text
        Click(Form.Save)
        Assert.Contains("模块库目录不能与产品目录相同。如果不设库目录，请留空。", Dialogs.Texts)
        ' "\产品" is a leading part of "\产品\分类", so the library directory is a parent of the product
        ' directory and is rejected.
        Form.S_ModlibPath.Text = "\产品"
        Form.S_ProdPath.Text = "\产品\分类"
        Click(Form.Save)
        Assert.Contains("模块库目录不能是产品目录的上级目录。如果不设库目录，请留空。", Dialogs.Texts)
        ' None of the three rejected saves has shown the success message.
        Assert.DoesNotContain("设置信息保存成功！", Dialogs.Texts)
        ' An empty library path means no library, which Save accepts.
        Form.S_ModlibPath.Text = ""
        Form.S_Number.Text = "图号"
        Form.S_GetAllDim.Checked = True
        Form.S_Unit.Text = "米(m)"
        Click(Form.Save)
        Assert.Contains("设置信息保存成功！", Dialogs.Texts)
        ' A successful Save creates the temp directory, including its missing parent "temp".
        Assert.True(Directory.Exists(Dir & "/temp/sub"))
        ' A second instance reads the settings that Save stored when it loads, which shows they
        ' outlive the first form.
        Using again As New Global.AutoWorks.AutoWorks
            again.Show()
            Assert.Equal("图号", again.S_Number.Text)
            Assert.True(again.S_GetAllDim.Checked)
            ' With S_GetAllDim checked after the reload, S_YesDim comes up disabled, as the option
            ' rules do on a live form.
            Assert.False(again.S_YesDim.Enabled)
            Assert.Equal(Dir & "\temp\sub", again.S_TempPath.Text)
            again.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LockedSettingsAreReadOnlyAfterARestart()
        ' SetOption stores the lock without changing the open form, so only the new instance
        ' applies it; the last assert checks that Form is still editable.
        Form.SetOption("S_LockSettings", "1")
        Using again As New Global.AutoWorks.AutoWorks
            again.Show()
            Assert.True(again.S_Number.ReadOnly)
            Assert.False(again.S_LockSettings.Enabled)
            Assert.False(again.btnImportProd.Enabled)
            again.Close()
        End Using
        Assert.False(Form.S_Number.ReadOnly)
    End Sub

    <Fact>
    Public Sub LanguageSwitchesToEnglishAndBack()
        ' Adds an English and a Chinese text for label LAB001001 and an English header text for
        ' column HDT101002 to the program's database.
        AW.ExecuteSQLite("INSERT INTO SK_Languages (ID, LangType, LangText) VALUES ('LAB001001', 'English', 'Series'), ('LAB001001', '中文简体', '产品大类'), ('HDT101002', 'English', 'Name')", "t", "")
        ' Setting the language box alone applies the texts to labels and grid headers, with no
        ' Save needed.
        Form.S_Language.Text = "English"
        Assert.Equal("Series", Form.LAB001001.Text)
        Assert.Equal("Name", Form.HDT101002.HeaderText)
        Form.S_TempPath.Text = Dir
        Click(Form.Save)
        Assert.Contains("设置信息保存成功！", Dialogs.Texts)
        ' Switching back to 中文简体 puts the Chinese text back on the label.
        Form.S_Language.Text = "中文简体"
        Assert.Equal("中文简体", Form.S_Language.Text)
        Assert.Equal("产品大类", Form.LAB001001.Text)
    End Sub

    <Fact>
    Public Sub OptionBoxesFollowTheirCaptions()
        Form.S_GetAllDim.Checked = True
        Assert.False(Form.S_NoDim.Enabled)
        Form.S_GetAllDim.Checked = False
        Assert.True(Form.S_NoDim.Enabled)
        Form.S_SuppressTree.Checked = True
        Form.S_Suppress.Checked = True
        ' Unchecking S_SuppressTree both disables S_Suppress and clears it, even though it was
        ' checked just before.
        Form.S_SuppressTree.Checked = False
        Assert.False(Form.S_Suppress.Enabled Or Form.S_Suppress.Checked)
        Form.S_BatchCoding.Checked = True
        Assert.True(Form.BC_NewCodFile.Enabled)
        Form.S_BatchCoding.Checked = False
        Assert.False(Form.BC_NewCodFile.Enabled)
        Form.S_TestMode.Checked = True
        ' S_SaveEach and S_TestMode exclude each other, so checking S_SaveEach clears S_TestMode.
        Form.S_SaveEach.Checked = True
        Assert.False(Form.S_TestMode.Checked)
    End Sub

    <Fact>
    Public Sub ExcelPathIsCheckedAndNotFoundOnesAreKept()
        ' A path to a file that does not exist shows no dialog and is left unchanged in the box.
        Form.S_ExcelPath.Text = Path.Combine(Dir, "none.exe")
        Click(Form.btnGetExcelPath)
        Assert.Empty(Dialogs.Texts)
        Assert.Equal(Path.Combine(Dir, "none.exe"), Form.S_ExcelPath.Text)
        File.WriteAllText(Path.Combine(Dir, "excel.exe"), "x")
        Form.S_ExcelPath.Text = Path.Combine(Dir, "excel.exe")
        Click(Form.btnGetExcelPath)
        ' An existing file gives exactly one message confirming the path.
        Assert.Equal({"路径正确！"}, Dialogs.Texts)
    End Sub
End Class

Public Class GateTests
    Inherits FormTest

    <Fact>
    Public Sub GatedTabsShowTheNoticeAndGoBack()
        ' Without registration, selecting a gated tab sends the selection back to TabPageReg and
        ' leaves the gated page hidden.
        Form.TabControlMain.SelectedTab = Form.TabPageAsm
        Application.DoEvents()
        Assert.Same(Form.TabPageReg, Form.TabControlMain.SelectedTab)
        Assert.False(Form.TabPageAsm.Visible)
        Assert.True(Form.TabPageReg.Visible)
        Form.TabControlMain.SelectedTab = Form.TabPageAdv
        Application.DoEvents()
        Assert.Same(Form.TabPageReg, Form.TabControlMain.SelectedTab)
        Form.TabControlMain.SelectedTab = Form.TabPageSet
        ' Sub-tab TAB004003 is gated in the same way and falls back to TAB004001.
        Form.TabControlSet.SelectedTab = Form.TAB004003
        Application.DoEvents()
        Assert.Same(Form.TAB004001, Form.TabControlSet.SelectedTab)
        Assert.False(Form.TAB004003.Visible)
        ' Each of the three gated selections showed one notice.
        Assert.Equal(3, Dialogs.Texts.Count)
        Assert.Contains("高级选项", Global.AutoWorks.G_SksInfo)
        ' Once G_RegOK is true the advanced tab is no longer sent back.
        Global.AutoWorks.G_RegOK = True
        Form.TabControlMain.SelectedTab = Form.TabPageAdv
        Application.DoEvents()
        Assert.Same(Form.TabPageAdv, Form.TabControlMain.SelectedTab)
    End Sub

    <Fact>
    Public Sub AdministratorJobsShowTheNoticeWithoutTheEdition()
        ' G_RegEdition(3) is not set here, unlike the tests that run these jobs, so each of the
        ' three buttons shows the notice and does not do its job.
        Form.LanguageData.Text = "x.lng"
        Click(Form.btnUpdateLang)
        Click(Form.btnDelComProd)
        Click(Form.btnImportProd)
        Assert.Equal(3, Dialogs.Texts.Count)
        Assert.Equal("高级版管理员权限才可进行产品管理操作。", Global.AutoWorks.G_SksInfo)
    End Sub

    <Fact>
    Public Sub CompanyChoiceNeedsTheRegistrationThenLoadsItsProducts()
        AW.ExecuteSQLite("INSERT INTO SK_Product1 (ID, Name, PicPath, Company) VALUES ('1', '客户系列', '', '客户')", "t", "")
        Form.S_ComName.Items.Add("客户")
        Form.S_ComName.SelectedItem = "客户"
        ' The company choice is ignored before registration, so G_ComProd does not become 客户.
        Assert.NotEqual("客户", Global.AutoWorks.G_ComProd)
        Global.AutoWorks.G_RegOK = True
        ' Moving to index 0 and back to 客户 makes the selection change again, so the choice is
        ' handled now that G_RegOK is true.
        Form.S_ComName.SelectedIndex = 0
        Form.S_ComName.SelectedItem = "客户"
        Assert.Equal("客户", Global.AutoWorks.G_ComProd)
        ' Only the chosen company's product row (客户系列) is loaded into the first product box.
        Assert.Equal({"客户系列"}, Form.ComboBoxProd1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub DeletingACompanyRemovesItsProductsButKeepsTheLastOne()
        Global.AutoWorks.G_RegOK = True
        Global.AutoWorks.G_RegEdition(3) = True
        For Each c In {"甲", "乙"}
            ' Each company gets one key row and one product row, so deleting one company can be
            ' checked against the other.
            AW.ExecuteSQLite("INSERT INTO SK_ProductKey (KeyWords, ParaName, Company) VALUES ('', '', @p0)", "t", "", c)
            AW.ExecuteSQLite("INSERT INTO SK_Product1 (ID, Name, PicPath, Company) VALUES ('1', 'S', '', @p0)", "t", "", c)
        Next
        Form.S_ComName.Items.Clear()
        Form.S_ComName.Items.AddRange({"甲", "乙"})
        Form.S_ComName.Text = "甲"
        Click(Form.btnDelComProd)
        Assert.Equal(0, AW.QuerySQLite("Select * From SK_Product1 Where Company = '甲'", "").Rows.Count)
        Assert.Equal(1, AW.QuerySQLite("Select * From SK_Product1 Where Company = '乙'", "").Rows.Count)
        ' After 甲 is deleted, the selection moves to the remaining company 乙.
        Assert.Equal("乙", Form.S_ComName.Text)
        Form.S_ComName.Items.Clear()
        Form.S_ComName.Items.Add("乙")
        Form.S_ComName.Text = "乙"
        Click(Form.btnDelComProd)
        ' With 乙 as the only company left, the delete is refused with a message.
        Assert.Contains("系统至少需要保留一组公司/产品数据。", Dialogs.Texts)
    End Sub

    <Fact>
    Public Sub LanguagePackageIsImported()
        Global.AutoWorks.G_RegEdition(3) = True
        Dim lng = Path.Combine(Dir, "en.lng")
        For Each t In {"SK_Languages", "SK_LanguageTips", "SK_LanguageMax"}
            ' The package file is itself a SQLite database with the three language tables that the
            ' import reads.
            AW.ExecuteSQLite("Create Table " & t & " (ID nvarchar(20), LangType nvarchar(20), LangText TEXT)", "t", lng)
        Next
        AW.ExecuteSQLite("INSERT INTO SK_Languages VALUES ('LAB001001', 'English', 'Series')", "t", lng)
        AW.ExecuteSQLite("INSERT INTO SK_LanguageTips VALUES ('MSG001103', 'English', 'Language updated.')", "t", lng)
        Form.LanguageData.Text = lng
        Form.S_Language.Text = "English"
        Click(Form.btnUpdateLang)
        ' After the import, the row from the package is in the program's own SK_Languages, and the
        ' English label shows it.
        Assert.Equal("Series", AW.QuerySQLite("Select LangText From SK_Languages Where ID = 'LAB001001'", "").Rows(0)(0))
        Assert.Equal("Series", Form.LAB001001.Text)
        ' A package path that does not exist leaves the imported tips as they were, still one row,
        ' and ends with the invalid-file message.
        Form.LanguageData.Text = Path.Combine(Dir, "none.lng")
        Click(Form.btnUpdateLang)
        Assert.Equal(1, AW.QuerySQLite("Select * From SK_LanguageTips", "").Rows.Count)
        Assert.Equal("请指定有效的语言包文件。", Dialogs.Texts.Last())
    End Sub
End Class
