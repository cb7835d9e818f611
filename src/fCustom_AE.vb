' Dialog for adding or editing one named custom entry, whose fields are a data path, include and
' exclude masks, a registry path and a note. The load handler restores the window position and the
' closing handler saves it. The text boxes clean or check their input as it is typed. btnAE_Click
' checks the name and path, then stores the entry through Create_Entry and updates the list view
' on the fCustom form. AppState.AE_FeatureToEdit chooses the mode, and AppState.AE_NameToEdit
' gives the name being edited. The two mask boxes share one row, and their focus handlers
' rearrange that row.
Partial Public Class fCustom_AE

    Private Const AE_Help As String = "http://www.backup-tool.example/backup_manager.htm"

    Private Sub fCustom_AE_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = My.Resources.GetAppIcon()
        Localizer.LoadLanguage() : AppSettings.LoadCustomEditorWindowPosition()
    End Sub

    Private Sub fCustom_AE_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AppSettings.SaveCustomEditorWindowPosition()
        Me.Dispose()
    End Sub

#Region "Textbox Validation"
    Private Sub txtEntry_TextChanged(sender As Object, e As EventArgs) Handles txtEntry.TextChanged
        ' Setting Text moves the caret, so the caret position is saved here and put back
        ' afterwards. Without this, each key typed would jump the caret.
        Dim intPosition As Int32 = txtEntry.SelectionStart
        Me.txtEntry.Text = PathChecker.ToSafeFileName(txtEntry.Text)
        txtEntry.SelectionStart = intPosition
    End Sub

    Private Sub txtDataPath_GotFocus(sender As Object, e As EventArgs) Handles txtDataPath.GotFocus
        ' Clears the placeholder text so the user can type, and only when the box still shows the
        ' placeholder.
        If txtDataPath.Text = Localizer.DefaultPathText Then txtDataPath.Text = String.Empty
    End Sub

    Private Sub txtDataPath_LostFocus(sender As Object, e As EventArgs) Handles txtDataPath.LostFocus
        If txtDataPath.Text.Trim = String.Empty Then txtDataPath.Text = Localizer.DefaultPathText
        ' Black text means txtDataPath_TextChanged judged the path valid, so only valid paths are
        ' normalized.
        If txtDataPath.ForeColor = Color.Black Then txtDataPath.Text = PathChecker.NormalizePath(txtDataPath.Text)
    End Sub

    Private Sub txtDataPath_TextChanged(sender As Object, e As EventArgs) Handles txtDataPath.TextChanged
        ' The text colour set here is the flag that the lost-focus handler and btnAE_Click read
        ' later.
        If PathChecker.IsValidPath(txtDataPath.Text) Then
            txtDataPath.ForeColor = Color.Black
            pctDLV.Image = My.Resources.GetValidImage()
        Else
            txtDataPath.ForeColor = Color.Red
            pctDLV.Image = My.Resources.GetInvalidImage()
        End If
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' The folder must still exist after the dialog closes before its path is copied in.
        If AEBrowse.ShowDialog() = DialogResult.OK AndAlso IO.Directory.Exists(AEBrowse.SelectedPath) Then
            txtDataPath.Text = AEBrowse.SelectedPath
        End If
    End Sub
#End Region

