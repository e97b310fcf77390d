''' <summary>
''' Loads shared PublicVariables values into the ID boxes, calls RegLoad, then shows G_RegPage in
''' the embedded browser; clicking the picture opens the main page and clicking the label opens an
''' email link.
''' </summary>
Public Class RegPage
    Private Sub RegPage_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        TextSoftID.Text = PublicVariables.G_SOFT_ID
        ' The machine ID is shown as the company name, a hyphen, then G_MCID.
        TextMachID.Text = PublicVariables.G_CompanyName & "-" & PublicVariables.G_MCID
        PublicVariables.RegLoad()

        WebBrowserReg.Navigate(PublicVariables.G_RegPage)

    End Sub

    Private Sub PictureBoxPage_Click(sender As System.Object, e As System.EventArgs) Handles PictureBoxPage.Click
        PublicVariables.OpenPage(PublicVariables.G_MainPage)

    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click
        PublicVariables.OpenPage("mailto:" & PublicVariables.Email)

    End Sub
End Class
