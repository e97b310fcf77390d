''' <summary>
''' Holds only an empty Load handler, so loading runs no custom code.
''' </summary>
Public Class ProgressWin

    Private Sub ProgressWin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
