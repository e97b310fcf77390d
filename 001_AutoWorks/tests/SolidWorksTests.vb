Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst

Public Class SolidWorksTests
    Inherits FormTest

    <Fact>
    Public Sub AutoOpenConnectsAtStartAndResetPlacesTheFrame()
        Form.S_AutoOpenSW.Checked = True
        Form.SetOption("S_AutoOpenSW", "1")
        Using again As New Global.AutoWorks.AutoWorks
            again.Show()
            ' swApp is a private instance field, so it is read through reflection from the second
            ' instance.
            Dim sw As SldWorks = GetType(Global.AutoWorks.AutoWorks).GetField("swApp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(again)
            Assert.NotNull(sw)
            Assert.True(sw.Visible)
            again.Close()
        End Using
        ' The test's own Form never connected, and ResetSwWin then leaves swApp set.
        Assert.Null(Field("swApp"))
        [Call]("ResetSwWin")
        Dim app As SldWorks = Field("swApp")
        Assert.Equal(0, app.FrameTop)
        ' The expected width is the working-area width times ScaleX, rounded to an integer and
        ' then taken at 65 percent; for example, 1920 × 1 gives 1920, and 1920 × 0.65 = 1248.
        Assert.Equal(CInt(CInt(Screen.PrimaryScreen.WorkingArea.Width * Global.AutoWorks.AutoWorks.ScaleX) * 0.65), app.FrameWidth)
        Assert.True(Global.AutoWorks.AutoWorks.DpiX > 0)
    End Sub

    <Fact>
    Public Sub OptionBoxesHideShowAndEndSolidWorks()
        ' S_HideWin can only be enabled after S_AutoOpenSW is checked.
        Assert.False(Form.S_HideWin.Enabled)
        Form.S_AutoOpenSW.Checked = True
        Assert.True(Form.S_HideWin.Enabled)
        [Call]("ConnectSldWorks", False)
        Dim app As SldWorks = Field("swApp")
        Form.S_HideWin.Checked = True
        Assert.True(Form.S_ShowSwWin.Enabled And Form.S_ExitSldWorks.Enabled)
        Assert.False(app.Visible)
        Form.S_ShowSwWin.Checked = True
        Assert.True(app.Visible)
        ' Checking S_ExitSldWorks ends the CAD session and clears swApp.
        Form.S_ExitSldWorks.Checked = True
        Assert.Null(Field("swApp"))
        ' Unchecking S_AutoOpenSW both disables S_HideWin and unchecks it.
        Form.S_AutoOpenSW.Checked = False
        Assert.False(Form.S_HideWin.Enabled Or Form.S_HideWin.Checked)
    End Sub

    <Fact>
    Public Sub RebuildAndSaveWritesTheModelsOfTheListInTheirNewState()
        ' Both parts start with D1 = 0.1, and each is changed to 0.25 only in its open model.
        File.WriteAllText(Path.Combine(Dir, "A.SLDPRT"), "[Feature Sketch1]" & vbLf & "Type = ProfileFeature" & vbLf & "Dim D1 = 0.1")
        File.WriteAllText(Path.Combine(Dir, "B.SLDPRT"), "[Feature Sketch1]" & vbLf & "Type = ProfileFeature" & vbLf & "Dim D1 = 0.1")
        Form.S_TempPath.Text = Dir
        [Call]("ConnectSldWorks", True)
        Dim app As SldWorks = Field("swApp")
        For Each name In {"A", "B"}
            Dim model = app.OpenDoc6(Dir & "\" & name & ".SLDPRT", swDocumentTypes_e.swDocPART, swOpenDocOptions_e.swOpenDocOptions_Silent, "", 0, 0)
            model.Parameter("D1@Sketch1").SystemValue = 0.25
            Form.DataGridViewProd2.Rows.Add()
            ' CInt(True) is -1 in VB, so when the grid has a new-row line the index steps back
            ' past it; for example, with 2 rows, one of them the new-row line, the index is 2 - 1
            ' - 1 = 0.
            Dim row = Form.DataGridViewProd2.Rows(Form.DataGridViewProd2.Rows.Count - 1 + CInt(Form.DataGridViewProd2.AllowUserToAddRows))
            row.Cells(2).Value = name & ".SLDPRT"
            ' Column 7 is 1 only for A, so only A is rebuilt and saved; B keeps 0.1 on disk even
            ' though its open model holds 0.25.
            row.Cells(7).Value = If(name = "A", 1, 0)
        Next
        Form.ToolStripMenuItem4.PerformClick()
        Assert.Equal({"模型重建并保存完毕。"}, Dialogs.Texts)
        Assert.Contains("Dim D1 = 0.25", File.ReadAllText(Path.Combine(Dir, "A.SLDPRT")))
        Assert.Contains("Dim D1 = 0.1", File.ReadAllText(Path.Combine(Dir, "B.SLDPRT")))
    End Sub
End Class
