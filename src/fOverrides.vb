''' <summary>
''' Lets the user view, change or clear nine override values kept in the "Overrides" section of
''' AppState.Config. The drop-down chooses a key, and txtEV shows its stored value or its AppState
''' default, after normalizing it. Set writes the key, Reset deletes it and Reset All deletes the
''' section. Each of these calls AppState.LoadSettings so the program picks up the change. OldText
''' holds the last loaded or saved text, so Set is enabled only for a valid, changed value, and the
''' chosen entry and window position persist between openings.
''' </summary>
Public Class fOverrides

#Region "Form Methods"

    ''' <summary>
    ''' The baseline that edits are compared against to decide whether Set is enabled.
    ''' </summary>
    Private OldText As String
	Private Sub fOverrides_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.Icon = My.Resources.GetAppIcon()
		Localizer.LoadLanguage()
		AppSettings.LoadOverridesWindowPosition()
		' This item order fixes the index saved as lastOverride, so reordering changes which entry
		' a saved index restores.
		cmbEVSelect.Items.AddRange(New Object() {Localizer.OverrideOptionOne, Localizer.OverrideOptionTwo, Localizer.OverrideOptionThree, Localizer.OverrideOptionFour, Localizer.OverrideOptionFive, Localizer.OverrideOptionSix, Localizer.OverrideOptionSeven, Localizer.OverrideOptionEight, Localizer.OverrideOptionNine})
		' Assigning the index raises SelectedIndexChanged, which fills txtEV and sets OldText.
		cmbEVSelect.SelectedIndex = AppState.Config.ReadInteger("Interface", "lastOverride", 0)
        btnSet.Enabled = False
	End Sub

	Private Sub fOverrides_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		AppSettings.SaveOverridesWindowPosition()
		AppState.Config.WriteInteger("Interface", "lastOverride", cmbEVSelect.SelectedIndex)
		Me.Dispose()
	End Sub
#End Region

    ''' <summary>
    ''' Cases match the displayed text rather than the index. Each option maps to one key and its
    ''' AppState default, which is returned when the key is absent. The same option-to-key table is
    ''' repeated in btnSet_Click and btnReset_Click, so all three must stay in step.
    ''' </summary>
    Private Sub cmbEVSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEVSelect.SelectedIndexChanged
        Dim iniSection As String = "Overrides"
        Select Case cmbEVSelect.Text
            Case Localizer.OverrideOptionThree
                txtEV.Text = PathChecker.NormalizePath(AppState.Config.ReadString(iniSection, "EVO_SearchPaths", AppState.DefaultSearchPaths))
            Case Localizer.OverrideOptionNine
                txtEV.Text = PathChecker.NormalizePath(AppState.Config.ReadString(iniSection, "EVO_Auth_Title", AppState.DefaultAuthTitle))
            Case Localizer.OverrideOptionTwo
                txtEV.Text = PathChecker.NormalizePath(AppState.Config.ReadString(iniSection, "EVO_Arc_User", AppState.DefaultArcUser))
            Case Localizer.OverrideOptionFour
                txtEV.Text = PathChecker.NormalizePath(AppState.Config.ReadString(iniSection, "EVO_Arc_Url", AppState.DefaultArcUrl))
            Case Localizer.OverrideOptionOne
                txtEV.Text = PathChecker.NormalizePath(AppState.Config.ReadString(iniSection, "EVO_Creator_User", AppState.DefaultCreatorUser))
            Case Localizer.OverrideOptionFive
                txtEV.Text = PathChecker.NormalizePath(AppState.Config.ReadString(iniSection, "EVO_Creator_Url", AppState.DefaultCreatorUrl))
            Case Localizer.OverrideOptionSix
                txtEV.Text = PathChecker.NormalizePath(AppState.Config.ReadString(iniSection, "EVO_Creator_Origin", AppState.DefaultCreatorOrigin))
            Case Localizer.OverrideOptionSeven
                txtEV.Text = PathChecker.NormalizePath(AppState.Config.ReadString(iniSection, "EVO_Creator_Test", AppState.DefaultCreatorTest))
            Case Localizer.OverrideOptionEight
                txtEV.Text = PathChecker.NormalizePath(AppState.Config.ReadString(iniSection, "EVO_Ori_Ver", AppState.DefaultOriVer))
        End Select
        ' Filling txtEV raises TextChanged before OldText is updated, which can enable Set.
        ' Recording the baseline and disabling Set afterward keeps an unedited value from looking
        ' savable.
        OldText = txtEV.Text
		btnSet.Enabled = False
	End Sub

    ''' <summary>
    ''' Stores the text exactly as shown, under the same key the loader reads for the selected
    ''' option.
    ''' </summary>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim iniSection As String = "Overrides"
        Select Case cmbEVSelect.Text
            Case Localizer.OverrideOptionThree
                AppState.Config.WriteString(iniSection, "EVO_SearchPaths", txtEV.Text)
            Case Localizer.OverrideOptionNine
                AppState.Config.WriteString(iniSection, "EVO_Auth_Title", txtEV.Text)
            Case Localizer.OverrideOptionTwo
                AppState.Config.WriteString(iniSection, "EVO_Arc_User", txtEV.Text)
            Case Localizer.OverrideOptionFour
                AppState.Config.WriteString(iniSection, "EVO_Arc_Url", txtEV.Text)
            Case Localizer.OverrideOptionOne
                AppState.Config.WriteString(iniSection, "EVO_Creator_User", txtEV.Text)
            Case Localizer.OverrideOptionFive
                AppState.Config.WriteString(iniSection, "EVO_Creator_Url", txtEV.Text)
            Case Localizer.OverrideOptionSix
                AppState.Config.WriteString(iniSection, "EVO_Creator_Origin", txtEV.Text)
            Case Localizer.OverrideOptionSeven
                AppState.Config.WriteString(iniSection, "EVO_Creator_Test", txtEV.Text)
            Case Localizer.OverrideOptionEight
                AppState.Config.WriteString(iniSection, "EVO_Ori_Ver", txtEV.Text)
        End Select
        OldText = txtEV.Text
        btnSet.Enabled = False
        ' Reloads settings so the rest of the program sees the new override.
        AppState.LoadSettings()
    End Sub

    ''' <summary>
    ''' Once the key is deleted, the next read falls back to the AppState default. Calling the
    ''' selection handler then shows that default and resets OldText.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim iniSection As String = "Overrides"
        Select Case cmbEVSelect.Text
            Case Localizer.OverrideOptionThree
                AppState.Config.DeleteKey(iniSection, "EVO_SearchPaths")
            Case Localizer.OverrideOptionNine
                AppState.Config.DeleteKey(iniSection, "EVO_Auth_Title")
            Case Localizer.OverrideOptionTwo
                AppState.Config.DeleteKey(iniSection, "EVO_Arc_User")
            Case Localizer.OverrideOptionFour
                AppState.Config.DeleteKey(iniSection, "EVO_Arc_Url")
            Case Localizer.OverrideOptionOne
                AppState.Config.DeleteKey(iniSection, "EVO_Creator_User")
            Case Localizer.OverrideOptionFive
                AppState.Config.DeleteKey(iniSection, "EVO_Creator_Url")
            Case Localizer.OverrideOptionSix
                AppState.Config.DeleteKey(iniSection, "EVO_Creator_Origin")
            Case Localizer.OverrideOptionSeven
                AppState.Config.DeleteKey(iniSection, "EVO_Creator_Test")
            Case Localizer.OverrideOptionEight
                AppState.Config.DeleteKey(iniSection, "EVO_Ori_Ver")
        End Select
        AppState.LoadSettings()
        cmbEVSelect_SelectedIndexChanged(Me, Nothing)
        btnSet.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears every override at once. The reload and refresh then show the default for the selected
    ''' entry.
    ''' </summary>
    Private Sub btnResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetAll.Click
        AppState.Config.DeleteSection("Overrides")
        AppState.LoadSettings()
        cmbEVSelect_SelectedIndexChanged(Me, Nothing)
        btnSet.Enabled = False
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' The dialog starts at the current text only when it names an existing directory.
        If IO.Directory.Exists(Me.txtEV.Text) Then PathBrowse.SelectedPath = txtEV.Text
        ' The box is changed only when the dialog ends with OK on an existing directory.
        If PathBrowse.ShowDialog() = DialogResult.OK AndAlso IO.Directory.Exists(PathBrowse.SelectedPath) Then txtEV.Text = PathBrowse.SelectedPath
    End Sub

    Private Sub txtEV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEV.LostFocus
        ' The new text raises TextChanged, so the normalized form is what gets compared with
        ' OldText.
        txtEV.Text = PathChecker.NormalizePath(txtEV.Text)
    End Sub

	''' <summary>
	''' The fore color also serves as the validity flag. For example, with OldText "C:\A", typing
	''' "C:\B" enables Set if IsValidPath accepts it, and typing "C:\A" again disables it.
	''' </summary>
	Private Sub txtEV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEV.TextChanged
		If PathChecker.IsValidPath(Me.txtEV.Text) Then
			txtEV.ForeColor = Color.Black
		Else
			txtEV.ForeColor = Color.Red
		End If
		If txtEV.ForeColor = Color.Black AndAlso txtEV.Text <> OldText Then
			btnSet.Enabled = True
		Else
			btnSet.Enabled = False
		End If
	End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help page with the system's default handler.
        Process.Start("http://docs.example/0-Advanced#$0361")
    End Sub


End Class
