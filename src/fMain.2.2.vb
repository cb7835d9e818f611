Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Ionic.Zip

Partial Public Class fMain
    Inherits Form

    ' delegate (memanggil form dari background worker)
    Private Delegate Sub StatusTextSetter(ByVal text As String)

#Region "BACKGROUND WORKER"
    ' BACKUP DATABASE
    Private Sub CreateBackupArchive(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' setup
        AppState.fileBackupRoot = String.Empty
        ' The counters are shared state that OnZipAddProgress and OnZipSaveProgress read to show
        ' this database's position in the run, so they are reset before the loop to keep a second
        ' run from continuing the previous count.
        AppState.counterBackup = 0
        AppState.totalBackup = AppState.listBackup.Count

        ' proses
        For index As Integer = 0 To AppState.listBackup.Count - 1
            ' setup
            AppState.fileBackupRoot = AppState.listBackup(index).ToString
            ' The counter rises before the directory check, so a skipped database still uses up a
            ' position. With three entries where the second directory is missing, the third still
            ' shows as 3 of 3.
            AppState.counterBackup += 1

            ' validasi
            If Not Directory.Exists(EntryStore.databases(AppState.fileBackupRoot).directory) Then
                ' A missing data directory only posts a status line. No archive is written for
                ' that entry, and its cancellation check at the end of the loop body is skipped.
                Me.SetStatusText(EntryStore.databases(AppState.fileBackupRoot).namaDatabase + StringDecoder.LookupString(45766648) + Messages.ScanFilterLabel + Environment.NewLine)
                Continue For
            End If

            ' nama file
            Session.BuildOutputFileName()

            ' close
            DatabaseRules.closeDatabase()

            ' salin folder lain
            If EntryStore.databases(AppState.fileBackupRoot).directoryOther <> String.Empty Then
                ' When a second folder is configured, an external command runs before zipping,
                ' with both paths wrapped in character 34 (a double quote). Its target is built
                ' from the data directory plus the same string that is checked when files are
                ' added and then deleted after saving.
                ProcessRunner.invokeCommand(StringDecoder.LookupString(45761203), StringDecoder.LookupString(45761221) + Convert.ToChar(34) + EntryStore.databases(AppState.fileBackupRoot).directoryOther + Convert.ToChar(34) + StringDecoder.LookupString(45766648) + Convert.ToChar(34) + EntryStore.databases(AppState.fileBackupRoot).directory + StringDecoder.LookupString(45761243) + Convert.ToChar(34))
            End If

            ' The Try covers only archive creation, so a failure is reported and the
            ' temporary-file cleanup and cancellation check still run for this entry.
            Try
                ' The archive path joins currentDirectory and currentDB, which this method never
                ' assigns. Their per-entry values therefore depend on the calls made just above.
                Using fileZip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile(AppState.currentDirectory + StringDecoder.LookupString(45760662) + AppState.currentDB + StringDecoder.LookupString(45760673))
                    ' setup
                    fileZip.UseZip64WhenSaving = Zip64Option.AsNecessary
                    ' Entry names and the archive comment are written in Unicode only when the
                    ' default encoding cannot hold them.
                    fileZip.AlternateEncodingUsage = ZipOption.AsNecessary
                    fileZip.AlternateEncoding = System.Text.Encoding.Unicode

                    ' event handler
                    AddHandler fileZip.SaveProgress, AddressOf OnZipSaveProgress
                    ' Both handlers check the backup worker's cancellation flag, so a cancel can
                    ' stop the current archive part-way, not just between databases.
                    AddHandler fileZip.AddProgress, AddressOf OnZipAddProgress

                    ' selectif directory
                    Select Case DatabaseRules.strategy
                        ' One strategy value archives the whole data directory. Every other value
                        ' archives only the files that match the datafile patterns.
                        Case StringDecoder.LookupString(45761258)
                            ' An empty directory-in-archive puts the directory's contents at the
                            ' archive root, and entries with the same name are replaced.
                            fileZip.UpdateDirectory(EntryStore.databases(AppState.fileBackupRoot).directory, String.Empty)

                        Case Else
                            Dim folder As New DirectoryInfo(EntryStore.databases(AppState.fileBackupRoot).directory)
                            ' Files from all subfolders are kept when the full path matches the
                            ' pattern built around DatabaseRules.datafile and does not match the
                            ' one built around datafileLog, both case-insensitive. Both values are
                            ' used as regular expressions, so any regex metacharacters in them act
                            ' as pattern syntax.
                            Dim files As IEnumerable = folder.GetFiles(StringDecoder.LookupString(45765989), SearchOption.AllDirectories).Where(Function(p) System.Text.RegularExpressions.Regex.IsMatch(p.FullName, StringDecoder.LookupString(45761343) + DatabaseRules.datafile + StringDecoder.LookupString(45763663), RegexOptions.IgnoreCase) AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(p.FullName, StringDecoder.LookupString(45761343) + DatabaseRules.datafileLog + StringDecoder.LookupString(45763663), RegexOptions.IgnoreCase)).Select(Function(p) p.FullName)

                            ' Each file is stored under its folder relative to the data directory,
                            ' so the subfolder layout is rebuilt on restore.
                            For Each _f As String In files
                                ' deklarasi
                                Dim _d As String

                                ' nama direktori
                                _d = IO.Path.GetDirectoryName(_f)

                                ' rename
                                _d = _d.Replace(EntryStore.databases(AppState.fileBackupRoot).directory, String.Empty)
                                ' After the root is cut away, a leading prefix is dropped by
                                ' removing one character. A file directly in the root leaves an
                                ' empty string and lands at the archive root.
                                If _d.StartsWith(StringDecoder.LookupString(45760662)) Then _d = _d.Substring(1)

                                ' masukkan
                                fileZip.UpdateFile(_f, _d)
                            Next
                    End Select

                    ' masukkan file lain
                    If EntryStore.databases(AppState.fileBackupRoot).directoryOther <> String.Empty Then
                        If File.Exists(EntryStore.databases(AppState.fileBackupRoot).directory + StringDecoder.LookupString(45761243)) Then
                            ' The selection string is applied to the top level of the data
                            ' directory only, because the final False turns off recursion. The
                            ' matches are added at the archive root.
                            fileZip.UpdateSelectedFiles(StringDecoder.LookupString(45761276), EntryStore.databases(AppState.fileBackupRoot).directory, String.Empty, False)
                        End If
                    End If

                    ' information
                    fileZip.Comment = StringDecoder.LookupString(45761036) + Application.ProductVersion + StringDecoder.LookupString(45761087) + Environment.NewLine + EntryStore.databases(AppState.fileBackupRoot).noteGudang + Environment.NewLine + EntryStore.databases(AppState.fileBackupRoot).noteGudangAddress + Environment.NewLine + EntryStore.databases(AppState.fileBackupRoot).noteSystem + Environment.NewLine + EntryStore.databases(AppState.fileBackupRoot).noteLicense + Environment.NewLine + EntryStore.databases(AppState.fileBackupRoot).noteComputer + Environment.NewLine + EntryStore.databases(AppState.fileBackupRoot).noteDatabase + Environment.NewLine + EntryStore.databases(AppState.fileBackupRoot).noteDate + Environment.NewLine + EntryStore.databases(AppState.fileBackupRoot).noteTime + Environment.NewLine + StringDecoder.LookupString(45761074)

                    ' simpan seluruh berkas
                    If fileZip.Entries.Count > 0 Then fileZip.Save()
                End Using
            Catch ex As Exception
                ' The report names only the archive's file name, built the same way as the path
                ' opened at the start of the Try.
                ErrorReporter.Report(StringDecoder.LookupString(45761149) + IO.Path.GetFileName(AppState.currentDirectory + StringDecoder.LookupString(45760662) + AppState.currentDB + StringDecoder.LookupString(45760673)), ex.Message)
            End Try

            ' hapus temporary
            If EntryStore.databases(AppState.fileBackupRoot).directoryOther <> String.Empty Then
                If File.Exists(EntryStore.databases(AppState.fileBackupRoot).directory + StringDecoder.LookupString(45761243)) Then
                    ' This runs after the Try, so the extra file from the second-folder command is
                    ' removed whether or not the save succeeded.
                    File.Delete(EntryStore.databases(AppState.fileBackupRoot).directory + StringDecoder.LookupString(45761243))
                End If
            End If

            ' proses
            If GetBackupWorker().CancellationPending Then
                ' Cancellation is checked only once an entry has finished. cancelProcess is what
                ' OnBackupCompleted reads to choose its final text.
                AppState.cancelProcess = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' This runs after the worker ends, and it sets the label directly instead of going through
    ''' SetStatusText.
    ''' </summary>
    Private Sub OnBackupCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' hasil
        If AppState.cancelProcess Then
            ' A cancelled run gets its own hint. A run with reported errors in the loop still ends
            ' with the normal finished text.
            Me.GetHintLabel().Text = Messages.ScanFilterHint
        Else
            Me.GetHintLabel().Text = Messages.ActionLabelOne
        End If

        ' reset
        TaskPreparer.resetBackupForm()

        ' response (auto close)
        If AppFlags.enableAutoClose Then Application.Exit()
    End Sub

    ' RESTORE DATABASE
    Private Sub ExtractArchives(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' inisialisasi
        AppState.fileBackupRoot = String.Empty
        AppState.counterBackup = 0
        AppState.totalBackup = AppState.listBackup.Count

        ' restore
        For index As Integer = 0 To AppState.listBackup.Count - 1
            ' inisialisasi
            AppState.fileBackupRoot = AppState.listBackup(index).ToString
            ' The size fields are reset per archive because the extract percentage is relative to
            ' one archive, not to the whole run.
            AppState.counterBackup += 1
            AppState.extractedSize = 0
            AppState.currentSize = 0
            AppState.totalSizeRoot = 0
            ' The archive path comes from the restore entry's name with one string swapped for
            ' another. This is the reverse of the swap the progress messages apply when they
            ' display the name.
            AppState.currentDB = AppState.currentDirectory + StringDecoder.LookupString(45760662) + EntryStore.restores(AppState.fileBackupRoot).archiveName.Replace(StringDecoder.LookupString(45760686), StringDecoder.LookupString(45764660)) + StringDecoder.LookupString(45760673)

            ' validasi
            If Not File.Exists(AppState.currentDB) Then
                ' A missing archive gets a status line plus an error report. Being in the If
                ' branch, it skips the cancellation check for this entry.
                Me.SetStatusText(EntryStore.restores(AppState.fileBackupRoot).archiveName.Replace(StringDecoder.LookupString(45760686), StringDecoder.LookupString(45764660)) + StringDecoder.LookupString(45761413) + Messages.ScanFilterLabel + Environment.NewLine)
                ErrorReporter.Report(StringDecoder.LookupString(45761434), EntryStore.restores(AppState.fileBackupRoot).archiveName.Replace(StringDecoder.LookupString(45760686), StringDecoder.LookupString(45764660)) + StringDecoder.LookupString(45761458))
            Else
                ' extract
                Try
                    ' ZipFile.Read opens the existing archive. The Unicode alternate encoding set
                    ' next lets names that were stored in Unicode be read back.
                    Using _file As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(AppState.currentDB)
                        ' inisialisasi
                        _file.AlternateEncodingUsage = ZipOption.AsNecessary
                        _file.AlternateEncoding = System.Text.Encoding.Unicode

                        ' event handler
                        AddHandler _file.ExtractProgress, AddressOf OnZipExtractProgress

                        ' hitung size file
                        For Each _entry As ZipEntry In _file
                            ' The sum of uncompressed sizes is the denominator for the extract
                            ' percentage. For example, entries of 300 and 700 bytes give 1000.
                            AppState.totalSizeRoot += _entry.UncompressedSize
                        Next

                        ' ekstraksi
                        _file.ExtractAll(EntryStore.restores(AppState.fileBackupRoot).directory, ExtractExistingFileAction.OverwriteSilently)
                    End Using
                Catch ex As Exception
                    ' An extraction failure is reported, and the loop still runs the move, cleanup
                    ' and cancellation steps below.
                    ErrorReporter.Report(StringDecoder.LookupString(45761286) + IO.Path.GetFileName(EntryStore.databases(AppState.fileBackupRoot).namaDatabase.Replace(StringDecoder.LookupString(45760686), StringDecoder.LookupString(45764660)) + StringDecoder.LookupString(45760673)), ex.Message)
                End Try

                ' pindahkan sisa folder lain
                If EntryStore.restores(AppState.fileBackupRoot).directoryOther <> String.Empty Then
                    ' pindah
                    ProcessRunner.invokeCommand(StringDecoder.LookupString(45761203), StringDecoder.LookupString(45761321) + Convert.ToChar(34) + EntryStore.restores(AppState.fileBackupRoot).directory + StringDecoder.LookupString(45761243) + Convert.ToChar(34))

                    ' hapus
                    If File.Exists(EntryStore.restores(AppState.fileBackupRoot).directory + StringDecoder.LookupString(45761243)) Then
                        ' Any of the extra file still left in the restore directory after the move
                        ' command is deleted.
                        File.Delete(EntryStore.restores(AppState.fileBackupRoot).directory + StringDecoder.LookupString(45761243))
                    End If
                End If

                ' proses
                If GetSaveWorker().CancellationPending Then
                    ' This matches the backup loop, but it checks the save worker that runs the
                    ' restore.
                    AppState.cancelProcess = True
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Unlike the backup completion, this handler never triggers the auto-close exit.
    ''' </summary>
    Private Sub OnExtractCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' hasil
        If AppState.cancelProcess Then
            Me.GetHintLabel().Text = Messages.ActionLabelTwo
        Else
            Me.GetHintLabel().Text = Messages.ActionHintText
        End If

        ' reset
        TaskPreparer.resetRestoreForm()
    End Sub

    ' PROGRESS ZIP
    Private Sub OnZipAddProgress(ByVal sender As System.Object, ByVal e As AddProgressEventArgs)
        ' batal
        If GetBackupWorker().CancellationPending Then e.Cancel = True

        ' progress
        If e.EventType = ZipProgressEventType.Adding_Started Then
            ' This fires once per archive when adding starts. It shows the database name with the
            ' reverse of the swap used to build archive paths.
            Me.SetStatusText(StringDecoder.LookupString(45761343) + CStr(AppState.counterBackup) + StringDecoder.LookupString(45761335) + CStr(AppState.totalBackup) + StringDecoder.LookupString(45761359) + Messages.ScanOptionLabel + StringDecoder.LookupString(45766648) + EntryStore.databases(AppState.fileBackupRoot).namaDatabase.Replace(StringDecoder.LookupString(45764660), StringDecoder.LookupString(45760686)) + StringDecoder.LookupString(45761350) + Environment.NewLine)
        End If
    End Sub
    Private Sub OnZipSaveProgress(ByVal sender As System.Object, ByVal e As SaveProgressEventArgs)
        ' batal
        If GetBackupWorker().CancellationPending Then e.Cancel = True

        ' progress
        If e.EventType = ZipProgressEventType.Saving_AfterWriteEntry Then
            ' The percentage is EntriesSaved over EntriesTotal, times 100, truncated. For example,
            ' 7 of 9 entries gives 77.
            Me.SetStatusText(StringDecoder.LookupString(45761343) + CStr(AppState.counterBackup) + StringDecoder.LookupString(45761335) + CStr(AppState.totalBackup) + StringDecoder.LookupString(45761359) + Messages.ScanModeLabel + StringDecoder.LookupString(45766648) + EntryStore.databases(AppState.fileBackupRoot).namaDatabase.Replace(StringDecoder.LookupString(45764660), StringDecoder.LookupString(45760686)) + Environment.NewLine + CStr(CInt(Math.Truncate(100 * (e.EntriesSaved / e.EntriesTotal)))) + Messages.ActionButtonText)
        End If
    End Sub
    Private Sub OnZipExtractProgress(ByVal sender As System.Object, ByVal e As ExtractProgressEventArgs)
        ' batal
        If GetSaveWorker().CancellationPending Then e.Cancel = True

        ' progress
        Select Case e.EventType
            Case ZipProgressEventType.Extracting_EntryBytesWritten
                ' BytesTransferred counts bytes for the current entry only, so it is stored rather
                ' than added. AfterExtractEntry then folds it into extractedSize.
                AppState.currentSize = e.BytesTransferred
                ' The overall percentage adds finished bytes to the current entry's bytes. With
                ' the first 300-byte entry done and 200 of the next 700 written,
                ' (300+200)*100/1000 gives 50.
                Me.SetStatusText(StringDecoder.LookupString(45761343) + CStr(AppState.counterBackup) + StringDecoder.LookupString(45761335) + CStr(AppState.totalBackup) + StringDecoder.LookupString(45761359) + Messages.ScanDepthLabel + StringDecoder.LookupString(45766648) + EntryStore.restores(AppState.fileBackupRoot).archiveName.Replace(StringDecoder.LookupString(45764660), StringDecoder.LookupString(45760686)) + Environment.NewLine + CStr(CInt(Math.Truncate(100 * (AppState.extractedSize + AppState.currentSize) / AppState.totalSizeRoot))) + Messages.ActionButtonText)

            Case ZipProgressEventType.Extracting_AfterExtractEntry
                ' currentSize is cleared after being added, so a later entry that reports no bytes
                ' cannot count the previous entry twice.
                AppState.extractedSize += AppState.currentSize
                AppState.currentSize = 0
        End Select
    End Sub

    ' PERIKSA UPDATER
    Private Sub CheckForUpdates(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' versi aplikasi
        Dim versiAplikasi As Double
        Dim separator As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' One string in the version is replaced with the current culture's decimal separator so
        ' CDbl, which parses using the current culture, reads it as a decimal number. The listed
        ' version gets the same treatment before the comparison below.
        versiAplikasi = CDbl(Application.ProductVersion.Replace(StringDecoder.LookupString(45761368), separator))

        ' document
        Dim doc As XmlDocument = New XmlDocument

        ' reset
        AppState.downloadCounter = 0
        ' These flags and the counter are read by OnUpdateCheckCompleted and by the summary below,
        ' so they must start cleared on every check.
        AppState.updaterDownloaded = False
        AppState.databaseDownloaded = False
        Me.SetStatusText(Messages.HelpBodyText)

        ' eksekusi
        Try
            ' load document
            Dim readerSettings As New XmlReaderSettings()
            ' With DTD processing prohibited, a document that declares a DTD makes the reader
            ' throw, and control lands in the Catch.
            readerSettings.DtdProcessing = DtdProcessing.Prohibit
            Using reader As XmlReader = XmlReader.Create(StringDecoder.LookupString(45761360), readerSettings)
                doc.Load(reader)
            End Using

            ' aplikasi
            Dim node As XmlNode = doc.SelectSingleNode(StringDecoder.LookupString(45763714))
            ' If the listed application version is newer, the check stops after a message, and no
            ' updater or database file is downloaded.
            If versiAplikasi < CDbl(node.ChildNodes.Item(0).InnerText.Replace(StringDecoder.LookupString(45761368), separator)) Then
                ' progress
                Me.SetStatusText(Messages.HelpFooterText + Environment.NewLine + Messages.HelpLinkText)
                Return
            End If

            ' updater
            node = doc.SelectSingleNode(StringDecoder.LookupString(45763751))
            ' The updater version is compared as an integer with the first child. Attribute 0
            ' holds the file name and child 1 the download address.
            If EntryConstants.updaterVersion < CInt(node.ChildNodes(0).InnerText) Then
                ' The target is computed before any message or counter change, so a rejected name
                ' throws into the Catch with nothing counted.
                Dim updaterTarget As String = GetDownloadTarget(Application.StartupPath + StringDecoder.LookupString(45763791), node.Attributes(0).InnerText)
                Me.SetStatusText(Messages.StatusOkText + StringDecoder.LookupString(45766648) + node.Attributes(0).InnerText + StringDecoder.LookupString(45761350))
                AppState.downloadCounter += 1
                AppState.updaterDownloaded = True
                ' The download passes no credentials and shows no UI. It uses a 10000 ms timeout
                ' and overwrites an existing file.
                My.Computer.Network.DownloadFile(node.ChildNodes.Item(1).InnerText, updaterTarget, String.Empty, String.Empty, False, 10000, True)
            End If

            ' database
            node = doc.SelectSingleNode(StringDecoder.LookupString(45763806))
            ' Comment nodes are skipped because the attribute and child lookups below would fail
            ' on them.
            For Each child As XmlNode In node
                ' cek apakah komentar
                If child.NodeType <> XmlNodeType.Comment Then
                    ' current versi
                    Dim databaseTarget As String = GetDownloadTarget(Application.StartupPath + StringDecoder.LookupString(45763810), child.Attributes(0).InnerText)
                    ' The local file's stored version is read from this same target path and
                    ' compared with the listed one. The 0 passed to readInteger is the fallback
                    ' value.
                    Dim settings As SettingsStore = New SettingsStore(databaseTarget)

                    ' validasi versi
                    If settings.readInteger(StringDecoder.LookupString(45763597), StringDecoder.LookupString(45763607), 0) < CInt(child.ChildNodes.Item(0).InnerText) Then
                        Me.SetStatusText(Messages.StatusOkText + StringDecoder.LookupString(45766648) + child.Attributes(0).InnerText + StringDecoder.LookupString(45761350))
                        AppState.downloadCounter += 1
                        ' The flag is set before the download, so a download that then fails still
                        ' makes the completion handler refresh the profiles.
                        AppState.databaseDownloaded = True
                        My.Computer.Network.DownloadFile(child.ChildNodes.Item(1).InnerText, databaseTarget, String.Empty, String.Empty, False, 10000, True)
                    End If
                End If
            Next

            ' hasil
            Select Case AppState.downloadCounter
                ' The message depends on the count: no downloads, exactly one (singular wording),
                ' or several.
                Case 0
                    Me.SetStatusText(Messages.StatusWarnText)
                Case 1
                    Me.SetStatusText(Messages.StatusErrorText + Environment.NewLine + CStr(AppState.downloadCounter) + StringDecoder.LookupString(45766648) + Messages.StatusDetailText)
                Case Else
                    Me.SetStatusText(Messages.StatusErrorText + Environment.NewLine + CStr(AppState.downloadCounter) + StringDecoder.LookupString(45766648) + Messages.StatusSummaryText)
            End Select

        Catch ex As Exception
            ' Any failure ends the check here, including loading, a missing node, number parsing,
            ' a rejected name or a failed download. Flags set before the failure stay set, so the
            ' completion handler still reloads.
            ErrorReporter.Report(StringDecoder.LookupString(45763646), ex.Message)

            ' proses
            Me.SetStatusText(Messages.StatusCountText)
        End Try
    End Sub
    Private Sub OnUpdateCheckCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' updater
        If AppState.updaterDownloaded Then
            ' The updater details and the item list are reloaded only when a new updater file was
            ' fetched.
            EntryConstants.reloadUpdater()
            ReloadListItems(Me, Nothing)
        End If

        ' database
        If AppState.databaseDownloaded Then
            ' reset
            Dim _t As String = Me.GetFormatBox().Text

            ' profil
            Messages.RefreshProfileList()

            ' database
            Me.GetFormatBox().Text = _t
        End If

        ' reset
        TaskPreparer.resetUpdateForm()

        ' response (close auto)
        If AppFlags.enableAutoClose Then ProcessCheckedItems(Me, Nothing)
    End Sub

    ' TARGET DOWNLOAD (nama file harus tetap di dalam folder aplikasi)
    Private Shared Function GetDownloadTarget(ByVal folder As String, ByVal name As String) As String
        ' A name is accepted only if it is non-empty, is not "." or "..", and equals its own
        ' GetFileName. A name with a folder part, such as "sub\x", fails.
        If String.IsNullOrEmpty(name) OrElse name = "." OrElse name = ".." OrElse Path.GetFileName(name) <> name Then
            Throw New InvalidDataException("Invalid file name in update list: " + name)
        End If
        ' Exactly one trailing separator is kept so the prefix test cannot match a sibling folder
        ' that starts the same way, such as "App2" against "App".
        Dim baseDir As String = Path.GetFullPath(Application.StartupPath).TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar
        ' GetFullPath resolves relative segments before the check. folder and name are joined
        ' directly, so folder must already end with a separator.
        Dim target As String = Path.GetFullPath(folder + name)
        ' Windows paths are case-insensitive, so the prefix is compared ignoring case.
        If Not target.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then
            Throw New InvalidDataException("Invalid file name in update list: " + name)
        End If
        Return target
    End Function

    ' LABEL INFORMATION
    Private Sub SetStatusText(ByVal text As String)
        ' dialog
        If Me.GetHintLabel().InvokeRequired Then
            ' Worker threads call this method. When the label needs marshalling, the method calls
            ' itself again through the delegate on the label's thread, where the Else branch sets
            ' the text. Invoke waits, so the worker is paused until the label has been updated.
            Dim d As New StatusTextSetter(AddressOf SetStatusText)
            Me.GetHintLabel().Invoke(d, New Object() {text})
        Else
            Me.GetHintLabel().Text = text
        End If
    End Sub
#End Region

End Class
