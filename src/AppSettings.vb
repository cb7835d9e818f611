' Reads and writes window placement and option settings through AppState.Config, keeps a copy of
' each value in this module's fields, and applies it to the matching form or control. Each Load
' method reads with a default of zero, or a fixed Boolean default, and applies a position or size
' only when both of its numbers are non-zero. The Save methods write the forms' live properties,
' not these fields. LoadMainWindowLayout must run before BuildOutputFileName and before
' ListViewManager builds columns, because both read the suffix and column flags it fills in.
' BuildOutputFileName combines the selected record's name with optional date and counter suffixes
' into AppState.OutputName.
Imports System.IO

Module AppSettings

#Region " Form Shared Variables "

    ' Stores window metrics settings
    Friend CustomEditorWindowLeft As Integer
    Friend CustomEditorWindowTop As Integer
    Friend CustomWindowLeft As Integer
    Friend CustomWindowTop As Integer
    Friend ErrorLogWindowLeft As Integer
    Friend ErrorLogWindowTop As Integer
    Friend IgnoreWindowTop As Integer
    Friend IgnoreWindowLeft As Integer
    Friend MainWindowLeft As Integer
    Friend MainWindowTop As Integer
    Friend OverridesWindowLeft As Integer
    Friend OverridesWindowTop As Integer
    Friend ErrorLogWindowHeight As Integer
    Friend ErrorLogWindowWidth As Integer
    Friend MainWindowHeight As Integer
    Friend MainWindowWidth As Integer
    Friend MainWindowState As String
    Friend LastSavedPath As String

    ' Stores option settings
    Friend CheckForUpdatesAtStartup As Boolean
    Friend AppendDateSuffix As Boolean
    Friend AppendCounterSuffix As Boolean
    Friend DetectCustomDB As Boolean
    Friend DetectStandardDB As Boolean
    Friend DetectApplications As Boolean
    Friend DetectFlash As Boolean
    Friend DetectCache As Boolean
    Friend DetectCloud As Boolean
    Friend DetectGames As Boolean
    Friend ShowDataPathColumn As Boolean
    Friend ShowMaskColumn As Boolean
    Friend ShowRegPathColumn As Boolean
    Friend ShowNoteColumn As Boolean

