' Fills a reference grid of regex symbols, descriptions and examples when the form loads, and
' tests the entered pattern against the input text when the test button is clicked. The test
' reports whether the pattern matches, lists every match numbered from 1, shows the match picked
' by OutCount, and builds a replaced text that covers either all matches or only the one picked by
' ReplaceCount. FitDGView sizes the grid's three columns from the form width; load and two buttons
' call it. Any exception raised during the test, such as from an invalid pattern, is shown in a
' message box instead of propagating.
Imports System.Text.RegularExpressions

Public Class RegexTool
    Private Sub RegexTool_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FitDGView()
        ' Clearing Parent removes this control from its container, so it is not displayed on the
        ' form.
        UsageExample.Parent = Nothing
        ' Rows are filled by fixed index after each Add, so the grid must start empty. With
        ' AllowUserToAddRows off, no empty new-row line follows the last row.
        DataGridViewRegex.Rows.Clear()
        DataGridViewRegex.AllowUserToAddRows = False
        ' Row heights follow the visible cells, so the multi-line description and example texts
        ' are not cut off.
        DataGridViewRegex.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        DataGridViewRegex.Rows.Add("*")
        DataGridViewRegex.Rows(0).Cells(1).Value = "零次或多次匹配前面的字符或子表达式。等效于{0,}。" + vbCrLf
        DataGridViewRegex.Rows(0).Cells(2).Value = "<zo*>与<z>和<zoo>匹配。"
        DataGridViewRegex.Rows.Add("+")
        DataGridViewRegex.Rows(1).Cells(1).Value = "一次或多次匹配前面的字符或子表达式。等效于 {1,}。" + vbCrLf
        DataGridViewRegex.Rows(1).Cells(2).Value = "<zo+> 与<zo>和<zoo>匹配，但与<z>不匹配。"
        DataGridViewRegex.Rows.Add("?")
        DataGridViewRegex.Rows(2).Cells(1).Value = "零次或一次匹配前面的字符或子表达式。等效于 {0,1}。当 ? 紧随任何其他限定符（*、+、?、{n}、{n,} 或 {n,m}）之后时，匹配模式是非贪婪的。非贪婪模式匹配搜索到的、尽可能少的字符串，而默认的贪婪模式匹配搜索到的、尽可能多的字符串。" + vbCrLf
        DataGridViewRegex.Rows(2).Cells(2).Value = "<zo?>与<z>和<zo>匹配，但与<zoo>不匹配。" + vbCrLf + "<o+?>只与<oooo>中的单个<o>匹配，而<o+>与所有<o>匹配。" + vbCrLf + "<do(es)?>与<do>或<does>中的<do>匹配。"
        DataGridViewRegex.Rows.Add("^")
        DataGridViewRegex.Rows(3).Cells(1).Value = "匹配搜索字符串开始的位置。如果标志中包括 m（多行搜索）字符，^ 还将匹配 \n 或 \r 后面的位置。如果将 ^ 用作括号表达式中的第一个字符，则会对字符集求反。" + vbCrLf
        DataGridViewRegex.Rows(3).Cells(2).Value = "<^\d{3}>与搜索字符串开始处的 3 个数字匹配。" + vbCrLf + "<[^abc]>与除 <a>、<b>和<c>以外的任何字符匹配。"
        DataGridViewRegex.Rows.Add("$")
        DataGridViewRegex.Rows(4).Cells(1).Value = "匹配搜索字符串结尾的位置。如果标志中包括 m（多行搜索）字符，^ 还将匹配 \n 或 \r 前面的位置。" + vbCrLf
        DataGridViewRegex.Rows(4).Cells(2).Value = "<\d{3}$> 与搜索字符串结尾处的 3 个数字匹配。"
        DataGridViewRegex.Rows.Add(".")
        DataGridViewRegex.Rows(5).Cells(1).Value = "匹配除换行符 \n 之外的任何单个字符。 若要匹配包括 \n 在内的任意字符，请使用诸如 [\s\S] 之类的模式。" + vbCrLf
        DataGridViewRegex.Rows(5).Cells(2).Value = "<a.c> 与<abc>、<a1c>和<a-c>匹配。"
        DataGridViewRegex.Rows.Add("[]")
        DataGridViewRegex.Rows(6).Cells(1).Value = "标记括号表达式的开始和结尾。" + vbCrLf
        DataGridViewRegex.Rows(6).Cells(2).Value = "<[1-4]> 与<1>、<2>、<3>或<4>匹配。<[^aAeEiIoOuU]>与任何非元音字符匹配。" + vbCrLf
        DataGridViewRegex.Rows.Add("{}")
        DataGridViewRegex.Rows(7).Cells(1).Value = "标记限定符表达式的开始和结尾。" + vbCrLf
        DataGridViewRegex.Rows(7).Cells(2).Value = "<a{2,3}> 与<aa>和<aaa>匹配。"
        DataGridViewRegex.Rows.Add("()")
        DataGridViewRegex.Rows(8).Cells(1).Value = "标记子表达式的开始和结尾。可以保存子表达式以备将来之用。" + vbCrLf
        DataGridViewRegex.Rows(8).Cells(2).Value = "<A(\d)>与<A0>至<A9>匹配。保存该数字以备将来之用。"
        DataGridViewRegex.Rows.Add("|")
        DataGridViewRegex.Rows(9).Cells(1).Value = "指示在两个或多个项之间进行选择。" + vbCrLf
        DataGridViewRegex.Rows(9).Cells(2).Value = "<z|food>与<z>或<food>匹配。<(z|f)ood>与<zood>或<food>匹配。" + vbCrLf
        DataGridViewRegex.Rows.Add("\")
        DataGridViewRegex.Rows(10).Cells(1).Value = "将下一字符标记为特殊字符、文本、反向引用或八进制转义符。" + vbCrLf
        DataGridViewRegex.Rows(10).Cells(2).Value = "<\n>与换行符匹配。<\(> 与<(>匹配。<\\>与<\>匹配。"
    End Sub
    Private Sub RegexTest_Click(sender As Object, e As EventArgs) Handles RegexTest.Click
        Try
            ' Stays -1 unless the pattern matches; every use of it is inside the success branch.
            Dim regCount As Integer = -1
            Dim regIndex As Integer = 0
            Dim regLenStr As Integer = 0
            Dim regLenMatch As Integer = 0
            Dim regStr As String = ""
            Dim regLeft As String = ""
            Dim regRight As String = ""
            ' Val yields 0 for empty or non-numeric text, and a value of 0 leaves the all-matches
            ' replacement below in place.
            Dim ReplaceN As Integer = Val(ReplaceCount.Text)

            '测试
            Result.Checked = Regex.IsMatch(Input.Text, Pattern.Text)
            ' Each Regex.Matches call below searches the input again with the same pattern, so
            ' match indices stay consistent between the calls.
            If Result.Checked Then
                Result.Text = "匹配成功！"
                regCount = Regex.Matches(Input.Text, Pattern.Text).Count
                TCount.Text = regCount
                ' Each entry is labelled with its position from 1, so three matches produce the
                ' lines "1:", "2:" and "3:".
                regStr = "1:   " + Regex.Matches(Input.Text, Pattern.Text).Item(0).Value
                If regCount > 1 Then
                    For i As Integer = 1 To regCount - 1
                        regStr = regStr & vbCrLf & i + 1 & ":   " & Regex.Matches(Input.Text, Pattern.Text).Item(i).Value
                    Next
                End If
                OutputAll.Text = regStr
                ' OutCount is 1-based. An empty or zero value passes this check, and Item(-1) then
                ' throws, which ends up in the Catch block.
                If Val(OutCount.Text) <= regCount Then
                    OutputN.Text = Regex.Matches(Input.Text, Pattern.Text).Item(Val(OutCount.Text) - 1).Value
                Else
                    MsgBox("输入数据超出总匹配次数【" & regCount & "】，输入无效。")
                End If
                ' All matches are replaced first; this result is kept when ReplaceN is 0 or less.
                ReplaceOut.Text = Regex.Replace(Input.Text, Pattern.Text, ReplaceStr.Text)
                If ReplaceN > regCount Then
                    MsgBox("输入数据超出总匹配次数【" & regCount & "】，输入无效。")
                Else
                    ' Only the ReplaceN-th match is replaced, by joining the text before it, the
                    ' replacement and the text after it. For example, input "a1b22c", pattern \d+
                    ' and ReplaceN 2 give a match "22" at index 3 with length 2, so left is "a1b",
                    ' right is the last 6-5=1 character "c", and the result is "a1bXc" for
                    ' replacement "X". The replacement text is inserted literally here, without
                    ' the $ substitutions that Regex.Replace applies.
                    If ReplaceN > 0 And ReplaceN <= regCount Then
                        regLenStr = Len(Input.Text)
                        regLenMatch = Len(Regex.Matches(Input.Text, Pattern.Text).Item(Val(ReplaceCount.Text) - 1).Value())
                        regIndex = Regex.Matches(Input.Text, Pattern.Text).Item(ReplaceN - 1).Index()
                        regLeft = Strings.Left(Input.Text, regIndex)
                        regIndex = regIndex + regLenMatch
                        regRight = Strings.Right(Input.Text, regLenStr - regIndex)
                        ReplaceOut.Text = regLeft + ReplaceStr.Text + regRight
                    End If
                End If
            Else
                ' The output boxes are cleared so that results from an earlier matching run are
                ' not left on screen.
                Result.Text = "匹配失败！"
                TCount.Text = ""
                OutputAll.Text = ""
                OutputN.Text = ""
                ReplaceOut.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message())
        End Try
    End Sub
    Private Sub FitDGView()
        DataGridViewRegex.Columns(0).Width = 100
        ' The width left after the 100-pixel symbol column and a 120-pixel margin is split evenly,
        ' so a form 1020 pixels wide gives 400 pixels to each of these two columns.
        DataGridViewRegex.Columns(1).Width = (Me.Width - 220) / 2
        DataGridViewRegex.Columns(2).Width = (Me.Width - 220) / 2
    End Sub
    ''' <summary>
    ''' Lets the user resize the columns again after changing the form size, since FitDGView
    ''' otherwise runs only at load.
    ''' </summary>
    Private Sub btnFitDGView_Click(sender As Object, e As EventArgs) Handles btnFitDGView.Click
        FitDGView()
    End Sub

    Private Sub btnFitDGView1_Click(sender As Object, e As EventArgs) Handles btnFitDGView1.Click
        FitDGView()
    End Sub
End Class
