' Base of the AutoWorks tests: a fresh main window (Load run) with the licence state reset,
' the shipped default database copied to Application.StartupPath/G_Config (the test's own), and a dialog answerer for the code's MsgBox.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class FormTest
    Implements IDisposable
    Protected ReadOnly Form As Global.AutoWorks.AutoWorks
    Protected ReadOnly Dialogs As New DialogAnswerer(DialogResult.Yes)
    Protected ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "awtest_" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Global.AutoWorks.G_RegOK = False
        ReDim Global.AutoWorks.G_RegEdition(3)
        Directory.CreateDirectory(Dir)
        ' The database lies in Dir, named from Application.StartupPath (the test host's folder, which the test runs of all worktrees share).
        Global.AutoWorks.G_Config = String.Concat(Enumerable.Repeat("../", Application.StartupPath.Trim("/"c).Split("/"c).Length)) & Dir.TrimStart("/"c) & "/AutoWorks.db"
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Pristine.db"), Path.Combine(Application.StartupPath, Global.AutoWorks.G_Config), True)
        Form = New Global.AutoWorks.AutoWorks
        Form.Show()
        Application.DoEvents()
    End Sub

    ' Calls a private method of the form by name, as the form's own handlers do.
    Protected Function [Call](name As String, ParamArray args() As Object) As Object
        Return GetType(Global.AutoWorks.AutoWorks).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, args)
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Dialogs.Dispose()
        Form.Close()
        Form.Dispose()
        Global.AutoWorks.G_RegOK = False
        ReDim Global.AutoWorks.G_RegEdition(3)
        Try
            Directory.Delete(Dir, True)
        Catch
        End Try
    End Sub
End Class
