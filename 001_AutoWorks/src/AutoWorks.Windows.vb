' Places the SolidWorks frame and this form side by side in the primary screen's work area, shows
' a logo, blocks some tabs in the free edition, and loads translation tables. ResetSwWin gives
' SolidWorks the left 65% of the width and ResetMeWin gives the form the remaining 35%. The tab
' handlers send unregistered users back to an allowed tab after a modal notice. LoadLanguage fills
' three ID/text arrays from SQLite for the language shown in S_Language.
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel
Imports sw = SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports System.Data.SQLite
Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region "显示logo"
    Private Sub ShowLogoPic(Logopath As String)
        Try
            Dim image As System.Drawing.Image = Nothing
            ' Dir returns an empty string when no file matches, so a missing logo leaves the
            ' current image in place.
            If Dir(Logopath, FileAttribute.Normal) <> "" Then
                ' Image.FromFile keeps the file locked for as long as the image is alive.
                image = System.Drawing.Image.FromFile(Logopath)
                SKLogo1.Image = image
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: ShowLogoPic")
        End Try
    End Sub
#End Region
#Region "重置窗口位置及大小"


    ''使sw窗口达到最佳状态
    Private Sub ResetSwWin()
        Try
            If swApp Is Nothing Then
                ' The second check is needed because connecting can fail and leave swApp as
                ' Nothing.
                Call ConnectSldWorks(True)
            End If
            If swApp Is Nothing Then
                Exit Sub
            End If

            ''-------------------------------------------
            Dim SW_W As Integer
            Dim SW_H As Integer
            '设置软件尺寸
            Dim w As Int32
            Dim h As Int32
            w = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
            h = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height

            ' With a ScaleX of 1 and a 1920-wide work area, SW_W is 1920 and FrameWidth becomes
            ' 1248.
            SW_W = w * AutoWorks.ScaleX    '设定SW宽
            SW_H = h * AutoWorks.ScaleY    '设定SW高


            '设置软件位置和尺寸
            swApp.FrameState = swWindowState_e.swWindowNormal '先设为常规状态
            swApp.FrameTop = 0
            swApp.FrameLeft = -5
            swApp.FrameWidth = SW_W * 0.65
            swApp.FrameHeight = SW_H
            swApp.FrameState = swWindowState_e.swWindowNormal '设为常规状态
            Dim swModel As sw.ModelDoc2 = Nothing
            swModel = swApp.ActiveDoc
            If swModel IsNot Nothing Then
                ' Zooming after the resize fits the active model to the new frame size. If no
                ' document is open, the zoom is skipped.
                swModel.ViewZoomtofit2()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''使我的窗口达到最佳状态
    Private Sub ResetMeWin()
        Try
            Dim w As Int32
            Dim h As Int32
            w = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
            h = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height
            ' The form is restored first so the new bounds apply to a normal window.
            Me.WindowState = FormWindowState.Normal '先设为常规状态
            Me.Top = 0
            Me.Left = -5
            ' For a 1920-wide work area this gives Left 1233 and Width 687, up to the right edge.
            Me.Left = w * 0.65 - 15
            Me.Width = w * 0.35 + 15
            Me.Height = h
            Me.WindowState = FormWindowState.Normal
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

    Private Sub TabControlMain_Selected(sender As Object, e As TabControlEventArgs) Handles TabControlMain.Selected
        Try
            If G_RegOK = False Then
                ' ShowDialog is modal, so the switch back to the registration tab is queued only
                ' after the notice closes. BeginInvoke runs it after this Selected event finishes
                ' instead of inside it.
                If e.TabPage.Name = "TabPageAsm" Then
                    G_SksInfo = "    您的软件为免费体验版，不支持自动装配功能。" + vbCrLf + "    感谢您的参与和评估，如需更多功能，请联系我们。"
                    Dim COM As New MelvoViaSoft()
                    COM.ShowDialog()
                    BeginInvoke(Sub() TabControlMain.SelectedTab = TabPageReg)
                End If

                If e.TabPage.Name = "TabPageAdv" Then
                    G_SksInfo = "    您的软件为免费体验版，不支持高级管理功能。" + vbCrLf + "    感谢您的参与和评估，如需更多功能，请联系我们。"
                    Dim COM As New MelvoViaSoft()
                    COM.ShowDialog()
                    BeginInvoke(Sub() TabControlMain.SelectedTab = TabPageReg)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "错误位置：TabControlMain")
        End Try
    End Sub

    Private Sub TabControlSet_Selected(sender As Object, e As TabControlEventArgs) Handles TabControlSet.Selected
        Try
            If G_RegOK = False Then
                ' Only TAB004003 is gated here. The user is returned to TAB004001.
                If e.TabPage.Name = "TAB004003" Then
                    G_SksInfo = "    您的软件为免费体验版，不支持高级选项。" + vbCrLf + "    感谢您的参与和评估，如需更多功能，请联系我们。"
                    Dim COM As New MelvoViaSoft()
                    COM.ShowDialog()
                    BeginInvoke(Sub() TabControlSet.SelectedTab = TAB004001)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "错误位置：TabControlSet")
        End Try
    End Sub

    Private Sub LoadLanguage(Optional ByVal CN As Boolean = False)
        Try
            ' Err holds a stage marker that is appended to the error message, showing which query
            ' or row failed.
            Err = 0
            G_Languages = Nothing
            ' Simplified Chinese loads nothing and leaves G_Languages as Nothing, unless CN is
            ' True, which forces a load.
            If CN = False Then
                If S_Language.Text = "中文简体" Then
                    Exit Sub
                End If
            End If

            Err = 1
            ' Single quotes are doubled so a language name containing an apostrophe stays inside
            ' the SQL literal.
            Dim SQL As String = "Select ID, LangText From SK_Languages WHERE (LangType = '" & S_Language.Text.Replace("'", "''") & "')"
            Dim DT As DataTable = QuerySQLite(SQL, "")
            Err = 2
            ' A failed first query ends the load before the tips and max tables are read.
            If DT Is Nothing Then
                Exit Sub
            End If
            If DT.Rows.Count = 0 Then

            Else
                ' Each row becomes one array entry: column 0 holds the ID and column 1 the text.
                ' With no rows, G_Languages stays Nothing.
                ReDim G_Languages(0 To DT.Rows.Count - 1, 0 To 1)
                For i As Integer = 0 To DT.Rows.Count - 1
                    Err = 2 & "." & i
                    G_Languages(i, 0) = DT.Rows(i).Item(0)
                    G_Languages(i, 1) = DT.Rows(i).Item(1)
                Next
            End If

            SQL = "Select ID, LangText From SK_LanguageTips WHERE (LangType = '" & S_Language.Text.Replace("'", "''") & "')"
            DT = QuerySQLite(SQL, "")
            Err = 3
            ' Unlike G_Languages, this array is not cleared first. An empty or failed query leaves
            ' the previous tips in place.
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then

            Else
                ReDim G_LanguageTips(0 To DT.Rows.Count - 1, 0 To 1)
                For i As Integer = 0 To DT.Rows.Count - 1
                    Err = 3 & "." & i
                    G_LanguageTips(i, 0) = DT.Rows(i).Item(0)
                    G_LanguageTips(i, 1) = DT.Rows(i).Item(1)
                Next
            End If

            SQL = "Select ID, LangText From SK_LanguageMax WHERE (LangType = '" & S_Language.Text.Replace("'", "''") & "')"
            DT = QuerySQLite(SQL, "")
            Err = 4
            ' As with the tips, G_LanguageMax keeps its earlier contents when this query returns
            ' nothing.
            If DT Is Nothing OrElse DT.Rows.Count = 0 Then

            Else
                ReDim G_LanguageMax(0 To DT.Rows.Count - 1, 0 To 1)
                For i As Integer = 0 To DT.Rows.Count - 1
                    Err = 4 & "." & i
                    G_LanguageMax(i, 0) = DT.Rows(i).Item(0)
                    G_LanguageMax(i, 1) = DT.Rows(i).Item(1)
                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "LoadLanguage-" & Err)
        End Try
    End Sub

End Class
