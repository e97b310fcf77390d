Imports SolidWorks.Interop.sldworks

Public Class SolidWorksTests
    Inherits FormTest

    <Fact>
    Public Sub AutoOpenConnectsAtStartAndResetPlacesTheFrame()
        Form.S_AutoOpenSW.Checked = True
        Form.SetOption("S_AutoOpenSW", "1")
        Using again As New Global.AutoWorks.AutoWorks
            again.Show()
            Dim sw As SldWorks = GetType(Global.AutoWorks.AutoWorks).GetField("swApp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(again)
            Assert.NotNull(sw)
            Assert.True(sw.Visible)
            again.Close()
        End Using
        Assert.Null(Field("swApp"))
        [Call]("ResetSwWin")
        Dim app As SldWorks = Field("swApp")
        Assert.Equal(0, app.FrameTop)
        Assert.Equal(CInt(CInt(Screen.PrimaryScreen.WorkingArea.Width * Global.AutoWorks.AutoWorks.ScaleX) * 0.65), app.FrameWidth)
        Assert.True(Global.AutoWorks.AutoWorks.DpiX > 0)
    End Sub

    <Fact>
    Public Sub OptionBoxesHideShowAndEndSolidWorks()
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
        Form.S_ExitSldWorks.Checked = True
        Assert.Null(Field("swApp"))
        Form.S_AutoOpenSW.Checked = False
        Assert.False(Form.S_HideWin.Enabled Or Form.S_HideWin.Checked)
    End Sub
End Class
