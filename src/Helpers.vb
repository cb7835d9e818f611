Imports System.IO

''' <summary>
''' Resolves the data folders that entries name: placeholders are replaced with the folder
''' overrides in force, and a folder kept in the registry is read from there.
''' </summary>
Module TextHelpers

    Friend Function ApplyReplacements(ByVal path As String) As String
        For Each item As KeyValuePair(Of String, String) In AppState.OverrideValues
            If item.Value <> String.Empty Then path = path.Replace("%" & item.Key & "%", item.Value)
        Next
        Return path
    End Function

    ' key and valueName name a registry value holding a folder; path is taken below that folder.
    ' Without a key, or when the value is missing, path is resolved as it stands.
    Friend Function ResolveRegistryPath(ByVal path As String, ByVal key As String, ByVal valueName As String) As String
        Dim folder As Object = Nothing
        If key <> String.Empty Then
            Try
                folder = Microsoft.Win32.Registry.GetValue(key, valueName, Nothing)
            Catch ex As Exception
                DiagnosticLog.WriteDetailedLog(key, ex.Message)
            End Try
        End If
        If folder Is Nothing Then Return ApplyReplacements(path)
        Return CStr(folder) & ApplyReplacements(path)
    End Function

    Friend Function NormalizeEntry(ByVal entry As PageListing.PageEntry) As PageListing.PageEntry
        entry.Location = PathChecker.NormalizePath(entry.Location)
        Return entry
    End Function

    ' Shows a stored date in the local format; text that is no date is shown as it is
    Friend Function ParseDateString(ByVal text As String) As String
        Dim value As DateTime
        If DateTime.TryParse(text, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, value) Then Return value.ToShortDateString()
        Return text
    End Function

End Module

''' <summary>
''' Checks and tidies the folder and file names the forms take in.
''' </summary>
Module PathChecker

    Friend Function IsValidPath(ByVal path As String) As Boolean
        Return Not String.IsNullOrEmpty(path) AndAlso Directory.Exists(path)
    End Function

    ' A full path without a trailing separator
    Friend Function NormalizePath(ByVal path As String) As String
        If path = String.Empty Then Return path
        Dim fullPath As String = IO.Path.GetFullPath(path)
        If fullPath.Length > IO.Path.GetPathRoot(fullPath).Length Then fullPath = fullPath.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
        Return fullPath
    End Function

    Friend Function ToSafeFileName(ByVal name As String) As String
        For Each invalid As Char In IO.Path.GetInvalidFileNameChars()
            name = name.Replace(invalid, "_"c)
        Next
        Return name
    End Function

    Friend Sub EnsureStorageDirectories()
        Directory.CreateDirectory(Application.StartupPath)
    End Sub

    ' The ignore list file, created empty when it is missing
    Friend Sub CreateListFile()
        If Not File.Exists(Application.StartupPath & StringResources.LookupString(45761012)) Then File.WriteAllText(Application.StartupPath & StringResources.LookupString(45761012), String.Empty)
    End Sub

End Module

''' <summary>
''' The command-line switches: start minimized, silent (no message boxes), and read-only, which
''' logs the keys the entry reader passes over.
''' </summary>
Module AppLauncher

    Friend _startMinimized As Boolean = HasSwitch("-minimized")
    Friend _silentMode As Boolean = HasSwitch("-silent")
    Friend _readOnlyMode As Boolean = HasSwitch("-readonly")

    Private Function HasSwitch(ByVal name As String) As Boolean
        For Each argument As String In Environment.GetCommandLineArgs().Skip(1)
            If String.Equals(argument, name, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

End Module

''' <summary>
''' Runs an outside program and waits for it to end.
''' </summary>
Module ProcessRunner

    Friend Sub invokeCommand(ByVal fileName As String, ByVal arguments As String)
        Try
            Using runner As Process = Process.Start(New ProcessStartInfo(fileName, arguments) With {.UseShellExecute = False, .CreateNoWindow = True})
                runner.WaitForExit()
            End Using
        Catch ex As Exception
            DiagnosticLog.WriteDetailedLog(fileName, ex.Message)
        End Try
    End Sub

End Module

''' <summary>
''' Turns the main window's controls off while a worker runs and on again when it ends.
''' </summary>
Module ControlStateManager

    Friend Sub DisableBackupControls()
        AppState.Cancelled = False
        SetTabControls(My.Forms.fMain.tabMain_Backup, My.Forms.fMain.b_btnStop, False)
    End Sub

    Friend Sub EnableBackupControls()
        SetTabControls(My.Forms.fMain.tabMain_Backup, My.Forms.fMain.b_btnStop, True)
    End Sub

    Friend Sub DisableRestoreControls()
        AppState.Cancelled = False
        SetTabControls(My.Forms.fMain.tabMain_Restore, My.Forms.fMain.r_btnStop, False)
    End Sub

    Friend Sub EnableRestoreControls()
        SetTabControls(My.Forms.fMain.tabMain_Restore, My.Forms.fMain.r_btnStop, True)
    End Sub

    Friend Sub DisableToolbarControls()
        SetToolbarControls(False)
    End Sub

    Friend Sub EnableToolbarControls()
        SetToolbarControls(True)
    End Sub

    ' The buttons of a tab are off while its run goes on; its Stop button is on only then
    Private Sub SetTabControls(ByVal page As TabPage, ByVal stopButton As Button, ByVal enabled As Boolean)
        For Each pageButton As Button In page.Controls.OfType(Of Button)()
            pageButton.Enabled = enabled
        Next
        stopButton.Enabled = Not enabled
        SetToolbarControls(enabled)
    End Sub

    Private Sub SetToolbarControls(ByVal enabled As Boolean)
        With My.Forms.fMain
            .txtBackupPath.Enabled = enabled
            .btnBrowse.Enabled = enabled
            .pnlQuickAccess.Enabled = enabled
        End With
    End Sub

End Module

''' <summary>
''' Stores the check state of every entry in the backup list, read again when the list is filled.
''' </summary>
Module CheckStateStore

    Friend Sub Save()
        For Each item As ListViewItem In My.Forms.fMain.b_alvDetected.Items
            ' The list fillers read the states from these two sections: PageListing at start, ListViewManager on a rebuild
            AppState.CheckStates.WriteBoolean(StringResources.LookupString(45770347), item.Text, item.Checked)
            AppState.CheckStates.WriteBoolean("", item.Text, item.Checked)
        Next
    End Sub

End Module

''' <summary>
''' The list views' theme. uxtheme is a Windows library, so elsewhere the lists keep their look.
''' </summary>
Module NativeWindow

    Friend Sub SetWindowTheme(ByVal hWnd As IntPtr, ByVal subAppName As String, ByVal subIdList As String)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then NativeMethods.SetWindowTheme(hWnd, subAppName, subIdList)
    End Sub

End Module

Module Dialogs

    Friend Sub ShowError(ByVal title As String, ByVal message As String)
        MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Module
