Imports System.Net
Imports System.ComponentModel
Imports System.IO
Imports Ionic.Zip
Imports System.Xml
Imports System.Globalization
Imports System.Text.RegularExpressions

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

#Region " BACKUP - RIPRISTINO - DOWNLOAD - AGGIORNA "

#Region " BACKUP "

    ''' <summary>
    ''' For each selected app, builds a zip archive in BackupFolder from the app's folder. It keeps
    ''' State.CurrentApp, CurrentIndex and TotalApps up to date because the zip progress handlers
    ''' read them to build their status lines. Cancellation is checked only after an app's archive
    ''' is finished, while Zip_SaveProgress can also stop a save that is running.
    ''' </summary>
    Private Sub BackupWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' The counters are reset before the loop, so the first status line reads as app 1 of
        ' TotalApps.
        State.CurrentApp = String.Empty : State.CurrentIndex = 0 : State.TotalApps = State.SelectedApps.Count
        For i As Integer = 0 To State.SelectedApps.Count - 1
            State.CurrentApp = State.SelectedApps(i).ToString
            State.CurrentIndex += 1
            Dim wc As State.AppEntry = Catalog.Apps(State.CurrentApp)
            ' A missing folder is reported and the loop jumps to the label at the end of the body,
            ' so no archive is made, no error is logged and cancellation is not checked for that
            ' app.
            If Not Directory.Exists(wc.Folder) Then
                SetStatus(wc.Name & Texts.Decode(1707435873) & Lang.FolderMissing & Environment.NewLine)
                GoTo SaltaFinoAiProssimi
            End If
            ErrorLog.Reset()
            Preferences.Load()
            ' The entry is fetched again after Preferences.Load; the lines after the next one read
            ' Catalog.Apps directly rather than wc.
            wc = Catalog.Apps(State.CurrentApp)
            ' BuildOutputFileName fills State.OutputName, and the copy in CurrentArchive names
            ' both the zip path and the error log entry.
            Preferences.BuildOutputFileName() : State.CurrentArchive = State.OutputName
            ' When the entry has an image, an external program is started with the image and a
            ' path inside the app folder as arguments. Convert.ToChar(34) is a double quote, so
            ' paths that contain spaces stay single arguments. The file at that path is added to
            ' the zip later and then deleted.
            If wc.Image <> String.Empty Then
                Launcher.Run(Texts.Decode(1707438420), Texts.Decode(1707438402) & Convert.ToChar(34) & wc.Image & Convert.ToChar(34) & Texts.Decode(1707435873) & Convert.ToChar(34) & wc.Folder & Texts.Decode(1707438412) & Convert.ToChar(34))
            End If
            Try
                ' DotNetZip's ZipFile(path) constructor reads an archive that already exists at
                ' that path, and the Update* calls below add entries or replace those with the
                ' same name instead of failing on a duplicate.
                Using zip As New ZipFile(State.BackupFolder & Texts.Decode(1707439868) & State.CurrentArchive & Texts.Decode(1707439899))
                    ' Zip64 extensions are written only when an archive exceeds the classic zip
                    ' size or count limits.
                    zip.UseZip64WhenSaving = Zip64Option.AsNecessary
                    zip.UseUnicodeAsNecessary = True
                    AddHandler zip.SaveProgress, AddressOf Zip_SaveProgress
                    AddHandler zip.AddProgress, AddressOf Zip_AddProgress
                    ' One decoded mode value stores the whole folder; any other value goes to the
                    ' filtered path.
                    Select Case Preferences.BackupMode
                        Case Texts.Decode(1707438461)
                            ' The empty string puts the folder's contents at the root of the
                            ' archive.
                            zip.UpdateDirectory(Catalog.Apps(State.CurrentApp).Folder, String.Empty)
                        Case Else
                            Dim directorySeleziona As New DirectoryInfo(Catalog.Apps(State.CurrentApp).Folder)
                            ' Files are taken recursively and kept when their full path matches
                            ' the include pattern and does not match the exclude pattern,
                            ' case-insensitively. The patterns are inserted as raw regex text. The
                            ' query runs lazily inside For Each, so a bad pattern throws inside
                            ' the Try and is logged.
                            Dim files = From info In directorySeleziona.GetFiles(Texts.Decode(1707435509), SearchOption.AllDirectories) _
                                 Where Regex.IsMatch(info.FullName, Texts.Decode(1707438654) & Preferences.IncludePattern & Texts.Decode(1707438941), RegexOptions.IgnoreCase) _
                                 And Not Regex.IsMatch(info.FullName, Texts.Decode(1707438654) & Preferences.ExcludePattern & Texts.Decode(1707438941), RegexOptions.IgnoreCase) _
                                 Select info.FullName
                            For Each filePath As String In files
                                ' The entry's folder inside the archive is the file's directory
                                ' relative to the app folder. For example, with folder D:\Apps\X,
                                ' the file D:\Apps\X\save\a.dat gives D:\Apps\X\save, which
                                ' becomes \save after the Replace; a file at the top level gives
                                ' an empty string.
                                Dim folderDisco As String = Path.GetDirectoryName(filePath)
                                folderDisco = folderDisco.Replace(Catalog.Apps(State.CurrentApp).Folder, String.Empty)
                                ' If the leftover starts with the same separator string used to
                                ' build the archive path, its first character is dropped so the
                                ' entry path is relative.
                                If folderDisco.StartsWith(Texts.Decode(1707439868)) Then folderDisco = folderDisco.Substring(1)
                                zip.UpdateFile(filePath, folderDisco)
                            Next
                    End Select
                    ' The comment holds the app's metadata fields, one per line, in a fixed order
                    ' between two copies of the same decoded marker.
                    zip.Comment = Texts.Decode(1707438443) & Environment.NewLine & Catalog.Apps(State.CurrentApp).Title & Environment.NewLine & _
                        Catalog.Apps(State.CurrentApp).Version & Environment.NewLine & Catalog.Apps(State.CurrentApp).Author & Environment.NewLine & Catalog.Apps(State.CurrentApp).Genre & _
                        Environment.NewLine & Catalog.Apps(State.CurrentApp).Released & Environment.NewLine & Catalog.Apps(State.CurrentApp).Platform & Environment.NewLine & _
                        Catalog.Apps(State.CurrentApp).Language & Environment.NewLine & Catalog.Apps(State.CurrentApp).Notes & Environment.NewLine & Texts.Decode(1707438443)
                    ' Se inclusa immagine, aggiungo allo zip.
                    If Catalog.Apps(State.CurrentApp).Image <> String.Empty And File.Exists(Catalog.Apps(State.CurrentApp).Folder & Texts.Decode(1707438412)) Then _
                        zip.UpdateSelectedFiles(Texts.Decode(1707438528), Catalog.Apps(State.CurrentApp).Folder, String.Empty, False)
                    ' Save writes the archive; Zip_SaveProgress can stop it midway by setting
                    ' e.Cancel.
                    zip.Save()
                End Using
            Catch ex As Exception
                ' A failure is logged with the archive's file name and the message, and the loop
                ' goes on to the next app.
                ErrorLog.Write(Texts.Decode(1707438576), Path.GetFileName(State.BackupFolder & Texts.Decode(1707439868) & State.CurrentArchive & Texts.Decode(1707439899)) & Texts.Decode(1707439844) & ex.Message)
            End Try
            ' Cancello la screenshot
            If Catalog.Apps(State.CurrentApp).Image <> String.Empty And File.Exists(Catalog.Apps(State.CurrentApp).Folder & Texts.Decode(1707438412)) Then
                ' The generated image file is removed from the app folder whether or not the zip
                ' succeeded.
                File.Delete(Catalog.Apps(State.CurrentApp).Folder & Texts.Decode(1707438412))
            End If
            ' State.Cancelled is what the completion handler uses to choose between the cancelled
            ' and the done message.
            If bwBackup.CancellationPending Then
                State.Cancelled = True : Exit For
            End If