#Region "btnAE.Click"
    Private Sub btnAE_Click(sender As Object, e As EventArgs) Handles btnAE.Click
        txtEntry.Text = txtEntry.Text.Trim : txtMaskInclude.Text = txtMaskInclude.Text.Trim : txtMaskExclude.Text = txtMaskExclude.Text.Trim : txtRegPath.Text = txtRegPath.Text.Trim
        If txtEntry.Text = String.Empty Then
            MessageBox.Show(Localizer.IgnoreFirstText, Localizer.CustomTenthText, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        ElseIf txtDataPath.ForeColor = Color.Red Then
            MessageBox.Show(Localizer.IgnoreSecondText, Localizer.CustomTenthText, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Else
            ' Only "Add" and "Edit" do anything. Any other value leaves the dialog open with
            ' nothing saved.
            Select Case AppState.AE_FeatureToEdit
                Case "Add"

                    ' Names are the keys in ListedEntries and must stay unique, because
                    ' Create_Entry adds the entry under this name.
                    If PageListing.ListedEntries.ContainsKey(txtEntry.Text) Then
                        MessageBox.Show(Localizer.CustomEighthText & ControlChars.Quote & txtEntry.Text & ControlChars.Quote & Localizer.CustomNinthText, Localizer.CustomTenthText, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Else

                        ' Create_Entry fills this new instance and stores it.
                        Dim pAddEntry As New PageListing.PageEntry
                        pAddEntry = Create_Entry(pAddEntry)
                        My.Forms.fCustom.alvCustom.Items.Add(txtEntry.Text) : ListViewManager.UpdateCustomFormState()
                        Me.Close()

                    End If

                Case "Edit"

                    ' When the name is unchanged, the stored entry is removed and added again with
                    ' the new field values. The list row already shows this name, so it is left
                    ' alone.
                    If AppState.AE_NameToEdit = txtEntry.Text Then


                        PageListing.ListedEntries.Remove(txtEntry.Text)
                        Dim pAddEntry As New PageListing.PageEntry
                        pAddEntry = Create_Entry(pAddEntry)
                        ListViewManager.UpdateCustomFormState()
                        Me.Close()

                    Else : If PageListing.ListedEntries.ContainsKey(txtEntry.Text) Then
                            MessageBox.Show(Localizer.CustomEighthText & ControlChars.Quote & txtEntry.Text & ControlChars.Quote & Localizer.CustomNinthText, Localizer.CustomTenthText, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Else

                            ' The old key goes before the new one is added. The list row is
                            ' replaced through the first selected index, so an item must be
                            ' selected in alvCustom. The renamed entry is appended at the end.
                            PageListing.ListedEntries.Remove(AppState.AE_NameToEdit)
                            Dim pAddEntry As New PageListing.PageEntry
                            pAddEntry = Create_Entry(pAddEntry)

                            My.Forms.fCustom.alvCustom.Items.RemoveAt(My.Forms.fCustom.alvCustom.SelectedIndices(0))
                            My.Forms.fCustom.alvCustom.Items.Add(txtEntry.Text)
                            ListViewManager.UpdateCustomFormState()
                            Me.Close()

                        End If
                    End If

            End Select
        End If
    End Sub
#End Region

#Region "btnClear.Click"
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' The path box goes back to the placeholder text, not empty, so it matches the empty state
        ' that the focus handlers expect.
        txtEntry.Clear() : txtDataPath.Text = Localizer.DefaultPathText : txtMaskInclude.Clear() : txtMaskExclude.Clear() : txtRegPath.Clear() : txtNote.Clear()
    End Sub
#End Region

#Region "btnHelp"
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' The help address is handed to the shell, which opens it with the default handler.
        Process.Start(AE_Help)
    End Sub
#End Region

    ''' <summary>
    ''' Copies the form fields into the entry and registers it in ListedEntries under its name.
    ''' Callers must first remove or rule out an existing key with that name. The include mask goes
    ''' to Timestamp, the exclude mask to Source, the registry path to Summary and the note to
    ''' Warning.
    ''' </summary>
    Private Function Create_Entry(pAddEntry As PageListing.PageEntry) As PageListing.PageEntry
        pAddEntry.Name = txtEntry.Text : pAddEntry.Location = txtDataPath.Text : pAddEntry.Timestamp = txtMaskInclude.Text : pAddEntry.Source = txtMaskExclude.Text : pAddEntry.Summary = txtRegPath.Text : pAddEntry.Warning = txtNote.Text
        PageListing.ListedEntries.Add(txtEntry.Text, pAddEntry)
        Return pAddEntry
    End Function

    Private Sub txtMaskInclude_GotFocus(sender As Object, e As EventArgs) Handles txtMaskInclude.GotFocus
        ' The focused include box widens to 240 and the exclude box shrinks to 46 at x=254. The
        ' exclude label is hidden because its small box has no room for it.
        txtMaskExclude.Width = 46 : txtMaskExclude.Location = New Point(254, 123) : lblMaskExclude.Visible = False
        txtMaskInclude.Width = 240
        lblMaskInclude.Visible = True

    End Sub

    Private Sub txtMaskExclude_GotFocus(sender As Object, e As EventArgs) Handles txtMaskExclude.GotFocus
        txtMaskInclude.Width = 46 : lblMaskInclude.Visible = False
        ' This is the mirror layout: the exclude box moves left to x=61 at width 240 and the
        ' include box shrinks to 46.
        txtMaskExclude.Width = 240 : txtMaskExclude.Location = New Point(61, 123)
        lblMaskExclude.Location = New Point(58, 107) : lblMaskExclude.Visible = True
    End Sub

    Private Sub txtMaskInclude_LostFocus(sender As Object, e As EventArgs) Handles txtMaskInclude.LostFocus
        ' If focus has already gone to the other mask box, its GotFocus layout is kept and not
        ' reset.
        If Not txtMaskExclude.Focused Then
            Lost_Focus()
        End If
    End Sub

    Private Sub txtMaskExclude_LostFocus(sender As Object, e As EventArgs) Handles txtMaskExclude.LostFocus
        If Not txtMaskInclude.Focused Then
            Lost_Focus()
        End If
    End Sub

    Private Sub Lost_Focus()
        ' Restores the resting layout: two boxes 143 wide, at x=9 and x=157, each label 3 pixels
        ' left of its box and 16 pixels above it.
        txtMaskInclude.Width = 143 : txtMaskExclude.Width = 143
        txtMaskInclude.Location = New Point(9, 123) : txtMaskExclude.Location = New Point(157, 123)
        lblMaskInclude.Visible = True : lblMaskExclude.Visible = True
        lblMaskInclude.Location = New Point(6, 107) : lblMaskExclude.Location = New Point(154, 107)
    End Sub

End Class