#End Region

    ' Sets the inital main form settings
    Public Sub LoadMainWindowLayout()

        PathChecker.EnsureStorageDirectories()

        ' The default of zero doubles as "nothing stored". A window saved at Left 0 and Top 120 is
        ' therefore left at its designer position, because the check below needs both numbers to
        ' be non-zero.
        MainWindowLeft = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770504), 0)
        MainWindowTop = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770524), 0)

        If MainWindowLeft <> 0 AndAlso MainWindowTop <> 0 Then
            My.Forms.fMain.Left = MainWindowLeft
            My.Forms.fMain.Top = MainWindowTop
        End If

        ' Size is checked apart from position, so a stored size still applies when the position
        ' was skipped, and the reverse.
        MainWindowHeight = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770512), 0)
        MainWindowWidth = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770532), 0)

        If MainWindowHeight <> 0 AndAlso MainWindowWidth <> 0 Then
            My.Forms.fMain.Height = MainWindowHeight
            My.Forms.fMain.Width = MainWindowWidth
        End If

        ' SaveMainWindowLayout stores FormWindowState.ToString. Only a match with the one
        ' looked-up string maximizes the form; any other stored text leaves the window state set
        ' in the designer.
        MainWindowState = AppState.Config.ReadString(StringResources.LookupString(45770722), StringResources.LookupString(45770552), StringResources.LookupString(45770570))

        If MainWindowState = StringResources.LookupString(45770585) Then
            My.Forms.fMain.WindowState = FormWindowState.Maximized
        End If

        ' The profile list is refreshed first so the combo box already holds the item that is
        ' about to be selected. A profile is selected only if its file exists under the startup
        ' path; otherwise the selection falls back to the same name that ReadString uses as its
        ' default.
        Localizer.RefreshProfileList()
        Dim profileName As String = AppState.Config.ReadString(StringResources.LookupString(45761546), StringResources.LookupString(45761607), StringResources.LookupString(45770264))
        If File.Exists(Application.StartupPath & StringResources.LookupString(45763810) & profileName & StringResources.LookupString(45772962)) Then
            My.Forms.fMain.o_cmbLanguage.SelectedItem = profileName
        Else
            My.Forms.fMain.o_cmbLanguage.SelectedItem = StringResources.LookupString(45770264)
        End If

        ' LastSavedPath keeps the stored text even when it fails IsValidPath. The text box changes
        ' only for a valid path, and it shows the normalized form of that path.
        LastSavedPath = AppState.Config.ReadString(StringResources.LookupString(45761546), StringResources.LookupString(45760647), Localizer.DefaultPathText)
        If PathChecker.IsValidPath(LastSavedPath) Then My.Forms.fMain.txtBackupPath.Text = PathChecker.NormalizePath(LastSavedPath)

        ' Each option is stored in its field and then copied to its checkbox, so the field and the
        ' control agree right after loading.
        AppendCounterSuffix = AppState.Config.ReadBoolean(StringResources.LookupString(45767213), StringResources.LookupString(45760710), False)
        My.Forms.fMain.o_chkNoBackupOverwrite.Checked = AppendCounterSuffix

        AppendDateSuffix = AppState.Config.ReadBoolean(StringResources.LookupString(45767213), StringResources.LookupString(45760750), False)
        My.Forms.fMain.o_chkAddDatestamp.Checked = AppendDateSuffix

        ' By default only the data path column is shown. The mask, registry path and note columns
        ' stay hidden until they are stored as True.
        ShowDataPathColumn = AppState.Config.ReadBoolean(StringResources.LookupString(45760852), StringResources.LookupString(45760874), True)
        My.Forms.fMain.cxmDataPath.Checked = ShowDataPathColumn

        ShowMaskColumn = AppState.Config.ReadBoolean(StringResources.LookupString(45760852), StringResources.LookupString(45766945), False)
        My.Forms.fMain.cxmMask.Checked = ShowMaskColumn

        ShowRegPathColumn = AppState.Config.ReadBoolean(StringResources.LookupString(45760852), StringResources.LookupString(45761169), False)
        My.Forms.fMain.cxmRegPath.Checked = ShowRegPathColumn

        ShowNoteColumn = AppState.Config.ReadBoolean(StringResources.LookupString(45760852), StringResources.LookupString(45767011), False)
        My.Forms.fMain.cxmNote.Checked = ShowNoteColumn

        DetectCustomDB = AppState.Config.ReadBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45760763), True)
        My.Forms.fMain.o_chkDetectCustomDB.Checked = DetectCustomDB

        DetectStandardDB = AppState.Config.ReadBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45760520), True)
        My.Forms.fMain.o_chkDetectStandardDB.Checked = DetectStandardDB

        ' The detection boxes under the standard database are disabled here but still get their stored values below, so
        ' enabling them again shows the saved choices.
        If Not DetectStandardDB Then
            My.Forms.fMain.o_chkDetectApplications.Enabled = False
            My.Forms.fMain.o_chkDetectFlash.Enabled = False
            My.Forms.fMain.o_chkDetectCache.Enabled = False
            My.Forms.fMain.o_chkDetectCloud.Enabled = False
            My.Forms.fMain.o_chkDetectGames.Enabled = False
        End If

        ' Flash detection defaults to off, while the other detection options default to on when
        ' nothing is stored.
        DetectApplications = AppState.Config.ReadBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45768004), True)
        My.Forms.fMain.o_chkDetectApplications.Checked = DetectApplications

        DetectFlash = AppState.Config.ReadBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45768197), False)
        My.Forms.fMain.o_chkDetectFlash.Checked = DetectFlash

        DetectCache = AppState.Config.ReadBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45768074), True)
        My.Forms.fMain.o_chkDetectCache.Checked = DetectCache

        DetectCloud = AppState.Config.ReadBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45760539), True)
        My.Forms.fMain.o_chkDetectCloud.Checked = DetectCloud

        DetectGames = AppState.Config.ReadBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45760554), True)
        My.Forms.fMain.o_chkDetectGames.Checked = DetectGames

    End Sub

    ' Sets the startup update check option on the main form
    Public Sub LoadUpdateCheckSetting()

        ' This setting is kept out of LoadMainWindowLayout, so callers load it on their own. It
        ' defaults to False, so no startup check runs until the option has been saved.
        CheckForUpdatesAtStartup = AppState.Config.ReadBoolean(StringResources.LookupString(45761573), StringResources.LookupString(45760695), False)
        My.Forms.fMain.o_chkAutoUpdate.Checked = CheckForUpdatesAtStartup

    End Sub

    ' Saves the main form settings
    Public Sub SaveMainWindowLayout()

        ' Called first here, as in LoadMainWindowLayout, before any config access.
        PathChecker.EnsureStorageDirectories()

        ' Bounds are written only in the Normal state, so closing while maximized keeps the last
        ' normal bounds. Example: the window is maximized at exit, its earlier Left, Top, Height
        ' and Width stay stored, and the state string is written as Maximized. On the next load
        ' those bounds are applied and then the form is maximized.
        If My.Forms.fMain.WindowState = FormWindowState.Normal Then
            AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770504), My.Forms.fMain.Left)
            AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770524), My.Forms.fMain.Top)
            AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770512), My.Forms.fMain.Height)
            AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770532), My.Forms.fMain.Width)
        End If

        ' The state is written on every save, whatever it is, even when the bounds above were
        ' skipped.
        AppState.Config.WriteString(StringResources.LookupString(45770722), StringResources.LookupString(45770552), My.Forms.fMain.WindowState.ToString)

        ' Save values for list-view headers
        ListViewManager.SaveBackupColumnWidths()
        ' Each of these exits without writing when its list view has no items, so an empty list
        ' leaves the stored widths unchanged.
        ListViewManager.SaveRestoreColumnWidths()

    End Sub

