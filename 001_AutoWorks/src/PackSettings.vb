''' <summary>
''' A dialog that loads the global rename and packing settings into its controls and, on OK, writes
''' the edited values back into the same globals. G_PackSettings records how the dialog ended: True
''' after OK, False after Cancel, and unchanged if the form is closed any other way. When G_RegOK is
''' False, the suffix, the property-rename option and library packing are locked. Captions are
''' translated first, before any values are loaded.
''' </summary>
Public Class PackSettings
    Private Sub PackSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            SetLanguage()
            ' Only one option is set here, and OK reads back only ReNameReplace.Checked to rebuild
            ' G_ReNameReplace.
            If G_ReNameReplace = True Then ReNameReplace.Checked = True Else ReNameProp.Checked = True
            S_RenameRule.Text = G_RenameRule
            S_Prefix.Text = G_Prefix
            S_Suffix.Text = G_Suffix
            S_IgnoreCase.Checked = G_IgnoreCase
            S_Search.Text = G_Search
            S_NewStr.Text = G_NewStr
            S_PackLib.Checked = G_PackLib
            ' The locked suffix "-{NEW}" is what OK then writes into G_Suffix, replacing the
            ' stored value.
            If G_RegOK = False Then
                S_Suffix.Text = "-{NEW}"
                S_Suffix.Enabled = False
                ReNameProp.Enabled = False
                ' S_PackLib opens checked and, when disabled here, OK always stores True.
                S_PackLib.Checked = True
                S_PackLib.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            ' G_packOK is cleared on every OK, before any of the settings are stored.
            G_packOK = False
            G_ReNameReplace = ReNameReplace.Checked
            G_RenameRule = S_RenameRule.Text
            G_Prefix = S_Prefix.Text
            G_Suffix = S_Suffix.Text
            G_IgnoreCase = S_IgnoreCase.Checked
            G_Search = S_Search.Text
            G_NewStr = S_NewStr.Text
            G_PackLib = S_PackLib.Checked
            G_PackSettings = True
            ' Close runs only after every assignment succeeds; an exception skips it and the form
            ' stays open without a message.
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' No settings are written, so the globals keep their earlier values.
        G_PackSettings = False
        Me.Close()
    End Sub

    Private Sub SetLanguage()
        Try
            ' With no language table loaded, the designer captions stay as they are.
            If G_Languages Is Nothing Then Exit Sub

            GRP007001.Text = GetLanguage(GRP007001.Text, "GRP007001")
            GRP007002.Text = GetLanguage(GRP007002.Text, "GRP007002")
            GRP007003.Text = GetLanguage(GRP007003.Text, "GRP007003")

            LAB007001.Text = GetLanguage(LAB007001.Text, "LAB007001")
            LAB007002.Text = GetLanguage(LAB007002.Text, "LAB007002")
            LAB007003.Text = GetLanguage(LAB007003.Text, "LAB007003")
            LAB007004.Text = GetLanguage(LAB007004.Text, "LAB007004")
            LAB007005.Text = GetLanguage(LAB007005.Text, "LAB007005")
            LAB007006.Text = GetLanguage(LAB007006.Text, "LAB007006")
            LAB007007.Text = GetLanguage(LAB007007.Text, "LAB007007")

            ReNameReplace.Text = GetLanguage(ReNameReplace.Text, "RDB007001")
            ReNameProp.Text = GetLanguage(ReNameProp.Text, "RDB007002")
            S_PackLib.Text = GetLanguage(S_PackLib.Text, "CHK007001")
            S_IgnoreCase.Text = GetLanguage(S_IgnoreCase.Text, "CHK007002")

        Catch ex As Exception
            ' Any caption after the failing one keeps its untranslated text.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