SaltaFinoAiProssimi:
        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns, so lblStatus is set directly.
    ''' </summary>
    Private Sub BackupWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If State.Cancelled Then
            Me.lblStatus.Text = Lang.BackupCancelled
        Else
            Me.lblStatus.Text = Lang.BackupDone
        End If
        UiState.BackupFinished()
    End Sub

#End Region

#Region " RIPRISTINO "

    ''' <summary>
    ''' For each selected app, finds its archive in BackupFolder and extracts it to the entry's
    ''' Destination. Byte totals are kept in State so that Zip_ExtractProgress can report a
    ''' percentage for each archive.
    ''' </summary>
    Private Sub RestoreWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        State.CurrentApp = String.Empty : State.CurrentIndex = 0 : State.TotalApps = State.SelectedApps.Count
        For i As Integer = 0 To State.SelectedApps.Count - 1
            State.CurrentApp = State.SelectedApps(i).ToString
            State.CurrentIndex += 1
            ' The byte counters are reset for each archive, so the percentage restarts at 0 for
            ' every app.
            State.ExtractedBytes = 0 : State.CurrentEntryBytes = 0 : State.TotalBytes = 0
            ' The archive name is the catalog FileName with one decoded string swapped for
            ' another, then the extension is appended.
            State.CurrentArchive = State.BackupFolder & Texts.Decode(1707439868) & Catalog.Archives(State.CurrentApp).FileName.Replace(Texts.Decode(1707439844), Texts.Decode(1707439853)) & Texts.Decode(1707439899)

            ' A missing archive is only reported; cancellation is not checked in this branch.
            If Not File.Exists(State.CurrentArchive) Then
                SetStatus(Catalog.Archives(State.CurrentApp).FileName.Replace(Texts.Decode(1707439844), Texts.Decode(1707439853)) & Texts.Decode(1707438570) & Lang.FolderMissing & Environment.NewLine)
            Else
                Try
                    Using zip As ZipFile = ZipFile.Read(State.CurrentArchive)
                        zip.UseUnicodeAsNecessary = True
                        AddHandler zip.ExtractProgress, AddressOf Zip_ExtractProgress
                        ' This first pass sums the uncompressed sizes to get the denominator used
                        ' by the extraction progress.
                        For Each entry As ZipEntry In zip
                            State.TotalBytes += entry.UncompressedSize
                        Next
                        ' Existing files at the destination are overwritten without a prompt.
                        zip.ExtractAll(Catalog.Archives(State.CurrentApp).Destination, ExtractExistingFileAction.OverwriteSilently)
                    End Using
                Catch ex As Exception
                    ' The log names the archive from Catalog.Apps(...).Name rather than from
                    ' Catalog.Archives.
                    ErrorLog.Write(Texts.Decode(1707438613), Path.GetFileName(Catalog.Apps(State.CurrentApp).Name.Replace(Texts.Decode(1707439844), Texts.Decode(1707439853)) & Texts.Decode(1707439899)) & Texts.Decode(1707439844) & ex.Message)
                End Try
                If Catalog.Archives(State.CurrentApp).Image <> String.Empty Then
                    ' When an image is recorded, an external program runs on a file under
                    ' Destination, and that file is deleted afterwards.
                    Launcher.Run(Texts.Decode(1707438420), Texts.Decode(1707438604) & Convert.ToChar(34) & Catalog.Archives(State.CurrentApp).Destination & Texts.Decode(1707438412) & Convert.ToChar(34))
                    If File.Exists(Catalog.Archives(State.CurrentApp).Destination & Texts.Decode(1707438412)) Then File.Delete(Catalog.Archives(State.CurrentApp).Destination & Texts.Decode(1707438412))
                End If
                If bwRestore.CancellationPending Then
                    State.Cancelled = True : Exit For
                End If
            End If
        Next
    End Sub

    Private Sub RestoreWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If State.Cancelled Then
            Me.lblStatus.Text = Lang.RestoreCancelled
        Else
            Me.lblStatus.Text = Lang.RestoreDone
        End If
        UiState.RestoreFinished()
    End Sub

