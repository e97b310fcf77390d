''' <summary>
''' Shows two checkboxes and passes the user's choice back through the shared G_ModifyDimName. The
''' value is reset to 0 on load and on cancel, and on OK it is set to a sum of flags before the form
''' closes.
''' </summary>
Public Class ModifyDimName

    Private Sub ModifyDimName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        G_ModifyDimName = 0

        SetLanguage()
    End Sub


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        G_ModifyDimName = 0
        ' Excel adds 1 and model adds 2, so both checked gives 3 and neither gives 0.
        If CheckBoxExcel.Checked Then G_ModifyDimName = G_ModifyDimName + 1
        If CheckBoxModel.Checked Then G_ModifyDimName = G_ModifyDimName + 2

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        G_ModifyDimName = 0
        Me.Close()
    End Sub

    Private Sub CheckBoxModel_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxModel.CheckedChanged
        ' Checking model also checks Excel, while unchecking model leaves Excel as it is.
        If CheckBoxModel.Checked Then CheckBoxExcel.Checked = True

    End Sub


    Private Sub SetLanguage()
        '设定窗体语言
        Try
            ' With no language data loaded, the designer texts stay unchanged.
            If G_Languages Is Nothing Then Exit Sub

            LAB008001.Text = GetLanguage(LAB008001.Text, "LAB008001")
            CheckBoxModel.Text = GetLanguage(CheckBoxModel.Text, "CHK008001")
            CheckBoxExcel.Text = GetLanguage(CheckBoxExcel.Text, "CHK008002")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
