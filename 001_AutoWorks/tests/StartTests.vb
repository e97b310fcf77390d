Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub MainWindowOpensWithSixTabs()
        Dim tabs = Form.TabControlMain.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray()
        Assert.Equal({"自动设计", "自动装配", "高级管理", "设置", "授权", "关于"}, tabs)
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, Global.AutoWorks.G_Config)))
        ' The window takes the right part of the work area, beside the CAD window.
        [Call]("ResetMeWin")
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Right, Form.Right)
    End Sub
End Class