#End Region

#Region " ZIP PROGRESS "

    ''' <summary>
    ''' Only Adding_Started produces a status line, showing the index of total and the app name.
    ''' </summary>
    Private Sub Zip_AddProgress(ByVal sender As Object, ByVal e As AddProgressEventArgs)
        Select Case e.EventType
            Case ZipProgressEventType.Adding_Started
                SetStatus(Texts.Decode(1707438654) & State.CurrentIndex & Texts.Decode(1707438630) & State.TotalApps & Texts.Decode(1707438638) & Lang.Adding & Texts.Decode(1707435873) & Catalog.Apps(State.CurrentApp).Name.Replace(Texts.Decode(1707439853), Texts.Decode(1707439844)) & Texts.Decode(1707438679) & Environment.NewLine)
        End Select
    End Sub

    ''' <summary>
    ''' Setting e.Cancel aborts the running Save when the backup worker is asked to stop. VB's /
    ''' gives a floating result, so 3 entries saved of 8 gives 37.5, which Truncate turns into 37.
    ''' </summary>
    Private Sub Zip_SaveProgress(ByVal sender As Object, ByVal e As SaveProgressEventArgs)
        If bwBackup.CancellationPending Then e.Cancel = True
        Select Case e.EventType
            Case ZipProgressEventType.Saving_AfterWriteEntry
                SetStatus(Texts.Decode(1707438654) & State.CurrentIndex & Texts.Decode(1707438630) & State.TotalApps & Texts.Decode(1707438638) & Lang.Saving & Texts.Decode(1707435873) & Catalog.Apps(State.CurrentApp).Name.Replace(Texts.Decode(1707439853), Texts.Decode(1707439844)) & Environment.NewLine & CInt(Math.Truncate(100.0R * (e.EntriesSaved / e.EntriesTotal))) & Lang.Completed)
        End Select
    End Sub

#End Region

#Region " ZIP PROGRESS - RIPRISTINO "

    ''' <summary>
    ''' Progress is measured across the whole archive: the bytes of completed entries plus the bytes
    ''' written so far for the current entry, over TotalBytes. For example, with 400 bytes done, 150
    ''' bytes written of the current entry and a total of 1000, it shows 55.
    ''' </summary>
    Private Sub Zip_ExtractProgress(ByVal sender As Object, ByVal e As ExtractProgressEventArgs)
        If bwRestore.CancellationPending Then e.Cancel = True
        Select Case e.EventType
            Case ZipProgressEventType.Extracting_EntryBytesWritten
                ' BytesTransferred counts up within the current entry, so it is stored rather than
                ' added; Extracting_AfterExtractEntry then folds it into ExtractedBytes.
                State.CurrentEntryBytes = e.BytesTransferred
                SetStatus(Texts.Decode(1707438654) & State.CurrentIndex & Texts.Decode(1707438630) & State.TotalApps & Texts.Decode(1707438638) & Lang.Extracting & Texts.Decode(1707435873) & Catalog.Apps(State.CurrentApp).Name.Replace(Texts.Decode(1707439853), Texts.Decode(1707439844)) & Environment.NewLine & CInt(Math.Truncate((100 * (State.ExtractedBytes + State.CurrentEntryBytes)) / State.TotalBytes)) & Lang.Completed)
            Case ZipProgressEventType.Extracting_AfterExtractEntry
                State.ExtractedBytes += State.CurrentEntryBytes : State.CurrentEntryBytes = 0
        End Select
    End Sub

