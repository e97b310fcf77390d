Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "授权"

    '机器码：本机名称与网卡地址；软件ID：软件名称与版本
    Private Sub btnGetID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetID.Click
        ' The machine ID hashes the computer name plus the MAC address of each non-loopback
        ' adapter, joined in enumeration order, so adding, removing or reordering an adapter gives
        ' a different ID.
        Try
            Dim macs As String = ""
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then macs &= nic.GetPhysicalAddress().ToString
            Next
            G_MCID = GetHashID(Environment.MachineName & macs)
            ' The software ID hashes the application title with its full version string, so any
            ' change of version gives a different software ID.
            G_SOFT_ID = GetHashID(My.Application.Info.Title & My.Application.Info.Version.ToString)
            ' G_CompanyName also follows the registration box here, the same way Set_ComName_Click
            ' sets it when editing ends.
            G_CompanyName = RegComName.Text
            TextMachID.Text = G_MCID
            TextSoftID.Text = G_SOFT_ID
            FunctionalModule()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: btnGetID")
        End Try
    End Sub

    Private Function GetHashID(ByVal text As String) As String
        Const chars As String = "0123456789ABCDEFGHJKLMNPQRSTUVWXYZ"
        GetHashID = ""
        ' SHA-1 yields 20 bytes, so every ID is 20 characters long; each byte picks a symbol by
        ' its remainder, e.g. byte 200 gives 200 Mod 34 = 30, which is "W".
        For Each b As Byte In SHA1.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(text)).Take(20)
            GetHashID &= chars(b Mod chars.Length)
        Next
    End Function

    Private Sub New_SN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles New_SN.CheckedChanged
        ' The serial box can be edited only while New_SN is checked.
        SN.ReadOnly = Not New_SN.Checked
    End Sub

    '修改完成后，公司名称用于注册，已授权版本同时作为产品分类名称
    Private Sub Set_ComName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Set_ComName.Click
        ' Checked means the company name is being edited; unchecking commits the text.
        RegComName.ReadOnly = Not Set_ComName.Checked
        If Set_ComName.Checked Then Exit Sub
        G_CompanyName = RegComName.Text
        ' Only a registered copy also takes the name as the product category name (S_ComName and
        ' G_ComProd).
        If G_RegOK Then
            S_ComName.Text = RegComName.Text
            G_ComProd = RegComName.Text
        End If
    End Sub

    '注册码与软件ID、机器码、公司名称一起发送到注册服务器
    Private Sub Reg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reg.Click
        ' An empty or all-blank serial stops here, before any network request.
        If SN.Text.Trim = "" Then
            msgStr = "请输入注册码。" : msgStr = GetLanguage(msgStr, "MSG001150") : MsgBox(msgStr)
            Exit Sub
        End If
        Dim answer As String
        Try
            Using client As New WebClient
                ' UTF-8 is used to decode the server's reply text.
                client.Encoding = System.Text.Encoding.UTF8
                ' The software ID, machine ID, company box text and trimmed serial go as the query
                ' parameters soft, mc, com and sn of a GET to My.Settings.RegServer.
                client.QueryString.Add("soft", G_SOFT_ID)
                client.QueryString.Add("mc", G_MCID)
                client.QueryString.Add("com", RegComName.Text)
                client.QueryString.Add("sn", SN.Text.Trim)
                answer = client.DownloadString(My.Settings.RegServer)
            End Using
        Catch ex As Exception
            ' Any failure of the request, such as no network or a bad server address, ends here
            ' with the exception text.
            msgStr = "无法连接注册服务器，请检查网络后重试。" : msgStr = GetLanguage(msgStr, "MSG001151") : MsgBox(msgStr & vbCrLf & ex.Message)
            Exit Sub
        End Try
        ' The server's reply is appended as it is to the localized message.
        msgStr = "注册未通过：" : msgStr = GetLanguage(msgStr, "MSG001152") : MsgBox(msgStr & answer)
    End Sub

    Private Sub LinkReg_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkReg.LinkClicked
        Dim formRP As New RegPage
        formRP.ShowDialog()
    End Sub

    '网页由系统的默认浏览器打开
    Private Sub LinkMore_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkMore.LinkClicked
        OpenPage(G_MoreInfo)
    End Sub

    Private Sub PictureBoxMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxMain.Click, logo3.Click
        OpenPage(G_MainPage)
    End Sub

#End Region

End Class
