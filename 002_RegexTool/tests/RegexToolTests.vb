<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds a new instance for each test, so each test gets a freshly shown form, and Dispose
''' disposes it.
''' </summary>
Public Class RegexToolTests
    Implements IDisposable
    Private ReadOnly F As New Global.RegexTool.RegexTool

    Public Sub New()
        F.Show() : Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Finds a control by name anywhere in the form's control tree and throws when no control has
    ''' that name.
    ''' </summary>
    Private Function C(name As String) As Control
        Return F.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Fills the four boxes and clicks RegexTest while a DialogAnswerer records and closes any
    ''' message box; the answerer is returned so the test can read its texts.
    ''' </summary>
    Private Function Check(input As String, pattern As String, outN As String, repN As String) As DialogAnswerer
        C("Input").Text = input : C("Pattern").Text = pattern : C("OutCount").Text = outN : C("ReplaceCount").Text = repN
        Dim d As New DialogAnswerer
        CType(C("RegexTest"), Button).PerformClick()
        d.Dispose()
        Return d
    End Function

    <Fact> Public Sub LoadFillsSyntaxGrid()
        Dim g = CType(C("DataGridViewRegex"), DataGridView)
        Assert.Equal(11, g.Rows.Count)
        Assert.Equal("*", g.Rows(0).Cells(0).Value)
        Assert.Equal("\", g.Rows(10).Cells(0).Value)
        Assert.Equal(3, CType(C("TabControlRegex"), TabControl).TabPages.Count)
    End Sub

    <Fact> Public Sub MatchCountAllAndNth()
        ' "\d{2,}A" matches 23A, 54321A and 123A, since S1A has one digit and 321B ends in B; N =
        ' 2 picks 54321A.
        Assert.Empty(Check("S1A23A321B54321A123A", "\d{2,}A", "2", "").Texts)
        Assert.True(CType(C("Result"), CheckBox).Checked)
        Assert.Equal("匹配成功！", C("Result").Text)
        Assert.Equal("3", C("TCount").Text)
        Assert.Equal("1:   23A" & vbCrLf & "2:   54321A" & vbCrLf & "3:   123A", C("OutputAll").Text)
        Assert.Equal("54321A", C("OutputN").Text)
        Check("abc", "\d", "1", "")
        Assert.Equal("匹配失败！", C("Result").Text)
        Assert.Equal("", C("OutputAll").Text)
    End Sub

    <Fact> Public Sub ReplaceAllAndNth()
        Check("S1A23A321B54321A123A", "\d{2,}A", "1", "")
        ' With no replace count, every match becomes "-": S1A + - + 321B + - + - gives S1A-321B--.
        Assert.Equal("S1A-321B--", C("ReplaceOut").Text)
        Check("S1A23A321B54321A123A", "\d{2,}A", "1", "2")
        ' A replace count of 2 changes only the second match, 54321A.
        Assert.Equal("S1A23A321B-123A", C("ReplaceOut").Text)
    End Sub

    <Fact> Public Sub FitColumns()
        Dim g = CType(C("DataGridViewRegex"), DataGridView)
        CType(C("TabControlRegex"), TabControl).SelectedIndex = 1 : Application.DoEvents()
        ' The fitted column width follows the form width: 1140 gives 460, and 1020 gives 400.
        F.Width = 1140
        CType(C("btnFitDGView"), Button).PerformClick()
        Assert.Equal(460, g.Columns(1).Width)
        F.Width = 1020
        CType(C("btnFitDGView1"), Button).PerformClick()
        Assert.Equal(400, g.Columns(2).Width)
    End Sub

    <Fact> Public Sub MistakesAreReported()
        ' N = 4 is beyond the 3 matches, so a message reports the total and TCount still reads 3.
        Assert.Equal({"输入数据超出总匹配次数【3】，输入无效。"}, Check("S1A23A321B54321A123A", "\d{2,}A", "4", "").Texts)
        Assert.Equal("3", C("TCount").Text)
        ' The unclosed group "(" is an invalid pattern and gives exactly one message.
        Assert.Single(Check("abc", "(", "1", "").Texts)
    End Sub
End Class
