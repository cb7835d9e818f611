''' <summary>
''' Edits one custom entry, made of a name, data folder, file mask, optional registry key and note,
''' and stores it in RecordCatalog.Entries, keyed by name, while keeping the name in the main form's
''' EntryListView in step. The data path box's ForeColor doubles as its validity flag: TextChanged
''' paints it black or red from IsDirectoryWritable, LostFocus normalizes the path only while it is
''' black, and ApplyButton_Click refuses to save while it is red. AppState.ConfigActiveState, which
''' this class only reads, chooses between add and edit mode, and AppState.ConfigEditEntry names the
''' entry being edited. A successful Apply disposes the form, closing saves its window position, and
''' loading restores it.
''' </summary>
Public Class fCustom_AE

#Region "Form Loading & Unloading"
    Private Sub fCustom_AE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Resources2.GetIcon()
        ' Fills the controls' captions from the localized strings before the saved window position
        ' is restored.
        LocalizedText.ApplyCustomAEForm()
        AppSettings.LoadCustomEditorWindowPosition()
    End Sub
    Private Sub fCustom_AE_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AppSettings.SaveCustomEditorWindowPosition()
        Me.Dispose()
    End Sub
#End Region

#Region "Form Fields"

    Private Sub EntryTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntryTextBox.LostFocus
        ' Trimming only on leaving the box lets the user type spaces inside a name while editing,
        ' yet no stored name keeps leading or trailing blanks.
        EntryTextBox.Text = EntryTextBox.Text.Trim
    End Sub
    Private Sub EntryTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntryTextBox.TextChanged
        ' Assigning Text moves the caret, so its position is saved here and put back after invalid
        ' file-name characters are replaced, letting typing continue where it was.
        Dim selectionStart As Integer = EntryTextBox.SelectionStart
        EntryTextBox.Text = FileUtilities.ReplaceInvalidFileNameCharsSkipBlank(EntryTextBox.Text)
        EntryTextBox.SelectionStart = selectionStart
    End Sub

    Private Sub DataPathTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataPathTextBox.GotFocus
        ' The default profile name acts as a placeholder, cleared on entry so the user starts from
        ' an empty box.
        If DataPathTextBox.Text = LocalizedText.DefaultProfileName Then
            DataPathTextBox.Text = String.Empty
        End If
    End Sub
    Private Sub DataPathTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataPathTextBox.LostFocus
        ' In VB a string equals Nothing when it is empty, so a box left blank or holding only
        ' spaces gets the placeholder back.
        If DataPathTextBox.Text.Trim = Nothing Then
            DataPathTextBox.Text = LocalizedText.DefaultProfileName
        End If
        ' Only a path already judged writable (black) is normalized, so an invalid entry stays as
        ' typed for the user to correct.
        If DataPathTextBox.ForeColor = Color.Black Then
            DataPathTextBox.Text = FileUtilities.NormalizePath(DataPathTextBox.Text)
        End If
    End Sub
    Private Sub DataPathTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataPathTextBox.TextChanged
        ' Recomputed on every keystroke; the colour set here is what LostFocus and
        ' ApplyButton_Click later test, and the picture shows the same verdict.
        If FileUtilities.IsDirectoryWritable(DataPathTextBox.Text) = True Then
            DataPathTextBox.ForeColor = Color.Black
            PictureDlv.Image = Resources2.GetBitmap34()
        Else
            DataPathTextBox.ForeColor = Color.Red
            PictureDlv.Image = Resources2.GetBitmap22()
        End If
    End Sub

#End Region