#End Region

#End Region

#Region " VERIFICA PRESENZA AGGIORNAMENTI "

    ''' <summary>
    ''' Loads an update manifest and checks three things in order: the program version, the ghosts
    ''' file and each database INI file. It downloads every newer file and counts the downloads. A
    ''' newer program version only shows a message and stops the check before anything else is
    ''' looked at.
    ''' </summary>
    Private Sub UpdateWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim requestLang As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' One decoded string in the version text is replaced by the current culture's decimal
        ' separator, because the implicit conversion to Double follows the current culture.
        Dim version As Double = Application.ProductVersion.Replace(Texts.Decode(1707438685), requestLang)
        Dim xml As New XmlDocument
        ' With no resolver, external DTDs or entities that the manifest refers to are not fetched.
        xml.XmlResolver = Nothing
        ' These flags are read by UpdateWorker_RunWorkerCompleted to decide what to reload.
        State.UpdatesCount = 0 : State.GhostsUpdated = False : State.DatabaseUpdated = False
        SetStatus(Lang.CheckingUpdates)
        Try
            Dim node As XmlNode
            ' Any failure from here on, such as a network error or a missing node that leads to a
            ' null reference, is caught below, logged, and reported with Lang.UpdateFailed.
            xml.Load(Texts.Decode(1707438661))
            node = xml.SelectSingleNode(Texts.Decode(1707438751))
            ' === BINARIO ===
            If version < node.ChildNodes.Item(0).InnerText.Replace(Texts.Decode(1707438685), requestLang) Then SetStatus(Lang.NewVersion & Environment.NewLine & Lang.DownloadNewVersion) : Exit Sub
            ' === GHOSTS ===
            node = xml.SelectSingleNode(Texts.Decode(1707438778))
            ' The first child holds the remote version and the second holds the download URL. The
            ' first attribute is the file name, which must pass IsRelativeFileName before it is
            ' appended to the download path.
            If Ghosts.Version < CInt(node.ChildNodes(0).InnerText) AndAlso IsRelativeFileName(node.Attributes(0).InnerText) Then
                SetStatus(Lang.Downloading & Texts.Decode(1707435873) & node.Attributes(0).InnerText & Texts.Decode(1707438679))
                State.UpdatesCount += 1 : State.GhostsUpdated = True
                Using wc As New WebClient()
                    wc.DownloadFile(New System.Uri(node.ChildNodes.Item(1).InnerText), Texts.Decode(1707438802) & node.Attributes(0).InnerText)
                End Using
            End If
            ' === DATABASE SGB ===
            node = xml.SelectSingleNode(Texts.Decode(1707438786))
            For Each child As XmlNode In node
                ' Se trovo un commento, salto la lettura dei figli e vado oltre.
                If child.NodeType = XmlNodeType.Comment Then Continue For
                If Not IsRelativeFileName(child.Attributes(0).InnerText) Then Continue For
                ' The local version is read from the INI file with 0 passed as the fallback, so a
                ' file without that value is downloaded whenever the remote version is above 0.
                Dim tempIni As New IniFile(Application.StartupPath & Texts.Decode(1707438846) & child.Attributes(0).InnerText)
                If tempIni.ReadInteger(Texts.Decode(1707438831), Texts.Decode(1707438853), 0) < CInt(child.ChildNodes.Item(0).InnerText) Then
                    SetStatus(Lang.Downloading & Texts.Decode(1707435873) & child.Attributes(0).InnerText & Texts.Decode(1707438679))
                    State.UpdatesCount += 1 : State.DatabaseUpdated = True
                    Using wc As New WebClient()
                        wc.DownloadFile(New System.Uri(child.ChildNodes.Item(1).InnerText), Texts.Decode(1707438882) & child.Attributes(0).InnerText)
                    End Using
                End If
            Next
            ' The summary picks the singular or plural wording from the number of downloads.
            Select Case State.UpdatesCount
                Case 0 : SetStatus(Lang.NoUpdates)
                Case 1 : SetStatus(Lang.UpdatesInstalled & Environment.NewLine & State.UpdatesCount & Texts.Decode(1707435873) & Lang.UpdateSingle)
                Case Else : SetStatus(Lang.UpdatesInstalled & Environment.NewLine & State.UpdatesCount & Texts.Decode(1707435873) & Lang.UpdatesMultiple)
            End Select
        Catch ex As Exception
            ErrorLog.Write(Texts.Decode(1707438930), ex.Message)
            SetStatus(Lang.UpdateFailed)
        End Try
    End Sub

    Private Sub UpdateWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' The ghosts are reloaded, and the combo handler is called so the form reflects the new
        ' data.
        If State.GhostsUpdated Then Ghosts.Reload() : GhostsCombo_SelectedIndexChanged(cboGhosts, e)
        If State.DatabaseUpdated Then
            ' The selection label's text is kept across Lang.Reload and put back afterwards.
            Dim wc As String = Me.lblSelection.Text
            Lang.Reload()
            Me.lblSelection.Text = wc
        End If
        UiState.UpdateCheckFinished()
    End Sub

