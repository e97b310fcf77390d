Imports SolidWorks.Interop.sldworks

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "SolidWorks连接及选项"

    ''' <summary>
    ''' Connects to the running SolidWorks; when none runs, starts it if StartNew is set or
    ''' S_AutoOpenSW allows it. Throws when SolidWorks cannot be started.
    ''' </summary>
    Private Sub ConnectSldWorks(ByVal StartNew As Boolean)
        ' Returns at once when a connection already exists, so repeated calls reuse the same
        ' instance and never start a second one.
        If swApp IsNot Nothing Then Exit Sub
        Try
            ' GetObject with no path attaches to an instance that is already running; when none is
            ' running it throws, and the catch leaves swApp as Nothing.
            swApp = GetObject(, "SldWorks.Application")
        Catch ex As Exception
            swApp = Nothing
        End Try
        If swApp Is Nothing And (StartNew Or S_AutoOpenSW.Checked) Then
            swApp = CreateObject("SldWorks.Application")
            ' Not binds tighter than Or: with hiding on and showing off, Not True Or False gives
            ' False and the window is hidden; any other pair keeps it visible.
            swApp.Visible = Not S_HideWin.Checked Or S_ShowSwWin.Checked
            GetSWVersion()
        End If
    End Sub

    Private Sub S_AutoOpenSW_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles S_AutoOpenSW.CheckedChanged
        S_HideWin.Enabled = S_AutoOpenSW.Checked
        ' Clearing S_HideWin raises its own handler, which disables the dependent options and
        ' makes a connected window visible again.
        If Not S_AutoOpenSW.Checked Then S_HideWin.Checked = False
    End Sub

    Private Sub S_HideWin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles S_HideWin.CheckedChanged
        S_ShowSwWin.Enabled = S_HideWin.Checked
        S_ExitSldWorks.Enabled = S_HideWin.Checked
        ' Applies the same visibility rule as ConnectSldWorks straight away to a connected
        ' instance.
        If swApp IsNot Nothing Then swApp.Visible = Not S_HideWin.Checked Or S_ShowSwWin.Checked
    End Sub

    Private Sub S_ShowSwWin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles S_ShowSwWin.CheckedChanged
        If swApp IsNot Nothing Then swApp.Visible = Not S_HideWin.Checked Or S_ShowSwWin.Checked
    End Sub

    Private Sub S_ExitSldWorks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles S_ExitSldWorks.CheckedChanged
        ' The checkbox works as a one-shot action, and it does nothing while no instance is
        ' connected.
        If Not S_ExitSldWorks.Checked Or swApp Is Nothing Then Exit Sub
        swApp.ExitApp()
        swApp = Nothing
        ' Unchecking raises this handler again, which returns at the first line because the box is
        ' no longer checked.
        S_ExitSldWorks.Checked = False
    End Sub

    Private Sub S_GetAllDim_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles S_GetAllDim.CheckedChanged
        S_YesDim.Enabled = Not S_GetAllDim.Checked
        S_NoDim.Enabled = Not S_GetAllDim.Checked
    End Sub

    '压缩件先写入结构树，才可提取其属性及尺寸
    Private Sub S_SuppressTree_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles S_SuppressTree.CheckedChanged
        S_Suppress.Enabled = S_SuppressTree.Checked
        ' Clearing the tree option also clears S_Suppress, so S_Suppress is never left checked
        ' while it is disabled.
        If Not S_SuppressTree.Checked Then S_Suppress.Checked = False
    End Sub

    Private Sub S_BatchCoding_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles S_BatchCoding.CheckedChanged
        BC_NewCodFile.Enabled = S_BatchCoding.Checked
    End Sub

    '单独保存与快速模式（省略耗时步骤）不能同时使用
    Private Sub S_SaveEach_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles S_SaveEach.CheckedChanged, S_TestMode.CheckedChanged
        ' One handler serves both boxes. Only the box that was just checked clears the other, so
        ' the re-entry caused by that change sees an unchecked sender and does nothing.
        If sender Is S_SaveEach And S_SaveEach.Checked Then S_TestMode.Checked = False
        If sender Is S_TestMode And S_TestMode.Checked Then S_SaveEach.Checked = False
    End Sub

#End Region

End Class