#Region "Buttons & Functions"
    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        ' Only an existing folder chosen with OK replaces the text, so a cancel leaves it unchanged.
        If BrowseDialog.ShowDialog() = DialogResult.OK AndAlso IO.Directory.Exists(BrowseDialog.SelectedPath) Then
            DataPathTextBox.Text = BrowseDialog.SelectedPath
        End If
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' Trimming first makes a box of only spaces count as empty in the checks below, since VB
        ' compares an empty string equal to Nothing.
        MaskTextBox.Text = MaskTextBox.Text.Trim
        RegPathTextBox.Text = RegPathTextBox.Text.Trim
        ' Checks run in a fixed order (name, data path, mask, then optional registry path), and
        ' the first failure shows its message and saves nothing.
        If EntryTextBox.Text = Nothing Then
            MessageBox.Show(LocalizedText.OverrideScopeText, LocalizedText.CustomErrorText, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf DataPathTextBox.ForeColor = Color.Red Then
            MessageBox.Show(LocalizedText.OverrideValueText, LocalizedText.CustomErrorText, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MaskTextBox.Text = Nothing Then
            MessageBox.Show(LocalizedText.OverrideHintOne, LocalizedText.CustomErrorText, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' The registry path is optional; when given it must begin with HKLM\ or HKCU\ and name
            ' a key that already exists.
            If RegPathTextBox.Text <> Nothing Then
                If Not RegPathTextBox.Text.StartsWith("HKLM\") AndAlso Not RegPathTextBox.Text.StartsWith("HKCU\") Then
                    MessageBox.Show(LocalizedText.OverrideHintFour, LocalizedText.CustomErrorText, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    If RegPathTextBox.Text.StartsWith("HKCU\") Then
                        ' For example, "HKCU\Software\X" becomes "Software\X" and is opened
                        ' read-only under CurrentUser only to test that it exists.
                        Dim localKeyPath As String = RegPathTextBox.Text.Replace("HKCU\", String.Empty)
                        Dim localKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(localKeyPath, False)
                        ' "HKCU\" alone leaves an empty subkey path, which is rejected even if
                        ' opening it returns a key.
                        If localKey Is Nothing OrElse localKeyPath.Trim = String.Empty Then
                            MessageBox.Show(LocalizedText.OverrideHintThree, LocalizedText.CustomErrorText, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            If localKey IsNot Nothing Then localKey.Dispose()
                            Exit Sub
                        End If
                        ' The key was opened only to prove it exists, so it is released at once.
                        localKey.Dispose()
                    End If
                    If RegPathTextBox.Text.StartsWith("HKLM\") Then
                        Dim machineKeyPath As String = RegPathTextBox.Text.Replace("HKLM\", String.Empty)
                        Dim machineKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(machineKeyPath, False)
                        ' Same existence test as the HKCU branch, against LocalMachine.
                        If machineKey Is Nothing OrElse machineKeyPath.Trim = String.Empty Then
                            MessageBox.Show(LocalizedText.OverrideHintThree, LocalizedText.CustomErrorText, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            If machineKey IsNot Nothing Then machineKey.Dispose()
                            Exit Sub
                        End If
                        machineKey.Dispose()
                    End If
                End If
            End If
            Dim defAE As AppState.EntryRecord
            Dim uAE As AppState.EntryRecord
            Dim fAE As AppState.EntryRecord
            ' Any other state value falls through both cases, so Apply then saves nothing and the
            ' form stays open.
            Select Case Global.AppState.ConfigActiveState
                Case "addEntry"
                    ' Entries is keyed by name, so a duplicate is rejected here before Add is
                    ' reached; the message shows the name in double quotes (character 34).
                    If RecordCatalog.Entries.ContainsKey(EntryTextBox.Text) Then
                        MessageBox.Show(String.Concat(LocalizedText.CustomFooterText, " ", System.Convert.ToChar(34), EntryTextBox.Text, System.Convert.ToChar(34), " ", LocalizedText.CustomWarningText), _
                                        LocalizedText.CustomErrorText, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        defAE = New AppState.EntryRecord
                        ' AddInfo builds the record from the five box values; the result, not the
                        ' fresh instance, is what gets stored.
                        defAE = RecordCatalog.AddInfo(EntryTextBox.Text, DataPathTextBox.Text, MaskTextBox.Text, RegPathTextBox.Text, NoteTextBox.Text, defAE)
                        RecordCatalog.Entries.Add(EntryTextBox.Text, defAE)
                        MyForms.GetForms().fMain.EntryListView.Items.Add(EntryTextBox.Text)
                        ' Runs after both the catalog and the main list are updated, so it sees
                        ' the new entry.
                        ListViewManager.UpdateCustomFormState()
                        Me.Dispose()
                    End If

                Case "editEntry"
                    ' With the name unchanged, the old record is swapped for the new one under the
                    ' same key, and the list item needs no change because its text is the same.
                    If EntryTextBox.Text = Global.AppState.ConfigEditEntry Then
                        RecordCatalog.Entries.Remove(EntryTextBox.Text)
                        uAE = New AppState.EntryRecord
                        uAE = RecordCatalog.AddInfo(EntryTextBox.Text, DataPathTextBox.Text, MaskTextBox.Text, RegPathTextBox.Text, NoteTextBox.Text, uAE)
                        RecordCatalog.Entries.Add(EntryTextBox.Text, uAE)
                        ListViewManager.UpdateCustomFormState()
                        Me.Dispose()
                    Else
                        ' A renamed entry may not take the name of another existing entry.
                        If RecordCatalog.Entries.ContainsKey(EntryTextBox.Text) Then
                            MessageBox.Show(String.Concat(LocalizedText.CustomFooterText, " ", System.Convert.ToChar(34), EntryTextBox.Text, System.Convert.ToChar(34), " ", LocalizedText.CustomWarningText), _
                                            LocalizedText.CustomErrorText, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            ' The old key is removed before the new one is added, so the entry is
                            ' stored under one name only.
                            RecordCatalog.Entries.Remove(Global.AppState.ConfigEditEntry)
                            fAE = New AppState.EntryRecord
                            fAE = RecordCatalog.AddInfo(EntryTextBox.Text, DataPathTextBox.Text, MaskTextBox.Text, RegPathTextBox.Text, NoteTextBox.Text, fAE)
                            RecordCatalog.Entries.Add(EntryTextBox.Text, fAE)
                            ' Replaces the main list's first selected item with the new name,
                            ' removing the old text and adding the new one.
                            MyForms.GetForms().fMain.EntryListView.Items.RemoveAt(MyForms.GetForms().fMain.EntryListView.SelectedIndices(0))
                            MyForms.GetForms().fMain.EntryListView.Items.Add(EntryTextBox.Text)
                            ListViewManager.UpdateCustomFormState()
                            Me.Dispose()
                        End If
                    End If
            End Select
        End If
    End Sub

    Private Sub ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        EntryTextBox.Clear()
        DataPathTextBox.Text = LocalizedText.DefaultProfileName
        ' "*.*" is the wildcard mask that matches every file name.
        MaskTextBox.Text = "*.*"
        RegPathTextBox.Clear()
        NoteTextBox.Clear()
    End Sub
    Private Sub HelpButton_Click(sender As System.Object, e As System.EventArgs) Handles HelpButton.Click
        ' Opens the help page with the system's default handler for the address.
        Process.Start("http://www.backup-tool.example/backup_manager.htm")
    End Sub
#End Region

End Class
