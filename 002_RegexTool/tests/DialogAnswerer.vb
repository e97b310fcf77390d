' Test helper (copy it for other programs' tests): answers the dialogs that the code under test opens
' with MsgBox or ShowDialog. Under Mono a message box is a Form in Application.OpenForms; a WinForms
' timer made on the test's thread ticks inside the dialog's modal loop, records the dialog's text
' (a message box's message, else the form's title), lets OnDialog fill the form, then closes it with Answer.
' Create it on the thread that shows the forms, before the click; Dispose it afterwards.
Imports System.Reflection

Public NotInheritable Class DialogAnswerer
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult
    Public OnDialog As Action(Of Form)
    Private ReadOnly T As New Timer With {.Interval = 50}

    Public Sub New(Optional answer As DialogResult = DialogResult.OK, Optional onDialog As Action(Of Form) = Nothing)
        Me.Answer = answer : Me.OnDialog = onDialog
        AddHandler T.Tick, AddressOf Tick
        T.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
            Dim fi = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Texts.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
            OnDialog?.Invoke(f)
            f.DialogResult = Answer
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        T.Stop() : T.Dispose()
    End Sub
End Class
