''' <summary>
''' Form that fills RichTextInfo from G_SksInfo on load and sends clicks on the picture or links to
''' OpenPage with G_MainPage or G_MoreInfo, while LinkReg opens RegPage.
''' </summary>
Public Class MelvoViaSoft

  Private Sub MelvoViaSoft_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    ' The text is copied at Load, so later changes to G_SksInfo do not appear until the form loads
    ' again.
    RichTextInfo.Text = G_SksInfo
  End Sub

  Private Sub PictureSKS_Click(sender As Object, e As System.EventArgs) Handles PictureSKS.Click
    OpenPage(G_MainPage)
  End Sub

  Private Sub LinkAbout_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAbout.LinkClicked
    ' This link goes to the same page as the picture click.
    OpenPage(G_MainPage)
  End Sub

  Private Sub LinkAdv_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAdv.LinkClicked
    OpenPage(G_MoreInfo)
  End Sub

  Private Sub LinkReg_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkReg.LinkClicked
    Dim formRP As New RegPage
    ' ShowDialog is modal, so this handler waits until RegPage closes.
    formRP.ShowDialog()
  End Sub

End Class
