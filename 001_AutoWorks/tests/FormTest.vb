' Base of the AutoWorks tests: a fresh main window (Load run) with the licence state reset,
' the default database in the test's output folder, and a dialog answerer for the code's MsgBox.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class FormTest
    Implements IDisposable
    Protected ReadOnly Form As Global.AutoWorks.AutoWorks
    Protected ReadOnly Dialogs As New DialogAnswerer(DialogResult.Yes)
    ' The test's output folder, which holds the program's output too.
    Protected Shared ReadOnly Home As String = Path.GetDirectoryName(GetType(FormTest).Assembly.Location) & Path.DirectorySeparatorChar
    Protected ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "awtest_" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Global.AutoWorks.G_RegOK = False
        ReDim Global.AutoWorks.G_RegEdition(3)
        Global.AutoWorks.G_LanguageSwitch = False
        Directory.CreateDirectory(Dir)
        ' Under the test host the program's folder (StartupPath) is the host's: the data that ships with
        ' the program is copied there from the test's output, and every test starts from the shipped
        ' database (Pristine.db), or from none: a first start.
        For Each f In {"Template", "产品分类"}.Where(Function(d) Directory.Exists(Path.Combine(Home, d))).SelectMany(Function(d) Directory.GetFiles(Path.Combine(Home, d), "*", SearchOption.AllDirectories))
            Dim target = Path.Combine(Application.StartupPath, f.Substring(Home.Length))
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.Copy(f, target, True)
        Next
        Global.AutoWorks.G_Config = "AutoWorks_" & Process.GetCurrentProcess().Id & ".db"
        Dim db = Path.Combine(Application.StartupPath, Global.AutoWorks.G_Config)
        Dim pristine = Path.Combine(Home, "Pristine.db")
        If File.Exists(pristine) Then File.Copy(pristine, db, True) Else File.Delete(db)
        Form = New Global.AutoWorks.AutoWorks
        Form.Show()
        Application.DoEvents()
    End Sub

    ' Brings the control's tab pages to the front (a hidden button does not click), then clicks it.
    Protected Sub Click(c As Control)
        Dim p As Control = c
        While p IsNot Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        End While
        Application.DoEvents()
        If TypeOf c Is IButtonControl Then
            CType(c, IButtonControl).PerformClick()
        Else
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        End If
        Application.DoEvents()
    End Sub

    ' Answers the next file dialog with this file (Mono's dialog: the file-name box, then Open).
    Protected Sub ChooseFile(file As String)
        Dialogs.Answer = DialogResult.OK
        Dialogs.OnDialog = Sub(d)
                               Dim all = Descendants(d)
                               Dim box = all.OfType(Of ComboBox).FirstOrDefault(Function(b) b.GetType Is GetType(ComboBox) AndAlso b.DropDownStyle <> ComboBoxStyle.DropDownList)
                               If box Is Nothing Then Exit Sub
                               box.Text = file
                               all.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                           End Sub
    End Sub

    Protected Shared Function Descendants(c As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each x As Control In c.Controls
            list.Add(x)
            list.AddRange(Descendants(x))
        Next
        Return list
    End Function

    ' A private field of the form.
    Protected Property Field(name As String) As Object
        Get
            Return GetType(Global.AutoWorks.AutoWorks).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form)
        End Get
        Set(value As Object)
            GetType(Global.AutoWorks.AutoWorks).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Form, value)
        End Set
    End Property

    ' Calls a private method of the form by name, as the form's own handlers do.
    Protected Function [Call](name As String, ParamArray args() As Object) As Object
        Return GetType(Global.AutoWorks.AutoWorks).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, args)
    End Function

    ' Runs the action with a script of the test's own as xdg-open (the ShellExecute stand-in's opener), which
    ' appends each call's arguments as a line to the log it returns.
    Protected Function WithXdgOpen(action As Action) As String
        Dim log = Path.Combine(Dir, "opened.txt")
        File.WriteAllText(Path.Combine(Dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> """ & log & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(Dir, "xdg-open")).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Dir & ":" & oldPath)
        Try
            action()
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        Return log
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Dialogs.Dispose()
        Form.Close()
        Form.Dispose()
        Global.AutoWorks.G_RegOK = False
        ReDim Global.AutoWorks.G_RegEdition(3)
        Try
            File.Delete(Path.Combine(Application.StartupPath, Global.AutoWorks.G_Config))
            Directory.Delete(Dir, True)
        Catch
        End Try
    End Sub
End Class