#Region " Custom Form Handlers"

    ' Sets the inital custom form position
    Public Sub LoadCustomWindowPosition()

        ' Follows the same zero-means-unset rule as the main window, for position only.
        CustomWindowLeft = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770601), 0)
        CustomWindowTop = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770623), 0)

        If CustomWindowLeft <> 0 AndAlso CustomWindowTop <> 0 Then
            My.Forms.fCustom.Left = CustomWindowLeft
            My.Forms.fCustom.Top = CustomWindowTop
        End If

    End Sub

    ' Saves the custom form position
    Public Sub SaveCustomWindowPosition()

        ' The position is written unconditionally. If the form sits at 0 on either axis,
        ' LoadCustomWindowPosition will ignore the stored pair next time.
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770601), My.Forms.fCustom.Left)
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45770623), My.Forms.fCustom.Top)

    End Sub

#End Region

#Region " Custom Editor Form Handlers"

    ' Sets the inital custom editor form position
    Public Sub LoadCustomEditorWindowPosition()

        ' The two lookup keys here are separate from the main window's, while the section key is
        ' the same one every window uses.
        CustomEditorWindowLeft = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768845), 0)
        CustomEditorWindowTop = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768834), 0)

        ' Both coordinates must be non-zero before the custom editor form is moved.
        If CustomEditorWindowLeft <> 0 AndAlso CustomEditorWindowTop <> 0 Then
            My.Forms.fCustom_AE.Left = CustomEditorWindowLeft
            My.Forms.fCustom_AE.Top = CustomEditorWindowTop
        End If

    End Sub

    ' Saves the custom editor form position
    Public Sub SaveCustomEditorWindowPosition()

        ' Writes the live form coordinates under the same keys that LoadCustomEditorWindowPosition
        ' reads.
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768845), My.Forms.fCustom_AE.Left)
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768834), My.Forms.fCustom_AE.Top)

    End Sub

#End Region

#Region " Error Log Form Handlers"

    ' Sets the inital error log form settings
    Public Sub LoadErrorLogWindowLayout()

        ' Position and size are stored under four separate keys and are applied independently, as
        ' for the main window.
        ErrorLogWindowLeft = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768851), 0)
        ErrorLogWindowTop = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768867), 0)

        If ErrorLogWindowLeft <> 0 AndAlso ErrorLogWindowTop <> 0 Then
            My.Forms.fErrorLog.Left = ErrorLogWindowLeft
            My.Forms.fErrorLog.Top = ErrorLogWindowTop
        End If

        ErrorLogWindowHeight = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768883), 0)
        ErrorLogWindowWidth = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768899), 0)

        If ErrorLogWindowHeight <> 0 AndAlso ErrorLogWindowWidth <> 0 Then
            My.Forms.fErrorLog.Height = ErrorLogWindowHeight
            My.Forms.fErrorLog.Width = ErrorLogWindowWidth
        End If

    End Sub

    ' Saves the error log form settings
    Public Sub SaveErrorLogWindowLayout()

        ' Unlike SaveMainWindowLayout, there is no window state check here, so the bounds of a
        ' minimized or maximized error log form are stored as they are.
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768851), My.Forms.fErrorLog.Left)
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768867), My.Forms.fErrorLog.Top)
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768883), My.Forms.fErrorLog.Height)
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768899), My.Forms.fErrorLog.Width)

    End Sub

