Imports AW = AutoWorks

Public Class RegTests
    Inherits FormTest

    <Fact>
    Public Sub RefreshShowsTheMachineCodeAndSoftwareID()
        ' Cleared first so the assertions prove the button fills both boxes.
        Form.TextMachID.Text = "" : Form.TextSoftID.Text = ""
        Click(Form.btnGetID)
        ' The machine code is 20 upper-case letters or digits.
        Assert.Matches("^[0-9A-Z]{20}$", Form.TextMachID.Text)
        Assert.Equal(AW.G_MCID, Form.TextMachID.Text)
        Assert.Equal(AW.G_SOFT_ID, Form.TextSoftID.Text)
        Assert.NotEqual(Form.TextMachID.Text, Form.TextSoftID.Text)
    End Sub

    <Fact>
    Public Sub BoxesMakeTheCodeAndCompanyEditable()
        ' New_SN toggles whether the code box can be edited.
        Form.New_SN.Checked = True
        Assert.False(Form.SN.ReadOnly)
        Form.New_SN.Checked = False
        Assert.True(Form.SN.ReadOnly)
        ' The first click unlocks the company box; the second locks it and stores the typed name
        ' in G_CompanyName.
        Click(Form.Set_ComName)
        Assert.False(Form.RegComName.ReadOnly)
        Form.RegComName.Text = "新公司"
        Click(Form.Set_ComName)
        Assert.True(Form.RegComName.ReadOnly)
        Assert.Equal("新公司", AW.G_CompanyName)
        Assert.Equal(AW.G_EX_SK, AW.G_ComProd)
    End Sub

    <Fact>
    Public Sub RegistrationIsRefusedAndTheCopyStaysUnregistered()
        ' A local registration server; the RegServer setting is pointed at it and restored in
        ' Finally so later tests see the saved address.
        Dim server As New RegServer.RegServer
        server.Start("http://127.0.0.1:18765/")
        Dim saved = AW.My.Settings.RegServer
        AW.My.Settings.RegServer = "http://127.0.0.1:18765/reg"
        Try
            Form.SN.Text = ""
            ' An empty code is refused with a prompt before any request; the next click reaches
            ' the server, and the last one runs after Stop to get the connection error.
            Click(Form.Reg)
            Form.SN.Text = "ABCD-1234"
            Click(Form.Reg)
            server.Stop()
            Click(Form.Reg)
        Finally
            AW.My.Settings.RegServer = saved
        End Try
        Assert.Equal("请输入注册码。", Dialogs.Texts(0))
        Assert.Equal("注册未通过：REFUSED", Dialogs.Texts(1))
        Assert.StartsWith("无法连接注册服务器", Dialogs.Texts(2))
        Assert.False(AW.G_RegOK)
        ' A refused or failed registration must leave every edition flag False.
        Assert.DoesNotContain(True, AW.G_RegEdition)
    End Sub

    <Fact>
    Public Sub LinksOpenTheRegistrationPageAndTheWebPages()
        Click(Form.btnGetID)
        Dim page As Form = Nothing
        ' Captures whatever form the link opens.
        Dialogs.OnDialog = Sub(d) page = d
        Form.TabControlMain.SelectedTab = Form.TabPageReg
        Form.LinkReg.Links(0).Visited = False
        ' OnLinkClicked is protected, so reflection raises LinkClicked the way a real click does.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form.LinkReg, {New LinkLabelLinkClickedEventArgs(Form.LinkReg.Links(0))})
        Assert.IsType(Of AW.RegPage)(page)
        Assert.Equal(AW.G_SOFT_ID, page.Controls.Find("TextSoftID", True)(0).Text)
        ' The registration page address is built on the configured server setting.
        Assert.StartsWith(AW.My.Settings.RegServer, AW.G_RegPage)
        ' Web pages open through xdg-open.
        Dim log = WithXdgOpen(Sub()
                                  GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form.LinkMore, {New LinkLabelLinkClickedEventArgs(Form.LinkMore.Links(0))})
                                  Click(Form.logo3)
                                  AW.G_SksInfo = "通知"
                                  Using notice As New AW.MelvoViaSoft
                                      notice.Show()
                                      Assert.Equal("通知", notice.RichTextInfo.Text)
                                      Dim link = notice.LinkAdv
                                      GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                                  End Using
                                  Click(page.Controls.Find("Label1", True)(0))
                              End Sub)
        Dim t = Now
        ' The opener runs asynchronously, so this waits up to 10 s for all 4 lines.
        While (Not File.Exists(log) OrElse File.ReadAllLines(log).Length < 4) And (Now - t).TotalSeconds < 10
            Threading.Thread.Sleep(100)
        End While
        ' Expected order: LinkMore, logo3, the notice's link, then Label1 of the registration
        ' page.
        Assert.Equal({AW.G_MoreInfo, AW.G_MainPage, AW.G_MoreInfo, "mailto:info@mailhost.example"}, File.ReadAllLines(log))
    End Sub
End Class
