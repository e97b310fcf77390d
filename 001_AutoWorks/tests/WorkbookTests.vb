Imports AW = AutoWorks
Imports ClosedXML.Excel

Public Class WorkbookTests
    Inherits FormTest

    ''' <summary>
    ''' Writes a one-sheet workbook, filled by the given action, to Dir under the given name and
    ''' returns its path.
    ''' </summary>
    Private Function Book(name As String, fill As Action(Of IXLWorksheet)) As String
        Dim f = Path.Combine(Dir, name)
        Using wb As New XLWorkbook()
            fill(wb.AddWorksheet("Sheet1"))
            wb.SaveAs(f)
        End Using
        Return f
    End Function

    <Fact>
    Public Sub ProductWorkbookIsImportedAndShown()
        ' Setting G_RegEdition(3) lets the product import run instead of showing the administrator
        ' notice.
        Global.AutoWorks.G_RegEdition(3) = True
        Form.ProductData.Text = Book("prod.xlsx", Sub(s)
                                                     ' Cell C3 holds the parameter placeholders, which
                                                     ' become ParaName "L;W".
                                                     s.Cell(3, 3).Value = "$[L=];$[W=]"
                                                     ' Column A names the series, column C the type and
                                                     ' column E the model; keywords sit in 【】 and are
                                                     ' split on ；, while [L=100-200] is not a keyword.
                                                     s.Cell(6, 1).Value = "支架系列【支架】"
                                                     s.Cell(6, 3).Value = "板式【板】"
                                                     s.Cell(6, 5).Value = "板式A【A型】[L=100-200]"
                                                     s.Cell(6, 7).Value = "A\A.SLDASM"
                                                     s.Cell(6, 8).Value = "A\A.xlsx"
                                                     s.Cell(7, 5).Value = "板式B【B型】[L=300]"
                                                     s.Cell(8, 3).Value = "角式【角；直角】"
                                                     s.Cell(8, 5).Value = "角式A"
                                                 End Sub)
        Click(Form.btnImportProd)
        Assert.Contains("产品分类信息导入完毕！", Dialogs.Texts)
        Dim company = Form.S_ComName.Text
        ' IDs number series, type and model, so 角式A, the first model of the second type in the
        ' first series, gets 1-2-1.
        Assert.Equal("1-2-1", AW.QuerySQLite("Select ID From SK_ProductType Where Name = '角式A' And Company = @p0", "", company).Rows(0)(0))
        ' DocPath comes from column H of the model's row.
        Assert.Equal("A\A.xlsx", AW.QuerySQLite("Select DocPath From SK_ProductType Where ID = '1-1-1' And Company = @p0", "", company).Rows(0)(0))
        Dim keys = AW.QuerySQLite("Select KeyWords, ParaName From SK_ProductKey Where Company = @p0", "", company).Rows(0)
        ' Keywords are gathered in sheet order, from series to types to models, giving six in all.
        Assert.Equal("支架;板;A型;B型;角;直角", keys(0))
        Assert.Equal("L;W", keys(1))
        Assert.Equal({"支架系列【支架】"}, Form.ComboBoxProd1.Items.Cast(Of String))
        ' Index 5 is the sixth keyword, 直角.
        Assert.Equal("直角", Form.ListViewKeyToSel.Items(5).Text)
        Assert.Equal("W", Form.ListViewPara.Items(1).Text)
    End Sub

    <Fact>
    Public Sub ProductWorkbookMistakesAreReported()
        Global.AutoWorks.G_RegEdition(3) = True
        Form.ProductData.Text = Path.Combine(Dir, "none.xlsx")
        Click(Form.btnImportProd)
        Form.ProductData.Text = Path.Combine(Dir, "prod.txt")
        Click(Form.btnImportProd)
        ' A missing file and a file that is not Excel give different messages, recorded in the
        ' order of the clicks.
        Assert.Equal({"未发现Excel文件，请检查路径是否正确。", "请先指定Excel文件。"}, Dialogs.Texts)
    End Sub

    <Fact>
    Public Sub LanguageWorkbookBecomesAPackageThatImports()
        Global.AutoWorks.G_RegEdition(3) = True
        Book("lang.xlsx", Sub(s)
                                                       ' Column B holds the ID, column C the Chinese text
                                                       ' and column E the English text; "#TIPS#" marks a
                                                       ' tip row whose text is in the column to its right
                                                       ' (D and F).
                                                       s.Cell(2, 2).Value = "LAB001001"
                                                       s.Cell(2, 3).Value = "产品大类"
                                                       s.Cell(2, 5).Value = "Series"
                                                       s.Cell(3, 2).Value = "MSG001103"
                                                       s.Cell(3, 3).Value = "#TIPS#"
                                                       s.Cell(3, 4).Value = "语言包已更新"
                                                       s.Cell(3, 5).Value = "#TIPS#"
                                                       s.Cell(3, 6).Value = "Updated"
                                                       ' Row 5 has an ID and no texts.
                                                       s.Cell(5, 2).Value = "LAB001002"
                                                   End Sub)
        ChooseFile(Path.Combine(Dir, "lang.xlsx"))
        Click(Form.btnBrowseLang)
        ' Every dialog that the update shows is answered Yes.
        Dialogs.Answer = DialogResult.Yes : Dialogs.OnDialog = Nothing
        Click(Form.btnUpdateLang)
        ' The workbook is turned into a package with this name in the same folder, and the test
        ' then imports that package.
        Dim lng = Path.Combine(Dir, "_LanguageUpdatePackage15.lng")
        Assert.Equal(2, AW.QuerySQLite("Select * From SK_Languages", lng).Rows.Count)
        Assert.Equal("Updated", AW.QuerySQLite("Select LangText From SK_LanguageTips Where LangType = 'English'", lng).Rows(0)(0))
        Form.LanguageData.Text = lng
        Form.S_Language.Text = "English"
        Click(Form.btnUpdateLang)
        Assert.Equal("Series", Form.LAB001001.Text)
        Assert.Equal("Updated", AW.QuerySQLite("Select LangText From SK_LanguageTips Where LangType = 'English'", "").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub PasswordsAreClearedFromAWorkbook()
        Dim f = Book("para.xlsx", Sub(s) s.Cell(1, 1).Value = "x")
        Dim xl As New Microsoft.Office.Interop.Excel.Application
        xl.Workbooks.Open(f).SaveAs(f, Password:="pw", WriteResPassword:="pw")
        ' Once saved with both passwords, the workbook can no longer be opened without them.
        Assert.ThrowsAny(Of Exception)(Sub() xl.Workbooks.Open(f))
        ' CleanExcelDocPass takes the passwords from these globals; Finally clears them again even
        ' if the call throws, so later tests start with no passwords.
        Global.AutoWorks.G_ExcelOpenPass = "pw" : Global.AutoWorks.G_ExcelWritePass = "pw"
        Try
            [Call]("CleanExcelDocPass", f)
        Finally
            Global.AutoWorks.G_ExcelOpenPass = "" : Global.AutoWorks.G_ExcelWritePass = ""
        End Try
        ' After cleaning, the workbook opens with no password and its data is unchanged.
        Assert.Equal("x", xl.Workbooks.Open(f).Worksheets(1).Cells(1, 1).Value)
    End Sub
End Class