#End Region

    ''' <summary>
    ''' Can be called from any worker thread. Off the UI thread, it marshals itself through Invoke,
    ''' which blocks until the label has been updated.
    ''' </summary>
    Private Sub SetStatus(text As String)
        If lblStatus.InvokeRequired Then
            lblStatus.Invoke(New SetStatusCallback(AddressOf SetStatus), New Object() {text})
        Else
            lblStatus.Text = text
        End If
    End Sub

    Private Delegate Sub SetStatusCallback(text As String)

    ''' <summary>
    ''' Returns True only for a non-empty name that has no invalid path characters and no colon, is
    ''' not rooted, and has no segment that trims to "..". For example, db\x.ini passes, while
    ''' a\..\b and C:x fail.
    ''' </summary>
    Private Shared Function IsRelativeFileName(name As String) As Boolean
        If String.IsNullOrEmpty(name) OrElse name.IndexOfAny(Path.GetInvalidPathChars()) >= 0 Then Return False
        If name.IndexOf(":"c) >= 0 OrElse Path.IsPathRooted(name) Then Return False
        ' Both separator characters are split on, so a ".." segment is caught whichever of them is
        ' used.
        For Each part As String In name.Split(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
            If part.Trim() = ".." Then Return False
        Next
        Return True
    End Function

End Class