#End Region

#Region " Ignore Form Handlers"

    ' Sets the inital ignore form position
    Public Sub LoadIgnoreWindowPosition()

        ' Reads the stored ignore form position. A zero in either number leaves the form where it
        ' opens by default.
        IgnoreWindowLeft = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768915), 0)
        IgnoreWindowTop = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768929), 0)

        If IgnoreWindowLeft <> 0 AndAlso IgnoreWindowTop <> 0 Then
            My.Forms.fIgnore.Left = IgnoreWindowLeft
            My.Forms.fIgnore.Top = IgnoreWindowTop
        End If

    End Sub

    ' Saves the ignore form position
    Public Sub SaveIgnoreWindowPosition()

        ' Saves the live position under the keys that LoadIgnoreWindowPosition reads.
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768915), My.Forms.fIgnore.Left)
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768929), My.Forms.fIgnore.Top)

    End Sub

#End Region

    ' Builds the output file name for the selected record
    Public Sub BuildOutputFileName()

        ' Holds the candidate suffix number, from 2 to 999.
        Dim counter As Integer
        ' SelectedKey must be a key in ProjectEntries before this is called.
        Dim record As PageListing.PageEntry = PageListing.ProjectEntries(AppState.SelectedKey)
        ' Starts from the record name with one looked-up string replaced by another. Every suffix
        ' below is appended to this result.
        AppState.OutputName = record.Name.Replace(StringResources.LookupString(45760686), StringResources.LookupString(45764660))

        If AppendDateSuffix Then
            ' The year, month and day are joined as plain integers without padding, so a month of
            ' 3 and a day of 7 appear as "3" and "7", not "03" and "07".
            AppState.OutputName = AppState.OutputName & StringResources.LookupString(45774154) & DateTime.Now.Year & StringResources.LookupString(45761368) & DateTime.Now.Month & StringResources.LookupString(45761368) & DateTime.Now.Day & StringResources.LookupString(45763663)
        End If

        If AppendCounterSuffix Then
            ' The counter is used only when a file with the unnumbered name already exists in
            ' TargetPath. If none exists, the method returns with OutputName as built so far.
            If Not File.Exists(AppState.TargetPath & StringResources.LookupString(-2049138052) & AppState.OutputName & StringResources.LookupString(-2049138067)) Then Exit Sub
            ' The first free number wins. Example: the base file and the file numbered 2 both
            ' exist, the file numbered 3 does not, so 3 is appended. If every number up to 999 is
            ' taken, the loop ends and OutputName has no counter.
            For counter = 2 To 999
                If Not File.Exists(AppState.TargetPath & StringResources.LookupString(-2049138052) & AppState.OutputName & StringResources.LookupString(45761343) & counter & StringResources.LookupString(45768951)) Then
                    AppState.OutputName = AppState.OutputName & StringResources.LookupString(45761343) & counter & StringResources.LookupString(45763663)
                    Exit For
                End If
            Next
        End If

    End Sub

#Region " Overrides Form Handlers"

    ' Sets the inital overrides form position
    Public Sub LoadOverridesWindowPosition()

        ' Same rule as the other forms: the position is read under the overrides keys and applied
        ' only when both numbers are non-zero.
        OverridesWindowLeft = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768708), 0)
        OverridesWindowTop = AppState.Config.ReadInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768727), 0)

        ' Zero in either coordinate counts as "not stored", and the overrides form keeps its default
        ' position.
        If OverridesWindowLeft <> 0 AndAlso OverridesWindowTop <> 0 Then
            My.Forms.fOverrides.Left = OverridesWindowLeft
            My.Forms.fOverrides.Top = OverridesWindowTop
        End If

    End Sub

    ' Saves the overrides form position
    Public Sub SaveOverridesWindowPosition()

        ' Saves the live position unconditionally. A value of zero written here is treated as
        ' unset by LoadOverridesWindowPosition.
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768708), My.Forms.fOverrides.Left)
        AppState.Config.WriteInteger(StringResources.LookupString(45770722), StringResources.LookupString(45768727), My.Forms.fOverrides.Top)

    End Sub

#End Region

End Module
