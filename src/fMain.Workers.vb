Imports System.IO
Imports System.ComponentModel
Imports Ionic.Zip
Imports System.Text.RegularExpressions

Partial Public Class fMain
    Inherits System.Windows.Forms.Form

	'Init progress size

	'Init variables

#Region "Backup"

    'BW: Backup DoWork
	Private Sub RunBackup(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwBackup.DoWork

		'Init variable
		AppState.SelectedKey = String.Empty

		'Set first
		_detectedCount = 0
		' Kept with the item counter so the progress messages can show a position such as 3 of 5.
		_selectedCount = AppState.SelectedNames.Count

		'Backup each selected items
		Dim backupName As String = String.Empty
		' Counts every selected item, including ones skipped for a missing folder, so the position
		' stays in step with the list.
		For no = 0 To AppState.SelectedNames.Count - 1

			'Set object active
			AppState.SelectedKey = AppState.SelectedNames.Item(no).ToString

			'Add first
			_detectedCount = _detectedCount + 1

			' A missing folder only gets a status line; no archive is made, and the cancel check
			' below is not reached for that item.
			If Not Directory.Exists(PageListing.ProjectEntries.Item(AppState.SelectedKey).Location) Then

				'Report error
                AppendLog(PageListing.ProjectEntries(AppState.SelectedKey).Name + StringResources.LookupString(-2049133190) + Localizer.ButtonOpenText + Environment.NewLine)

			Else

				'Set backup filename (datetime base)
				AppSettings.BuildOutputFileName() : backupName = AppState.OutputName

				' With a non-empty Summary, an external command runs before zipping. A file at
				' Location plus the looked-up suffix is later added to the archive if it exists,
				' and deleted afterwards.
				If PageListing.ProjectEntries.Item(AppState.SelectedKey).Summary <> String.Empty Then
                    ProcessRunner.invokeCommand(StringResources.LookupString(-2049138557), StringResources.LookupString(-2049138551) + ControlChars.Quote + PageListing.ProjectEntries.Item(AppState.SelectedKey).Summary + ControlChars.Quote + StringResources.LookupString(-2049133190) + ControlChars.Quote + PageListing.ProjectEntries.Item(AppState.SelectedKey).Location + StringResources.LookupString(-2049138501) + ControlChars.Quote)
				End If

				'Making backup
				Try

					' DotNetZip opens an existing file at this path for update, which is why the
					' Update* calls below are used: they replace entries with the same name
					' instead of failing on duplicates.
					Using zipx As ZipFile = New ZipFile(AppState.TargetPath + StringResources.LookupString(-2049138052) + backupName + StringResources.LookupString(-2049138067))

						'Set ZIP option
						With zipx

                            'http://www.codeplex.com/DotNetZip
						    .UseZip64WhenSaving = Zip64Option.AsNecessary
						    ' Unicode is used only for names or comments the default zip encoding
						    ' can't hold, so plain names stay readable by other tools.
						    .AlternateEncodingUsage = ZipOption.AsNecessary
						    .AlternateEncoding = System.Text.Encoding.Unicode
							' The handlers belong to this ZipFile instance and go away with it
							' when the Using block ends.
							AddHandler .SaveProgress, AddressOf OnSaveProgress
						    AddHandler .AddProgress, AddressOf OnAddProgress

                            'Get object property
                            If PageListing.ProjectEntries.Item(AppState.SelectedKey).Notes = StringResources.LookupString(-2049138520) Then

                                'Zip all file to root backup
                                .UpdateDirectory(PageListing.ProjectEntries.Item(AppState.SelectedKey).Location, String.Empty)

                            Else

                                'Grab the files
                                Dim folder = New DirectoryInfo(PageListing.ProjectEntries.Item(AppState.SelectedKey).Location)
                                ' The query is lazy and runs in the For Each. A file is kept only
                                ' if its full path matches the Timestamp pattern and does not
                                ' match the Source pattern, both case-insensitive.
                                Dim files As IEnumerable = (From info As FileInfo In folder.GetFiles(StringResources.LookupString(-2049132688), SearchOption.AllDirectories) Where _
                                      Regex.IsMatch(info.FullName, PageListing.ProjectEntries.Item(AppState.SelectedKey).Timestamp, RegexOptions.IgnoreCase) AndAlso _
                                      Not Regex.IsMatch(info.FullName, PageListing.ProjectEntries.Item(AppState.SelectedKey).Source, RegexOptions.IgnoreCase) Select info.FullName)

                                'Adding updates to an existing zip archive
                                For Each fileName As String In files
                                    ' The entry folder is the file's folder with the Location part
                                    ' removed. A file directly in Location gives an empty folder,
                                    ' which puts it at the archive root.
                                    Dim folderName As String = Path.GetDirectoryName(fileName)
                                    folderName = folderName.Replace(PageListing.ProjectEntries.Item(AppState.SelectedKey).Location, String.Empty)
                                    ' Substring(1) assumes the looked-up leading separator is one
                                    ' character; without this the entry path would start with an
                                    ' empty segment.
                                    If folderName.StartsWith(StringResources.LookupString(-2049138052)) Then
                                        folderName = folderName.Substring(1)
                                    End If
                                    ' UpdateFile replaces an entry of the same name, so a file
                                    ' found twice can't make a duplicate entry.
                                    .UpdateFile(fileName, folderName)
                                Next

                            End If

                            'Add password if any
                            If PageListing.ProjectEntries.Item(AppState.SelectedKey).Summary <> String.Empty Then
                                If File.Exists(PageListing.ProjectEntries.Item(AppState.SelectedKey).Location + StringResources.LookupString(-2049138501)) Then
                                    ' Adds matching files from the top of Location only (recurse
                                    ' False), at the archive root.
                                    .UpdateSelectedFiles(StringResources.LookupString(-2049138474), PageListing.ProjectEntries(AppState.SelectedKey).Location, String.Empty, False)
                                End If
                            End If

                            'Add comment
                            .Comment = String.Format(StringResources.LookupString(-2049138490), Environment.NewLine, Application.ProductVersion, PageListing.ProjectEntries(AppState.SelectedKey).Name, PageListing.ProjectEntries(AppState.SelectedKey).BasePath, PageListing.ProjectEntries(AppState.SelectedKey).Group, PageListing.ProjectEntries(AppState.SelectedKey).Origin.Replace(StringResources.LookupString(-2049138316), String.Empty), PageListing.ProjectEntries(AppState.SelectedKey).Revision, PageListing.ProjectEntries(AppState.SelectedKey).Summary, PageListing.ProjectEntries(AppState.SelectedKey).Warning, PageListing.ProjectEntries(AppState.SelectedKey).Category)

							'Save the ZIP file
							If .Entries.Count > 0 Then
						        ' An item with no entries writes no archive at all.
						        .Save()
						    End If

						End With

					End Using

				Catch ex As Exception
                    ' A failure is logged per archive and the loop goes on with the next item.
                    DiagnosticLog.WriteDetailedLog(StringResources.LookupString(-2049138277) + Path.GetFileName(AppState.TargetPath + StringResources.LookupString(-2049138052) + backupName + StringResources.LookupString(-2049138067)), ex.Message)
				End Try

                'Remove encrypted file
                If PageListing.ProjectEntries.Item(AppState.SelectedKey).Summary <> String.Empty Then
                    ' The deletion runs after the Try, so the file is removed whether or not the
                    ' save worked.
                    If File.Exists(PageListing.ProjectEntries.Item(AppState.SelectedKey).Location + StringResources.LookupString(-2049138501)) Then
                        File.Delete(PageListing.ProjectEntries.Item(AppState.SelectedKey).Location + StringResources.LookupString(-2049138501))
                    End If
                End If

                'Cancel
                If bwBackup.CancellationPending Then
                    ' Cancellation is checked only between items; the progress handlers stop work
                    ' inside an item. The flag tells the completion handler which status to show.
                    AppState.Cancelled = True
                    Exit For
                End If

            End If

        Next

    End Sub

	'BW: Backup RunWorkerCompleted
	Private Sub OnBackupCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwBackup.RunWorkerCompleted

		' Runs on the UI thread, so the label is set directly.
		If AppState.Cancelled Then
            Me.lblStatus.Text = Localizer.ButtonSaveText
		Else
            Me.lblStatus.Text = Localizer.ButtonCancelText
		End If

        ControlStateManager.EnableBackupControls()
        ' On a minimized start the app exits once the single backup is done.
        If AppLauncher._startMinimized Then
            Windows.Forms.Application.Exit()
        End If

    End Sub
#End Region

#Region "Restore"

	'BW: Restore DoWork
	Private Sub RunRestore(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRestore.DoWork

		'Init variable
		AppState.SelectedKey = String.Empty

		'Set first
		_detectedCount = 0
		' Same counting scheme as the backup loop.
		_selectedCount = AppState.SelectedNames.Count

		For no As Integer = 0 To AppState.SelectedNames.Count - 1

			'Set object active
			AppState.SelectedKey = AppState.SelectedNames.Item(no).ToString

			'Add first
			_detectedCount = _detectedCount + 1
			' These three counters drive the extract percentage and must start from zero for each
			' archive.
			_bytesSkipped = 0
			_bytesTotal = 0
			_bytesDone = 0

			'Set zip file
            Dim zipName As String = AppState.TargetPath + StringResources.LookupString(-2049138052) + PageListing.ArchivedEntries.Item(AppState.SelectedKey).Name.Replace(StringResources.LookupString(-2049138076), StringResources.LookupString(-2049133855)) + StringResources.LookupString(-2049138067)
			' The archive name comes from the entry Name with one looked-up substring replaced,
			' the reverse of the replace used in the status messages.
			If Not File.Exists(zipName) Then

                'Report error
                AppendLog(PageListing.ArchivedEntries.Item(AppState.SelectedKey).Name.Replace(StringResources.LookupString(-2049138076), StringResources.LookupString(-2049133855)) + StringResources.LookupString(-2049138253) + Localizer.ButtonOpenText + Environment.NewLine)
				DiagnosticLog.WriteDetailedLog(StringResources.LookupString(-2049138270), PageListing.ArchivedEntries.Item(AppState.SelectedKey).Name.Replace(StringResources.LookupString(-2049138076), StringResources.LookupString(-2049133855)) + StringResources.LookupString(-2049138230))

			Else

                'Restore from backup zip file
                Try

                    ' Read opens the existing archive; a corrupt or unreadable file throws into
                    ' the Catch below.
                    Using zipx As ZipFile = ZipFile.Read(zipName)

                        'Set ZIP option
                        With zipx
                            .AlternateEncodingUsage = ZipOption.AsNecessary
                            .AlternateEncoding = System.Text.Encoding.Unicode
                            AddHandler .ExtractProgress, AddressOf OnExtractProgress
                            ' Despite its name, _bytesDone ends up holding the total uncompressed
                            ' size of the archive, the denominator of the percentage.
                            For Each entry As ZipEntry In zipx
                                _bytesDone = _bytesDone + entry.UncompressedSize
                            Next
                            ' Existing files in Location are overwritten without asking.
                            .ExtractAll(PageListing.ArchivedEntries.Item(AppState.SelectedKey).Location, ExtractExistingFileAction.OverwriteSilently)
                        End With

                    End Using

                Catch ex As Exception
                    ' A failed archive is logged and the loop goes on to the next one.
                    DiagnosticLog.WriteDetailedLog(StringResources.LookupString(-2049135050) + Path.GetFileName(PageListing.ArchivedEntries.Item(AppState.SelectedKey).Name.Replace(StringResources.LookupString(-2049138076), StringResources.LookupString(-2049133855)) + StringResources.LookupString(-2049138067)), ex.Message)
                End Try

                'Remove decyrpted obj config file
                If PageListing.ArchivedEntries.Item(AppState.SelectedKey).Summary <> String.Empty Then
                    ' After extraction the external command runs on the file at Location plus the
                    ' suffix, and that file is then deleted if it is still there.
                    ProcessRunner.invokeCommand(StringResources.LookupString(-2049138557), StringResources.LookupString(-2049135057) + ControlChars.Quote + PageListing.ArchivedEntries.Item(AppState.SelectedKey).Location + StringResources.LookupString(-2049138501) + ControlChars.Quote)
                    If File.Exists(PageListing.ArchivedEntries.Item(AppState.SelectedKey).Location + StringResources.LookupString(-2049138501)) Then
                        File.Delete(PageListing.ArchivedEntries.Item(AppState.SelectedKey).Location + StringResources.LookupString(-2049138501))
                    End If
                End If

                'Cancel
                If bwRestore.CancellationPending Then
                    ' Checked only between archives; inside one, OnExtractProgress stops
                    ' extraction.
                    AppState.Cancelled = True
                    Exit For
                End If

            End If

        Next

    End Sub


	'BW: Restore RunWorkerCompleted
	Private Sub OnRestoreCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRestore.RunWorkerCompleted

		If AppState.Cancelled Then
            Me.lblStatus.Text = Localizer.ButtonApplyText
		Else
            Me.lblStatus.Text = Localizer.ButtonCloseText
		End If

        ' Completion runs on the UI thread, so controls can be re-enabled here.
        ControlStateManager.EnableRestoreControls()

	End Sub
#End Region

#Region "Util"

	'Zip: Capture the added items
	Private Sub OnAddProgress(ByVal sender As Object, ByVal e As Ionic.Zip.AddProgressEventArgs)

		If bwBackup.CancellationPending Then
			' Setting e.Cancel makes DotNetZip stop the current add or save operation.
			e.Cancel = True
		End If

		Select Case e.EventType
			' Only the start of adding is reported; other add events are ignored.
			Case ZipProgressEventType.Adding_Started
                AppendLog(StringResources.LookupString(-2049135015) + _detectedCount.ToString + StringResources.LookupString(-2049135039) + _selectedCount.ToString + StringResources.LookupString(-2049135031) + Localizer.CaptionOne + StringResources.LookupString(-2049133190) + PageListing.ProjectEntries.Item(AppState.SelectedKey).Name.Replace(StringResources.LookupString(-2049133855), StringResources.LookupString(-2049138076)) + StringResources.LookupString(-2049134986) + Environment.NewLine)
		End Select

	End Sub

	'Zip: Capture the progress
	Private Sub OnSaveProgress(ByVal sender As Object, ByVal e As Ionic.Zip.SaveProgressEventArgs)

		If bwBackup.CancellationPending Then
			e.Cancel = True
		End If

		Select Case e.EventType
			' Reported after each entry is written, e.g. 7 of 9 entries saved gives 700/9 = 77.7,
			' truncated to 77.
			Case ZipProgressEventType.Saving_AfterWriteEntry
                AppendLog(StringResources.LookupString(-2049135015) + _detectedCount.ToString + StringResources.LookupString(-2049135039) + _selectedCount.ToString + StringResources.LookupString(-2049135031) + Localizer.CaptionTwo + StringResources.LookupString(-2049133190) + PageListing.ProjectEntries.Item(AppState.SelectedKey).Name.Replace(StringResources.LookupString(-2049133855), StringResources.LookupString(-2049138076)) + Environment.NewLine + CStr(CInt(Math.Truncate(100 * (CDbl(e.EntriesSaved) / CDbl(e.EntriesTotal))))) + Localizer.ButtonHelpText)
		End Select

    End Sub

	'Unzip: Capture the progress
	Private Sub OnExtractProgress(ByVal sender As Object, ByVal e As ExtractProgressEventArgs)

		' Same cancel rule as the backup handlers, but for the restore worker.
		If bwRestore.CancellationPending Then
			e.Cancel = True
		End If

		Select Case e.EventType
			' BytesTransferred counts bytes of the current entry only, so it is added to the bytes
			' of finished entries. E.g. entries of 400 and 600 bytes: 300 bytes into the second
			' gives (400 + 300) * 100 / 1000 = 70.
			Case ZipProgressEventType.Extracting_EntryBytesWritten
				_bytesTotal = e.BytesTransferred
                AppendLog(StringResources.LookupString(-2049135015) + _detectedCount.ToString + StringResources.LookupString(-2049135039) + _selectedCount.ToString + StringResources.LookupString(-2049135031) + Localizer.CaptionThree + StringResources.LookupString(-2049133190) + PageListing.ArchivedEntries.Item(AppState.SelectedKey).Name.Replace(StringResources.LookupString(-2049133855), StringResources.LookupString(-2049138076)) + Environment.NewLine + CStr(CInt(Math.Truncate((100 * (_bytesSkipped + _bytesTotal)) / _bytesDone))) + Localizer.ButtonHelpText)
			Case ZipProgressEventType.Extracting_AfterExtractEntry
				' Moves the finished entry's bytes into the running sum and clears the per-entry
				' count before the next entry starts.
				_bytesSkipped = _bytesSkipped + _bytesTotal
				_bytesTotal = 0
		End Select

    End Sub

#End Region

#Region "Version check"

    'BW: DoWork
	Private Sub CheckForUpdates(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwUpdate.DoWork

		' The version text is rewritten with the culture's separator because the implicit String
		' to Decimal conversion below uses the current culture.
		Dim separator As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
		Dim currentVersion As Decimal = Application.ProductVersion.Replace(StringResources.LookupString(-2049134980), separator)
		Dim updateInfo As New Xml.XmlDocument

        'Initial data
		_isBackupRunning = False
		' Both flags are reset on every check; OnUpdateCheckCompleted reads them to decide what to
		' reload.
		_filesUpdated = False

        'Report new version
        AppendLog(Localizer.MessageTitle)

        Try

            Dim readerSettings As New Xml.XmlReaderSettings
            ' Ignore skips any DTD in the fetched document instead of processing it.
            readerSettings.DtdProcessing = Xml.DtdProcessing.Ignore
            Using reader As Xml.XmlReader = Xml.XmlReader.Create(StringResources.LookupString(-2049135004), readerSettings)
                updateInfo.Load(reader)
            End Using

            ' A missing node gives Nothing, and the member access below throws into the Catch,
            ' which reports a failed check.
            Dim versionNode As Xml.XmlNode = updateInfo.SelectSingleNode(StringResources.LookupString(-2049134918))
            ' Item files are compared only when the running version is at least the listed one;
            ' otherwise only the message at the Else is shown.
            If currentVersion >= CDec(versionNode.ChildNodes.Item(0).InnerText.Replace(StringResources.LookupString(-2049134980), separator)) Then

                Dim programNode As Xml.XmlNode = updateInfo.SelectSingleNode(StringResources.LookupString(-2049134895))
                Dim count As Integer = 0
                ' The download goes ahead only when the local item count is below the listed
                ' number and the attribute is a bare file name, so it can't add folder parts to
                ' the target path.
                If PageListing.ItemCount < CInt(programNode.ChildNodes(0).InnerText) AndAlso IsPlainFileName(programNode.Attributes(0).InnerText) Then

                    'Report
                    AppendLog(Localizer.GroupHeaderOne + StringResources.LookupString(-2049133190) + programNode.Attributes(0).InnerText + StringResources.LookupString(-2049134986))

                    'Download
                    count += 1
                    _isBackupRunning = True
                    ' Arguments: no user name or password, no progress UI, 10000 ms timeout,
                    ' overwrite an existing file.
                    My.Computer.Network.DownloadFile(programNode.ChildNodes.Item(1).InnerText, Application.StartupPath + StringResources.LookupString(-2049134903) + programNode.Attributes(0).InnerText, String.Empty, String.Empty, False, 10000, True)

                End If

                'Get all database center
                Dim databaseList As Xml.XmlNode = updateInfo.SelectSingleNode(StringResources.LookupString(-2049134850))
                ' Comment nodes are skipped first because they have no attributes and
                ' Attributes(0) would fail on them.
                For Each database As Xml.XmlNode In databaseList
                    If Not database.NodeType = Xml.XmlNodeType.Comment AndAlso IsPlainFileName(database.Attributes(0).InnerText) Then
                        Dim ini = New IniFile(Application.StartupPath + StringResources.LookupString(-2049134822) + database.Attributes(0).InnerText)
                        ' A missing file or key reads as 0, so any listed number above 0 triggers
                        ' a download.
                        If ini.ReadInteger(StringResources.LookupString(-2049134837), StringResources.LookupString(-2049134815), 0) < CInt(database.ChildNodes.Item(0).InnerText) Then
                            'Report
                            AppendLog(Localizer.GroupHeaderOne + StringResources.LookupString(-2049133190) + database.Attributes(0).InnerText + StringResources.LookupString(-2049134986))
                            count += 1
                            ' Makes OnUpdateCheckCompleted reload the language data after the
                            ' worker ends.
                            _filesUpdated = True
                            My.Computer.Network.DownloadFile(database.ChildNodes.Item(1).InnerText, Application.StartupPath + StringResources.LookupString(-2049134822) + database.Attributes(0).InnerText, String.Empty, String.Empty, False, 10000, True)
                        End If
                    End If
                Next

                ' Picks the message for no updates, one update or several.
                Select Case count
                    Case 0
                        AppendLog(Localizer.GroupHeaderTwo)
                    Case 1
                        AppendLog(Localizer.GroupHeaderThree + Environment.NewLine + count.ToString + StringResources.LookupString(-2049133190) + Localizer.GroupHeaderFour)
                    Case Else
                        AppendLog(Localizer.GroupHeaderThree + Environment.NewLine + count.ToString + StringResources.LookupString(-2049133190) + Localizer.GroupHeaderFive)
                End Select

            Else
                AppendLog(Localizer.MessageBody + Environment.NewLine + Localizer.MessageFooter)
            End If
        Catch ex As Exception
            ' Any network, parse or conversion failure ends the check here; files already
            ' downloaded stay in place.
            DiagnosticLog.WriteDetailedLog(StringResources.LookupString(-2049134754), ex.Message)
            AppendLog(Localizer.GroupHeaderSix)
        End Try

	End Sub

	'A single file name without folder parts
	Private Shared Function IsPlainFileName(ByVal name As String) As Boolean
		' E.g. "a.ini" passes, while a name with a folder separator, "." or ".." fails.
		Return Not String.IsNullOrEmpty(name) AndAlso name.IndexOfAny(Path.GetInvalidFileNameChars()) < 0 AndAlso name <> "." AndAlso name <> ".."
	End Function

	'BW: RunWorkerCompleted
	Private Sub OnUpdateCheckCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwUpdate.RunWorkerCompleted

		'If new version
        If _isBackupRunning Then
            ' Runs on the UI thread after the worker has finished, so the new program file is
            ' already on disk.
            ReloadBackupList(Me, Nothing)
        End If

		If _filesUpdated Then
            ' The status text is saved and put back around LoadLanguage, so whatever it does to
            ' the label, the last check message stays shown.
            Dim versionText As String = Me.lblStatus.Text
			Call Localizer.LoadLanguage()
            Me.lblStatus.Text = versionText
		End If

        ' Toolbar controls are re-enabled only after the reloads above.
        ControlStateManager.EnableToolbarControls()

		' On a minimized start with the startup check on, the backup runs from here rather than
		' from the form load.
		If AppLauncher._startMinimized Then
            OnBackupClick(Me, Nothing)
        End If

	End Sub

#End Region

	'Change control text
	Private Delegate Sub AppendLogHandler(ByVal value As String)
	''' <summary>
	''' Replaces the label text rather than appending. From a worker thread it calls itself again
	''' through Invoke, which blocks until the UI thread has set the text.
	''' </summary>
	Private Sub AppendLog(ByVal message As String)
		If lblStatus.InvokeRequired Then
            lblStatus.Invoke(New AppendLogHandler(AddressOf AppendLog), New Object() {message})
		Else
			lblStatus.Text = message
		End If
	End Sub

End Class
