Imports System.ComponentModel
Imports System.Reflection
Imports System.Xml
Imports Ionic.Zip
Imports quaranex

' The program's start, its modules and the main window's jobs, run through the program's own code.
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Temporary folder for this test's settings files, entry folders and backups subfolder.
    ''' Dispose deletes all of it.
    ''' </summary>
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly _backups As String

    Public Sub New()
        _backups = Path.Combine(_folder, "backups")
        Directory.CreateDirectory(_backups)
        ' Fresh settings and check-state files, so values written by one test are not read by the
        ' next.
        AppState.Config = New IniFile(Path.Combine(_folder, "Settings.ini"))
        AppState.CheckStates = New IniFile(Path.Combine(_folder, "CheckStates.ini"))
        ' The form and these lists are shared by every test, so they are emptied here before each
        ' one.
        PageListing.ProjectEntries.Clear()
        PageListing.ArchivedEntries.Clear()
        IgnoreList._lines.Clear()
        MainForm.b_alvDetected.Items.Clear()
        MainForm.r_alvDetected.Items.Clear()
        ' This folder exists, which is why AValidBackupFolderIsSavedAndRestoredAtTheNextStart
        ' expects black text in the box.
        MainForm.txtBackupPath.Text = _backups
        Localizer.LoadLanguage()
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' Reading Handle makes each list view create its window now. The tests' checks, selections
        ' and sorting then act on created controls.
        MainForm.b_alvDetected.Handle.ToInt64()
        MainForm.r_alvDetected.Handle.ToInt64()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(_folder, True)
    End Sub

    ''' <summary>
    ''' The project's default fMain instance: one form shared by all tests.
    ''' </summary>
    Private Shared ReadOnly Property MainForm As fMain
        Get
            Return quaranex.My.MyProject.Forms.fMain
        End Get
    End Property

    ''' <summary>
    ''' Calls a form handler by name through reflection, with the form as sender and EventArgs.Empty
    ''' when no arguments are given. An unknown name makes GetMethod return Nothing, and the call
    ''' then fails.
    ''' </summary>
    Private Shared Sub Raise(ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        GetType(fMain).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(MainForm, {MainForm, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' Pumps messages until the worker finishes or 30 seconds pass, so its completion handler runs
    ''' on this thread. On timeout it returns silently and the assertions that follow fail.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal worker As BackgroundWorker)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        While worker.IsBusy AndAlso DateTime.Now < deadline
            Application.DoEvents()
        End While
    End Sub

    ' An entry backed up as its whole folder, listed and checked as the program lists it
    Private Function AddEntry(ByVal name As String) As String
        Dim data As String = Path.Combine(_folder, name)
        Directory.CreateDirectory(data)
        File.WriteAllText(Path.Combine(data, "save.dat"), name)
        ' The entry's location is the folder itself, which holds one save.dat file whose text is
        ' the entry name.
        Dim entry As New PageListing.PageEntry With {.Name = name, .Location = data, .Origin = String.Empty, .Notes = StringResources.LookupString(-2049138520)}
        PageListing.AddListItem(entry, PageListing.ProjectEntries, MainForm.b_alvDetected)
        MainForm.b_alvDetected.Items(MainForm.b_alvDetected.Items.Count - 1).Checked = True
        Return data
    End Function

    Private Function ArchivePath(ByVal name As String) As String
        ' Builds the expected archive path from the backup folder and the name, with two resource
        ' strings around the name.
        Return _backups & StringResources.LookupString(-2049138052) & name & StringResources.LookupString(-2049138067)
    End Function

    <Fact>
    Public Sub BackupZipsEachCheckedEntryIntoTheBackupFolder()
        ' With both suffix switches off, the archive is named after the entry alone, so
        ' ArchivePath can find it.
        AppSettings.AppendDateSuffix = False
        AppSettings.AppendCounterSuffix = False
        AddEntry("Alpha")
        AddEntry("Beta")
        MainForm.b_alvDetected.Items(1).Checked = False
        Raise("OnBackupClick")
        WaitFor(MainForm.bwBackup)
        ' The name is read from the row rather than assumed, since the program decides the list's
        ' order.
        Dim checkedName As String = MainForm.b_alvDetected.Items(0).Text
        Using zip As ZipFile = ZipFile.Read(ArchivePath(checkedName))
            ' The zip holds the folder's file alone, with no folder prefix on its entry name.
            Assert.Equal({"save.dat"}, zip.EntryFileNames.ToArray())
        End Using
        Assert.False(File.Exists(ArchivePath(MainForm.b_alvDetected.Items(1).Text)))
        Assert.True(MainForm.b_btnBackup.Enabled)
        Assert.False(MainForm.b_btnStop.Enabled)
    End Sub

    <Fact>
    Public Sub RestoreExtractsEachCheckedArchiveIntoItsFolder()
        Dim target As String = Path.Combine(_folder, "restored")
        ' A ready-made archive with one save.dat entry whose text is gamma. The target folder does
        ' not exist yet.
        Using zip As New ZipFile(ArchivePath("Gamma"))
            zip.AddEntry("save.dat", "gamma")
            zip.Save()
        End Using
        PageListing.AddListItem(New PageListing.PageEntry With {.Name = "Gamma", .Location = target, .Summary = String.Empty}, PageListing.ArchivedEntries, MainForm.r_alvDetected)
        MainForm.r_alvDetected.Items(0).Checked = True
        Raise("OnRestoreClick")
        WaitFor(MainForm.bwRestore)
        ' Restore must create the target folder and extract the entry into it.
        Assert.Equal("gamma", File.ReadAllText(Path.Combine(target, "save.dat")))
        Assert.True(MainForm.r_btnRestore.Enabled)
    End Sub

    <Fact>
    Public Sub NothingStartsWithAnInvalidFolderOrNoCheckedEntry()
        AddEntry("Delta")
        ' Pointing the box at a missing folder must turn its text red and disable Backup at once,
        ' before any click.
        MainForm.txtBackupPath.Text = Path.Combine(_folder, "missing")
        Assert.Equal(Drawing.Color.Red, MainForm.txtBackupPath.ForeColor)
        Assert.False(MainForm.b_btnBackup.Enabled)
        ' _silentMode is on only around this click, and Finally resets it so later tests see the
        ' normal value.
        AppLauncher._silentMode = True
        Try
            Raise("OnBackupClick")
        Finally
            AppLauncher._silentMode = False
        End Try
        Assert.False(MainForm.bwBackup.IsBusy)
        MainForm.txtBackupPath.Text = _backups
        ' Second case: the folder is valid but no row is checked, so the worker must not start and
        ' no archive may appear.
        Raise("UncheckAllBackupItems")
        Raise("OnBackupClick")
        Assert.False(MainForm.bwBackup.IsBusy)
        Assert.Empty(Directory.GetFiles(_backups))
    End Sub

    <Fact>
    Public Sub AValidBackupFolderIsSavedAndRestoredAtTheNextStart()
        Assert.Equal(Drawing.Color.Black, MainForm.txtBackupPath.ForeColor)
        MainForm.txtBackupPath.Text = String.Empty
        ' The box is cleared and Settings.ini is reread from disk. The check below can then pass
        ' only if OnMainFormLoad takes the folder from the saved settings.
        AppState.Config = New IniFile(Path.Combine(_folder, "Settings.ini"))
        Raise("OnMainFormLoad")
        Assert.Equal(_backups, MainForm.txtBackupPath.Text)
    End Sub

    <Fact>
    Public Sub AColumnChoiceShowsTheColumnOnBothListsAndIsSaved()
        Dim shown As Boolean = MainForm.cxmDataPath.Checked
        Raise("ToggleDataPathColumn")
        Assert.Equal(Not shown, AppSettings.ShowDataPathColumn)
        ' Index 1 when the column is shown, -1 when it is absent, on both lists. For example,
        ' shown False before the toggle expects 1.
        Assert.Equal(If(shown, -1, 1), MainForm.b_alvDetected.Columns.IndexOf(ListViewManager.BackupDataPathColumn))
        Assert.Equal(If(shown, -1, 1), MainForm.r_alvDetected.Columns.IndexOf(ListViewManager.RestoreDataPathColumn))
        ' The menu item is set back directly, so after Settings.ini is reloaded the toggled value
        ' can only come from the file.
        MainForm.cxmDataPath.Checked = shown
        AppState.Config = New IniFile(Path.Combine(_folder, "Settings.ini"))
        AppSettings.LoadMainWindowLayout()
        Assert.Equal(Not shown, MainForm.cxmDataPath.Checked)
    End Sub

    <Fact>
    Public Sub IgnoringAnEntryTakesItOffTheListAndWritesTheIgnoreFile()
        ' The ignore file sits in the startup folder. It is removed before and after, so the test
        ' sees only its own line.
        Dim ignoreFile As String = Application.StartupPath & StringResources.LookupString(45761012)
        If File.Exists(ignoreFile) Then File.Delete(ignoreFile)
        AddEntry("Epsilon")
        MainForm.b_alvDetected.Items(0).Selected = True
        Try
            Raise("IgnoreBackupListItem")
            Assert.Empty(MainForm.b_alvDetected.Items)
            Assert.False(PageListing.ProjectEntries.ContainsKey("Epsilon"))
            Assert.Equal({"Epsilon"}, File.ReadAllLines(ignoreFile))
            Assert.Equal({"Epsilon"}, IgnoreList._lines.ToArray())
        Finally
            File.Delete(ignoreFile)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingAnArchiveRemovesItsFileAndItsRow()
        File.WriteAllText(ArchivePath("Zeta"), "")
        PageListing.AddListItem(New PageListing.PageEntry With {.Name = "Zeta", .Location = _folder}, PageListing.ArchivedEntries, MainForm.r_alvDetected)
        MainForm.r_alvDetected.Items(0).Selected = True
        Raise("DeleteSelectedFile")
        Assert.False(File.Exists(ArchivePath("Zeta")))
        Assert.Empty(MainForm.r_alvDetected.Items)
    End Sub

    <Fact>
    Public Sub StopEndsTheBackupAfterTheEntryInWork()
        AppSettings.AppendDateSuffix = False
        AppSettings.AppendCounterSuffix = False
        For Each name As String In {"Eta", "Theta", "Iota"}
            AddEntry(name)
        Next
        Raise("OnBackupClick")
        ' Stop is raised right after the start, before the worker is waited on. Fewer than three
        ' archives shows the run ended early, however many entries were done.
        Raise("OnStopBackupClick")
        WaitFor(MainForm.bwBackup)
        Assert.True(AppState.Cancelled)
        Assert.True(Directory.GetFiles(_backups).Length < 3)
        Assert.True(MainForm.b_btnBackup.Enabled)
    End Sub

    <Fact>
    Public Sub ColumnClicksSortAndAClickOnTheSameColumnReverses()
        For Each name As String In {"Beta", "Alpha", "Gamma"}
            AddEntry(name)
        Next
        ' SortColumn is set to 1 first, so a click on column 0 is a new column and sorts
        ' ascending: Beta, Alpha, Gamma becomes Alpha, Beta, Gamma. A second click on column 0
        ' reverses this to Gamma, Beta, Alpha.
        MainForm.b_alvDetected.ListViewItemSorter = AppState.BackupSorter
        AppState.BackupSorter.SortColumn = 1
        Raise("OnBackupColumnClick", New ColumnClickEventArgs(0))
        Assert.Equal({"Alpha", "Beta", "Gamma"}, MainForm.b_alvDetected.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        Raise("OnBackupColumnClick", New ColumnClickEventArgs(0))
        Assert.Equal({"Gamma", "Beta", "Alpha"}, MainForm.b_alvDetected.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
    End Sub

    <Fact>
    Public Sub SelectAllAndNoneSetEveryCheckBox()
        AddEntry("Kappa")
        AddEntry("Lambda")
        ' AddEntry checked both rows. Unchecking all leaves none, and checking all brings back
        ' two.
        Raise("UncheckAllBackupItems")
        Assert.Empty(MainForm.b_alvDetected.CheckedItems)
        Raise("CheckAllBackupItems")
        Assert.Equal(2, MainForm.b_alvDetected.CheckedItems.Count)
    End Sub

    <Fact>
    Public Sub TheLastAccessLabelShowsForOneSelectedArchive()
        File.WriteAllText(ArchivePath("Mu"), "")
        ' Only Mu has an archive file on disk; Nu has none.
        PageListing.AddListItem(New PageListing.PageEntry With {.Name = "Mu", .Location = _folder}, PageListing.ArchivedEntries, MainForm.r_alvDetected)
        PageListing.AddListItem(New PageListing.PageEntry With {.Name = "Nu", .Location = _folder}, PageListing.ArchivedEntries, MainForm.r_alvDetected)
        MainForm.r_alvDetected.FindItemWithText("Mu").Selected = True
        Raise("UpdateLastAccessLabel")
        ' EndsWith allows the label to carry text before the access time.
        Assert.EndsWith(File.GetLastAccessTime(ArchivePath("Mu")).ToString(), MainForm.r_lblModDate.Text)
        MainForm.r_alvDetected.FindItemWithText("Nu").Selected = True
        Raise("UpdateLastAccessLabel")
        Assert.Equal(Localizer.SearchEmptyText, MainForm.r_lblModDate.Text)
        MainForm.r_alvDetected.FindItemWithText("Nu").Selected = False
        Raise("UpdateLastAccessLabel")
        Assert.Equal(String.Empty, MainForm.r_lblModDate.Text)
    End Sub

    <Fact>
    Public Sub TheItemTooltipShowsTheEntrysNote()
        PageListing.AddListItem(New PageListing.PageEntry With {.Name = "Xi", .Location = _folder, .Summary = "Xi title", .Warning = "A note"}, PageListing.ProjectEntries, MainForm.b_alvDetected)
        ' With the note column hidden, hovering Xi must show its Warning text as the list's
        ' tooltip. Omicron has no Warning and leaves the restore list's tooltip empty.
        AppSettings.ShowNoteColumn = False
        Raise("ShowBackupListTooltip", New ListViewItemMouseHoverEventArgs(MainForm.b_alvDetected.Items(0)))
        Assert.Equal("A note", MainForm.tipNote.GetToolTip(MainForm.b_alvDetected))
        PageListing.AddListItem(New PageListing.PageEntry With {.Name = "Omicron", .Location = _folder}, PageListing.ArchivedEntries, MainForm.r_alvDetected)
        Raise("ShowRestoreListTooltip", New ListViewItemMouseHoverEventArgs(MainForm.r_alvDetected.Items(0)))
        Assert.Equal(String.Empty, MainForm.tipNote.GetToolTip(MainForm.r_alvDetected))
    End Sub

    <Fact>
    Public Sub TheDatabaseSwitchTurnsItsFiveSubSwitchesOnAndOff()
        ' Checking and then unchecking makes sure the change to off is raised even if the box
        ' started unchecked.
        MainForm.o_chkDetectStandardDB.Checked = True
        MainForm.o_chkDetectStandardDB.Checked = False
        Assert.False(MainForm.o_chkDetectGames.Enabled)
        ' ReadBoolean gets True as its default, so this holds only if False was written to the
        ' settings.
        Assert.False(AppState.Config.ReadBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45760520), True))
        MainForm.o_chkDetectStandardDB.Checked = True
        Assert.True(MainForm.o_chkDetectApplications.Enabled)
    End Sub

    <Fact>
    Public Sub UpdateCheckAndReportGiveTheControlsBack()
        ' The quick access panel is disabled while the update worker runs. It is enabled again
        ' after completion, with the status text set to GroupHeaderSix.
        Raise("StartUpdateCheck")
        Assert.False(MainForm.pnlQuickAccess.Enabled)
        WaitFor(MainForm.bwUpdate)
        Assert.True(MainForm.pnlQuickAccess.Enabled)
        Assert.Equal(Localizer.GroupHeaderSix, MainForm.lblStatus.Text)
        Raise("WriteSupportedEntriesReport")
        ' Writing the report must leave the Backup button enabled.
        Assert.True(MainForm.b_btnBackup.Enabled)
    End Sub

    Private Function DataFolder(ByVal name As String, ByVal withFile As Boolean) As String
        Dim folder As String = Path.Combine(_folder, name)
        Directory.CreateDirectory(folder)
        If withFile Then File.WriteAllText(Path.Combine(folder, "save.dat"), name)
        Return folder
    End Function

    ''' <summary>
    ''' Wraps the game fragments in a list element and imports each /list/game node with the
    ''' category own.
    ''' </summary>
    Private Shared Sub ImportGames(ByVal ParamArray games As String())
        Dim doc As New XmlDocument()
        doc.LoadXml("<list>" & String.Concat(games) & "</list>")
        PageListing.ImportEntries(doc.SelectNodes("/list/game"), "own")
    End Sub

    Private Shared Function Game(ByVal name As String, ByVal folder As String) As String
        ' A game element whose id is the entry name and whose filepath is the data folder.
        Return "<game id=""" & name & """><filepath>" & folder & "</filepath></game>"
    End Function

    <Fact>
    Public Sub StartCreatesTheMainWindowWithItsTabsAndLists()
        ' A new application object, not the default form. OnCreateMainForm is protected, so it and
        ' the MainForm property are reached through reflection on the base class.
        Dim application As New quaranex.My.MyApplication()
        GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(application, Nothing)
        Dim form As fMain = Assert.IsType(Of fMain)(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(application))
        ' The new form must have four tabs, with each list view placed directly on its own tab
        ' page.
        Assert.Equal(4, form.tabMain.TabPages.Count)
        Assert.Same(form.tabMain_Backup, form.b_alvDetected.Parent)
        Assert.Same(form.tabMain_Restore, form.r_alvDetected.Parent)
    End Sub

    <Fact>
    Public Sub AnOptionSavedByItsSwitchIsReadBackAfterARestart()
        ' Flipping the switch saves the new value. The in-memory setting is then set to the
        ' opposite, so only the reload from Settings.ini can bring the saved value back.
        MainForm.o_chkAddDatestamp.Checked = Not MainForm.o_chkAddDatestamp.Checked
        Dim saved As Boolean = MainForm.o_chkAddDatestamp.Checked
        AppState.Config = New IniFile(Path.Combine(_folder, "Settings.ini"))
        AppSettings.AppendDateSuffix = Not saved
        AppSettings.LoadMainWindowLayout()
        Assert.Equal(saved, AppSettings.AppendDateSuffix)
    End Sub

    <Fact>
    Public Sub TheIgnoreListIsWrittenAndReadBack()
        ' SaveIgnoreList writes the rows of the ignore dialog's list, and LoadIgnoreList reads
        ' them back into _lines in the same order.
        quaranex.My.MyProject.Forms.fIgnore.alvIgnored.Items.Clear()
        quaranex.My.MyProject.Forms.fIgnore.alvIgnored.Items.Add("First")
        quaranex.My.MyProject.Forms.fIgnore.alvIgnored.Items.Add("Second")
        IgnoreList.SaveIgnoreList()
        IgnoreList.LoadIgnoreList()
        Assert.Equal({"First", "Second"}, IgnoreList._lines.ToArray())
    End Sub

    <Fact>
    Public Sub ArchiveNamesFollowTheDateAndNoOverwriteSwitches()
        PageListing.ProjectEntries("Entry") = New PageListing.PageEntry With {.Name = "Entry"}
        ' BuildOutputFileName works from the shared SelectedKey, TargetPath and the two switches,
        ' and puts its result in OutputName.
        AppState.SelectedKey = "Entry"
        AppState.TargetPath = _folder
        AppSettings.AppendDateSuffix = False
        AppSettings.AppendCounterSuffix = True
        AppSettings.BuildOutputFileName()
        ' With no archive named Entry in the folder yet, the plain name is used.
        Assert.Equal("Entry", AppState.OutputName)
        File.WriteAllText(_folder & StringResources.LookupString(-2049138052) & "Entry" & StringResources.LookupString(-2049138067), "")
        Dim second As String = _folder & StringResources.LookupString(-2049138052) & "Entry" & StringResources.LookupString(45761343) & "2" & StringResources.LookupString(45768951)
        Try
            ' Once the plain archive exists, the counter starts at 2. Once the second one exists
            ' too, it moves to 3.
            AppSettings.BuildOutputFileName()
            Assert.Equal("Entry" & StringResources.LookupString(45761343) & "2" & StringResources.LookupString(45763663), AppState.OutputName)
            File.WriteAllText(second, "")
            AppSettings.BuildOutputFileName()
            Assert.Equal("Entry" & StringResources.LookupString(45761343) & "3" & StringResources.LookupString(45763663), AppState.OutputName)
        Finally
            File.Delete(_folder & StringResources.LookupString(-2049138052) & "Entry" & StringResources.LookupString(-2049138067))
            File.Delete(second)
        End Try
        AppSettings.AppendCounterSuffix = False
        AppSettings.AppendDateSuffix = True
        AppSettings.BuildOutputFileName()
        ' Only the start is compared: the five characters of Entry, the separator, then the four
        ' digits of the current year.
        Assert.Equal("Entry" & StringResources.LookupString(45774154) & DateTime.Now.Year, AppState.OutputName.Substring(0, 5 + StringResources.LookupString(45774154).Length + 4))
    End Sub

    <Fact>
    Public Sub ImportListsNewEntriesWhoseFolderHoldsFiles()
        ' Kept is stored as unchecked in the check-state file before the import.
        IgnoreList._lines.Add("Ignored")
        AppState.CheckStates.WriteBoolean("", "Kept", False)
        ' Five games: one with a file, one with an empty folder, one with a missing folder, one on
        ' the ignore list, and a second Kept. Only a single Kept entry may result.
        ImportGames(Game("Kept", DataFolder("kept", True)), Game("Empty", DataFolder("empty", False)), Game("Missing", Path.Combine(_folder, "missing")), Game("Ignored", DataFolder("ignored", True)), Game("Kept", DataFolder("again", True)))
        Assert.Equal({"Kept"}, PageListing.ProjectEntries.Keys.ToArray())
        Assert.Equal(1, MainForm.b_alvDetected.Items.Count)
        ' Kept was stored as unchecked, so its row must come in unchecked, and the category given
        ' to ImportEntries must be stored on the entry.
        Assert.False(MainForm.b_alvDetected.Items(0).Checked)
        Assert.Equal("own", PageListing.ProjectEntries("Kept").Category)
    End Sub

End Class
