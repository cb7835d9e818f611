Imports System.Diagnostics
Imports System.Reflection
Imports quaranex

' The dialogs' jobs, run through their own handlers on the program's own form instances.
Public Class DialogTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random temp folder; the settings file and every data folder
    ''' the tests make live under it, and Dispose removes it.
    ''' </summary>
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Built from the startup path and looked-up resource strings around "English"; the constructor
    ''' copies the language file here and Dispose deletes it.
    ''' </summary>
    Private ReadOnly _languageFile As String = Application.StartupPath & StringResources.LookupString(45763810) & "English" & StringResources.LookupString(45772962)

    ''' <summary>
    ''' The forms, dictionaries and config are shared program state, so each test starts by clearing
    ''' the entry dictionaries and the ignore lines and by pointing the config at a fresh settings
    ''' file in the temp folder.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_folder)
        ' Installs a Windows Forms synchronization context on the test thread, which has none of
        ' its own.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        AppState.Config = New IniFile(Path.Combine(_folder, "Settings.ini"))
        PageListing.ListedEntries.Clear()
        PageListing.ProjectEntries.Clear()
        IgnoreList._lines.Clear()
        ' The program's English language file, put where the program looks for the selected one
        File.Copy(Path.Combine("Languages", "English.ini"), _languageFile, True)
        ' The language combo is left with English as its only, selected item before the language
        ' is loaded, so the tests' expected English texts match what LoadLanguage applies.
        Forms.fMain.o_cmbLanguage.Items.Clear()
        Forms.fMain.o_cmbLanguage.Items.Add("English")
        Forms.fMain.o_cmbLanguage.SelectedItem = "English"
        Localizer.LoadLanguage()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete also removes Settings.ini and the folders made by DataFolder.
        File.Delete(_languageFile)
        Directory.Delete(_folder, True)
    End Sub

    ''' <summary>
    ''' Tests work on the program's own default form instances, the same objects its code reaches
    ''' through the Forms collection.
    ''' </summary>
    Private Shared ReadOnly Property Forms As quaranex.My.MyProject.MyForms
        Get
            Return quaranex.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Calls a private instance handler by name through reflection, with the form as sender and
    ''' EventArgs.Empty; a name that matches no method makes GetMethod return Nothing and the call
    ''' fail.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Form, ByVal handler As String)
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {target, EventArgs.Empty})
    End Sub

    ' Runs a handler and answers each message box it shows; returns how many it showed
    Private Shared Function MessagesAnswered(ByVal answer As DialogResult, ByVal action As Action) As Integer
        Dim shown As Integer = 0
        ' The timer's ticks run on the message loop that a modal message box keeps pumping while
        ' the handler waits inside it.
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    ' Boxes are found by type name, and the open forms are copied
                                    ' with ToArray because setting DialogResult closes the box and
                                    ' changes the collection.
                                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                                        shown += 1
                                        box.DialogResult = answer
                                    Next
                                End Sub
        closer.Start()
        action()
        ' Stopped after the handler returns, so message boxes shown later by other code are not
        ' answered.
        closer.Stop()
        Return shown
    End Function

    Private Function DataFolder(ByVal name As String) As String
        ' Creating an existing folder does nothing, so repeated calls with one name give the same
        ' path that the assertions compare against.
        Dim folder As String = Path.Combine(_folder, name)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' Fills the add/edit form and presses its Add/Edit button; returns the messages shown
    Private Shared Function AddOrEdit(ByVal feature As String, ByVal name As String, ByVal folder As String) As Integer
        ' The form reads this to decide between adding and editing; the count returned is 0 when
        ' it accepts the entry without a message.
        AppState.AE_FeatureToEdit = feature
        Dim form As fCustom_AE = Forms.fCustom_AE
        form.txtEntry.Text = name
        form.txtDataPath.Text = folder
        Return MessagesAnswered(DialogResult.OK, Sub() Raise(form, "btnAE_Click"))
    End Function

    <Fact>
    Public Sub TheAddFormRefusesAnEmptyNameAnInvalidFolderAndATakenName()
        Forms.fCustom.alvCustom.Items.Clear()
        ' An empty name and a folder that was never created each bring one message; a name already
        ' listed brings one message and keeps its first folder.
        Assert.Equal(1, AddOrEdit("Add", "", DataFolder("one")))
        Assert.Equal(1, AddOrEdit("Add", "One", Path.Combine(_folder, "missing")))
        Assert.Empty(PageListing.ListedEntries)
        Assert.Equal(0, AddOrEdit("Add", "One", DataFolder("one")))
        Assert.Equal(DataFolder("one"), PageListing.ListedEntries("One").Location)
        Assert.Equal(1, AddOrEdit("Add", "One", DataFolder("other")))
        Assert.Equal(DataFolder("one"), PageListing.ListedEntries("One").Location)
        Assert.Equal({"One"}, Forms.fCustom.alvCustom.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
    End Sub

    <Fact>
    Public Sub EditKeepsOrRenamesTheSelectedEntry()
        Forms.fCustom.alvCustom.Items.Clear()
        ' Reading Handle creates the list view's window before an item is selected; the value is
        ' discarded.
        Forms.fCustom.alvCustom.Handle.ToInt64()
        AddOrEdit("Add", "Two", DataFolder("two"))
        AddOrEdit("Add", "Taken", DataFolder("taken"))
        Forms.fCustom.alvCustom.FindItemWithText("Two").Selected = True
        AppState.AE_NameToEdit = "Two"
        ' Editing with the same name only moves the folder; a name held by another entry is
        ' refused with one message; a new name replaces the old key.
        Assert.Equal(0, AddOrEdit("Edit", "Two", DataFolder("moved")))
        Assert.Equal(DataFolder("moved"), PageListing.ListedEntries("Two").Location)
        Assert.Equal(1, AddOrEdit("Edit", "Taken", DataFolder("moved")))
        Assert.Equal(0, AddOrEdit("Edit", "Renamed", DataFolder("moved")))
        Assert.False(PageListing.ListedEntries.ContainsKey("Two"))
        Assert.Equal({"Renamed", "Taken"}, Forms.fCustom.alvCustom.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(t) t).ToArray())
    End Sub

    <Fact>
    Public Sub RemoveAndClearAllAskFirst()
        Dim form As fCustom = Forms.fCustom
        form.alvCustom.Items.Clear()
        form.alvCustom.Handle.ToInt64()
        AddOrEdit("Add", "Three", DataFolder("three"))
        AddOrEdit("Add", "Four", DataFolder("four"))
        form.alvCustom.FindItemWithText("Three").Selected = True
        ' Answering No leaves both entries; Yes removes only the selected one, and Clear All with
        ' Yes empties both the dictionary and the list view.
        Assert.Equal(1, MessagesAnswered(DialogResult.No, Sub() Raise(form, "btnRemove_Click")))
        Assert.Equal(2, form.alvCustom.Items.Count)
        Assert.Equal(1, MessagesAnswered(DialogResult.Yes, Sub() Raise(form, "btnRemove_Click")))
        Assert.Equal({"Four"}, PageListing.ListedEntries.Keys.ToArray())
        Assert.Equal(1, MessagesAnswered(DialogResult.Yes, Sub() Raise(form, "btnClearAll_Click")))
        Assert.Empty(PageListing.ListedEntries)
        Assert.Empty(form.alvCustom.Items)
    End Sub

    <Fact>
    Public Sub IgnoredEntriesMoveBothWaysAndLeaveTheMainListOnClose()
        ' Deleted in the Finally below, so an ignore file written by Form_Closing does not reach
        ' other tests.
        Dim ignoreFile As String = Application.StartupPath & StringResources.LookupString(45761012)
        Forms.fMain.b_alvDetected.Items.Clear()
        For Each name As String In {"Five", "Six", "Seven"}
            PageListing.AddListItem(New PageListing.PageEntry With {.Name = name, .Location = _folder}, PageListing.ProjectEntries, Forms.fMain.b_alvDetected)
        Next
        Dim form As fIgnore = Forms.fIgnore
        form.alvCurrent.Items.Clear()
        form.alvIgnored.Items.Clear()
        Raise(form, "Form_Load")
        ' After Load fills the current list, everything is unchecked, then all but Five are
        ' checked and moved, so Six and Seven become ignored and the header ends with the count 2.
        Raise(form, "btnCurrentSelectNone_Click")
        form.alvCurrent.Items.Cast(Of ListViewItem)().Where(Function(i) i.Text <> "Five").ToList().ForEach(Sub(i) i.Checked = True)
        Raise(form, "btnAddIgnore_Click")
        Assert.Equal({"Five"}, form.alvCurrent.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        Assert.Equal(2, form.alvIgnored.Items.Count)
        Assert.EndsWith("2", form.colIgnored.Text)
        form.alvIgnored.Items.Cast(Of ListViewItem)().Where(Function(i) i.Text = "Seven").Single().Checked = True
        Raise(form, "btnRemoveIgnore_Click")
        Try
            ' Form_Closing takes FormClosingEventArgs, not EventArgs, so Raise cannot call it;
            ' closing writes the ignored names (only Six, after Seven was moved back) and takes
            ' them off the main list.
            form.GetType().GetMethod("Form_Closing", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {form, New FormClosingEventArgs(CloseReason.UserClosing, False)})
            Assert.Equal({"Six"}, File.ReadAllLines(ignoreFile))
            Assert.Equal({"Five", "Seven"}, Forms.fMain.b_alvDetected.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(t) t).ToArray())
            Assert.False(PageListing.ProjectEntries.ContainsKey("Six"))
        Finally
            File.Delete(ignoreFile)
        End Try
    End Sub

    <Fact>
    Public Sub AStoredOverrideWinsOverItsDefaultUntilReset()
        Dim form As fOverrides = Forms.fOverrides
        Raise(form, "fOverrides_Load")
        ' Option three shows the default search paths until a value is stored; Set writes it under
        ' Overrides, and ApplyReplacements then turns "%EVO_SearchPaths%" plus "save" into the
        ' override folder plus "save". Reset deletes the key and the placeholder stays unexpanded.
        form.cmbEVSelect.SelectedItem = Localizer.OverrideOptionThree
        Assert.Equal(AppState.DefaultSearchPaths, form.txtEV.Text)
        form.txtEV.Text = DataFolder("override")
        Assert.True(form.btnSet.Enabled)
        Raise(form, "btnSet_Click")
        Assert.Equal(DataFolder("override"), AppState.Config.ReadString("Overrides", "EVO_SearchPaths", Nothing))
        Assert.Equal(Path.Combine(DataFolder("override"), "save"), TextHelpers.ApplyReplacements(Path.Combine("%EVO_SearchPaths%", "save")))
        Raise(form, "btnReset_Click")
        Assert.Null(AppState.Config.ReadString("Overrides", "EVO_SearchPaths", Nothing))
        Assert.Equal(AppState.DefaultSearchPaths, form.txtEV.Text)
        Assert.Equal(Path.Combine("%EVO_SearchPaths%", "save"), TextHelpers.ApplyReplacements(Path.Combine("%EVO_SearchPaths%", "save")))
    End Sub

    <Fact>
    Public Sub TheOverridesFormFillsItsChoicesWhenShownAndSavesTheLastOneWhenClosed()
        Dim form As fOverrides = Forms.fOverrides
        ' Show runs the form's Load, which fills the nine choices; Close saves the last selected
        ' index under Interface.
        form.Show()
        Assert.Equal(9, form.cmbEVSelect.Items.Count)
        form.cmbEVSelect.SelectedIndex = 4
        form.Close()
        Assert.Equal(4, AppState.Config.ReadInteger("Interface", "lastOverride", 0))
    End Sub

    <Fact>
    Public Sub ChoosingALanguageLoadsAppliesAndSavesIt()
        ' Clearing the selection first makes choosing English a change, so the combo's change
        ' handler runs again.
        Forms.fMain.o_cmbLanguage.SelectedItem = Nothing
        Forms.fMain.o_cmbLanguage.SelectedItem = "English"
        Assert.Equal("Archives found:", Localizer.ItemCountPrefix)
        Assert.Equal("Backup", Forms.fMain.tabMain_Backup.Text)
        Assert.Equal("Open archive", Forms.fMain.r_cxmOpenArchive.Text)
        Assert.Equal("English", AppState.Config.ReadString(StringResources.LookupString(45761546), StringResources.LookupString(45761607), Nothing))
        Assert.Equal(Drawing.Color.Green, Forms.fMain.o_lblVersion.ForeColor)
    End Sub

    <Fact>
    Public Sub DialogPositionsAreSavedAndRestored()
        Forms.fIgnore.Left = 123
        Forms.fIgnore.Top = 45
        AppSettings.SaveIgnoreWindowPosition()
        Forms.fIgnore.Left = 1
        ' A new IniFile on the same file makes the load read what the save wrote, not values still
        ' held in memory.
        AppState.Config = New IniFile(Path.Combine(_folder, "Settings.ini"))
        AppSettings.LoadIgnoreWindowPosition()
        Assert.Equal(123, Forms.fIgnore.Left)
        Assert.Equal(45, Forms.fIgnore.Top)
    End Sub

End Class
