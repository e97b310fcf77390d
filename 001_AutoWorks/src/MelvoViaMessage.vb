''' <summary>
''' Shows the shared PublicVariables.msgStr text, which is read only at load, so set it before
''' showing the form.
''' </summary>
Public Class MelvoViaMessage

    Private Sub MelvoViaMessage_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        RichTextInfo.Text = PublicVariables.msgStr

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
