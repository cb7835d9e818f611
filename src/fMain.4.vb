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
	Private Sub RunBackup(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

		'Init variable
		AppState.df = String.Empty

		'Set first
		_detectedCount = 0
		_selectedCount = AppState.dg.Count

		'Backup each selected items
		Dim backupName As String = String.Empty
		For no = 0 To AppState.dg.Count - 1

			'Set object active
			AppState.df = AppState.dg.Item(no).ToString

			'Add first
			_detectedCount = _detectedCount + 1

			Dim job As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
			If Not Directory.Exists(job.Location) Then

				'Report error
                AppendLog(ItemLibrary.ProjectEntries(AppState.df).Name + Strings.ez(-2049133190) + Messages.ButtonOpenText + Environment.NewLine)

			Else

				'Set backup filename (datetime base)
				backupName = PathHelper.BuildOutputFileName(backupName)

				Dim current As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
				If current.Summary <> String.Empty Then
                    Dim encrypted As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
                    ProcessRunner.fp(Strings.ez(-2049138557), Strings.ez(-2049138551) + Chr(34) + encrypted.Summary + Chr(34) + Strings.ez(-2049133190) + Chr(34) + encrypted.Location + Strings.ez(-2049138501) + Chr(34))
				End If

				'Making backup
				Try

					Using zipx As ZipFile = New ZipFile(AppState.de + Strings.ez(-2049138052) + backupName + Strings.ez(-2049138067))

						'Set ZIP option
						With zipx

                            'http://www.codeplex.com/DotNetZip
						    .UseZip64WhenSaving = Zip64Option.AsNecessary
						    .AlternateEncodingUsage = ZipOption.AsNecessary
						    .AlternateEncoding = System.Text.Encoding.Unicode
							AddHandler .SaveProgress, AddressOf OnSaveProgress
						    AddHandler .AddProgress, AddressOf OnAddProgress

                            'Get object property
                            Dim entry As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
                            Dim mode As String = entry.Notes
                            If mode = Strings.ez(-2049138520) Then

                                'Zip all file to root backup
                                Dim root As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
                                .UpdateDirectory(root.Location, String.Empty)

                            Else

                                'Grab the files
                                Dim source As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
                                Dim folder = New DirectoryInfo(source.Location)
                                Dim files As IEnumerable = (From info As FileInfo In folder.GetFiles(Strings.ez(-2049132688), SearchOption.AllDirectories) Where _
                                      Regex.IsMatch(info.FullName, ItemLibrary.ProjectEntries.Item(AppState.df).Timestamp, RegexOptions.IgnoreCase) AndAlso _
                                      Not Regex.IsMatch(info.FullName, ItemLibrary.ProjectEntries.Item(AppState.df).Source, RegexOptions.IgnoreCase) Select info.FullName)

                                'Adding updates to an existing zip archive
                                For Each fileName As String In files
                                    Dim folderName As String = Path.GetDirectoryName(fileName)
                                    Dim item As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
                                    folderName = folderName.Replace(item.Location, String.Empty)
                                    If folderName.StartsWith(Strings.ez(-2049138052)) Then
                                        folderName = folderName.Substring(1)
                                    End If
                                    .UpdateFile(fileName, folderName)
                                Next

                            End If

                            'Add password if any
                            Dim secured As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
                            If secured.Summary <> String.Empty Then
                                Dim secret As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
                                If File.Exists(secret.Location + Strings.ez(-2049138501)) Then
                                    .UpdateSelectedFiles(Strings.ez(-2049138474), ItemLibrary.ProjectEntries(AppState.df).Location, String.Empty, False)
                                End If
                            End If

                            'Add comment
                            .Comment = String.Format(Strings.ez(-2049138490), Environment.NewLine, Application.ProductVersion, ItemLibrary.ProjectEntries(AppState.df).Name, ItemLibrary.ProjectEntries(AppState.df).BasePath, ItemLibrary.ProjectEntries(AppState.df).Group, ItemLibrary.ProjectEntries(AppState.df).Origin.Replace(Strings.ez(-2049138316), String.Empty), ItemLibrary.ProjectEntries(AppState.df).Revision, ItemLibrary.ProjectEntries(AppState.df).Summary, ItemLibrary.ProjectEntries(AppState.df).Warning, ItemLibrary.ProjectEntries(AppState.df).Category)

							'Save the ZIP file
							If .Entries.Count > 0 Then
						        .Save()
						    End If

						End With

					End Using

				Catch ex As Exception
                    ErrorReporter.WriteDetailedLog(Strings.ez(-2049138277) + Path.GetFileName(AppState.de + Strings.ez(-2049138052) + backupName + Strings.ez(-2049138067)), ex.Message)
				End Try

                'Remove encrypted file
                Dim cleanup As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
                If cleanup.Summary <> String.Empty Then
                    Dim target As ItemLibrary.BackupJob = ItemLibrary.ProjectEntries.Item(AppState.df)
                    If File.Exists(target.Location + Strings.ez(-2049138501)) Then
                        File.Delete(ItemLibrary.ProjectEntries.Item(AppState.df).Location + Strings.ez(-2049138501))
                    End If
                End If

                'Cancel
                If bwBackup.CancellationPending Then
                    AppState.dk = True
                    Exit For
                End If

            End If

        Next

    End Sub

	'BW: Backup RunWorkerCompleted
	Private Sub OnBackupCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

		If AppState.dk Then
            Me.GetHintLabel.Text = Messages.ButtonSaveText
		Else
            Me.GetHintLabel.Text = Messages.ButtonCancelText
		End If

        StatusHelper.EnableMainControls()
        If AppSettings._startMinimized Then
            Windows.Forms.Application.Exit()
        End If

    End Sub
#End Region

#Region "Restore"

	'BW: Restore DoWork
	Private Sub RunRestore(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

		'Init variable
		AppState.df = String.Empty

		'Set first
		_detectedCount = 0
		_selectedCount = AppState.dg.Count

		For no As Integer = 0 To AppState.dg.Count - 1

			'Set object active
			AppState.df = AppState.dg.Item(no).ToString

			'Add first
			_detectedCount = _detectedCount + 1
			_bytesSkipped = 0
			_bytesTotal = 0
			_bytesDone = 0

			'Set zip file
            Dim zipName As String = AppState.de + Strings.ez(-2049138052) + ItemLibrary.ArchivedEntries.Item(AppState.df).Name.Replace(Strings.ez(-2049138076), Strings.ez(-2049133855)) + Strings.ez(-2049138067)
			If Not File.Exists(zipName) Then

                'Report error
                AppendLog(ItemLibrary.ArchivedEntries.Item(AppState.df).Name.Replace(Strings.ez(-2049138076), Strings.ez(-2049133855)) + Strings.ez(-2049138253) + Messages.ButtonOpenText + Environment.NewLine)
				ErrorReporter.WriteDetailedLog(Strings.ez(-2049138270), ItemLibrary.ArchivedEntries.Item(AppState.df).Name.Replace(Strings.ez(-2049138076), Strings.ez(-2049133855)) + Strings.ez(-2049138230))

			Else

                'Restore from backup zip file
                Try

                    Using zipx As ZipFile = ZipFile.Read(zipName)

                        'Set ZIP option
                        With zipx
                            .AlternateEncodingUsage = ZipOption.AsNecessary
                            .AlternateEncoding = System.Text.Encoding.Unicode
                            AddHandler .ExtractProgress, AddressOf OnExtractProgress
                            For Each entry As ZipEntry In zipx
                                _bytesDone = _bytesDone + entry.UncompressedSize
                            Next
                            .ExtractAll(ItemLibrary.ArchivedEntries.Item(AppState.df).Location, ExtractExistingFileAction.OverwriteSilently)
                        End With

                    End Using

                Catch ex As Exception
                    ErrorReporter.WriteDetailedLog(Strings.ez(-2049135050) + Path.GetFileName(ItemLibrary.ProjectEntries.Item(AppState.df).Name.Replace(Strings.ez(-2049138076), Strings.ez(-2049133855)) + Strings.ez(-2049138067)), ex.Message)
                End Try

                'Remove decyrpted obj config file
                If ItemLibrary.ArchivedEntries.Item(AppState.df).Summary <> String.Empty Then
                    ProcessRunner.fp(Strings.ez(-2049138557), Strings.ez(-2049135057) + Chr(34) + ItemLibrary.ArchivedEntries.Item(AppState.df).Location + Strings.ez(-2049138501) + Chr(34))
                    If File.Exists(ItemLibrary.ArchivedEntries.Item(AppState.df).Location + Strings.ez(-2049138501)) Then
                        File.Delete(ItemLibrary.ArchivedEntries.Item(AppState.df).Location + Strings.ez(-2049138501))
                    End If
                End If

                'Cancel
                If bwRestore.CancellationPending Then
                    AppState.dk = True
                    Exit For
                End If

            End If

        Next

    End Sub


	'BW: Restore RunWorkerCompleted
	Private Sub OnRestoreCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

		If AppState.dk Then
            Me.GetHintLabel.Text = Messages.ButtonApplyText
		Else
            Me.GetHintLabel.Text = Messages.ButtonCloseText
		End If

        StatusHelper.EnableSecondaryControls()

	End Sub
#End Region

#Region "Util"

	'Zip: Capture the added items
	Private Sub OnAddProgress(ByVal sender As Object, ByVal e As Ionic.Zip.AddProgressEventArgs)

		If bwBackup.CancellationPending Then
			e.Cancel = True
		End If

		Select Case e.EventType
			Case ZipProgressEventType.Adding_Started
                AppendLog(Strings.ez(-2049135015) + _detectedCount.ToString + Strings.ez(-2049135039) + _selectedCount.ToString + Strings.ez(-2049135031) + Messages.CaptionOne + Strings.ez(-2049133190) + ItemLibrary.ProjectEntries.Item(AppState.df).Name.Replace(Strings.ez(-2049133855), Strings.ez(-2049138076)) + Strings.ez(-2049134986) + Environment.NewLine)
		End Select

	End Sub

	'Zip: Capture the progress
	Private Sub OnSaveProgress(ByVal sender As Object, ByVal e As Ionic.Zip.SaveProgressEventArgs)

		If bwBackup.CancellationPending Then
			e.Cancel = True
		End If

		Select Case e.EventType
			Case ZipProgressEventType.Saving_AfterWriteEntry
                AppendLog(Strings.ez(-2049135015) + _detectedCount.ToString + Strings.ez(-2049135039) + _selectedCount.ToString + Strings.ez(-2049135031) + Messages.CaptionTwo + Strings.ez(-2049133190) + ItemLibrary.ProjectEntries.Item(AppState.df).Name.Replace(Strings.ez(-2049133855), Strings.ez(-2049138076)) + Environment.NewLine + CStr(CInt(Math.Truncate(100 * (CDbl(e.EntriesSaved) / CDbl(e.EntriesTotal))))) + Messages.ButtonHelpText)
		End Select

    End Sub

	'Unzip: Capture the progress
	Private Sub OnExtractProgress(ByVal sender As Object, ByVal e As ExtractProgressEventArgs)

		If bwRestore.CancellationPending Then
			e.Cancel = True
		End If

		Select Case e.EventType
			Case ZipProgressEventType.Extracting_EntryBytesWritten
				_bytesTotal = e.BytesTransferred
                AppendLog(Strings.ez(-2049135015) + _detectedCount.ToString + Strings.ez(-2049135039) + _selectedCount.ToString + Strings.ez(-2049135031) + Messages.CaptionThree + Strings.ez(-2049133190) + ItemLibrary.ArchivedEntries.Item(AppState.df).Name.Replace(Strings.ez(-2049133855), Strings.ez(-2049138076)) + Environment.NewLine + CStr(CInt(Math.Truncate((100 * (_bytesSkipped + _bytesTotal)) / _bytesDone))) + Messages.ButtonHelpText)
			Case ZipProgressEventType.Extracting_AfterExtractEntry
				_bytesSkipped = _bytesSkipped + _bytesTotal
				_bytesTotal = 0
		End Select

    End Sub

#End Region

#Region "Version check"

    'BW: DoWork
	Private Sub CheckForUpdates(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

		Dim separator As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
		Dim currentVersion As Decimal = Application.ProductVersion.Replace(Strings.ez(-2049134980), separator)
		Dim updateInfo As New Xml.XmlDocument

        'Initial data
		_isBackupRunning = False
		_filesUpdated = False

        'Report new version
        AppendLog(Messages.MessageTitle)

        Try

            Dim readerSettings As New Xml.XmlReaderSettings
            readerSettings.DtdProcessing = Xml.DtdProcessing.Ignore
            Using reader As Xml.XmlReader = Xml.XmlReader.Create(Strings.ez(-2049135004), readerSettings)
                updateInfo.Load(reader)
            End Using

            Dim versionNode As Xml.XmlNode = updateInfo.SelectSingleNode(Strings.ez(-2049134918))
            If currentVersion >= CDec(versionNode.ChildNodes.Item(0).InnerText.Replace(Strings.ez(-2049134980), separator)) Then

                Dim programNode As Xml.XmlNode = updateInfo.SelectSingleNode(Strings.ez(-2049134895))
                Dim count As Integer = 0
                If ItemLibrary.ItemCount < CInt(programNode.ChildNodes(0).InnerText) AndAlso IsPlainFileName(programNode.Attributes(0).InnerText) Then

                    'Report
                    AppendLog(Messages.GroupHeaderOne + Strings.ez(-2049133190) + programNode.Attributes(0).InnerText + Strings.ez(-2049134986))

                    'Download
                    count += 1
                    _isBackupRunning = True
                    My.Computer.Network.DownloadFile(programNode.ChildNodes.Item(1).InnerText, Application.StartupPath + Strings.ez(-2049134903) + programNode.Attributes(0).InnerText, String.Empty, String.Empty, False, 10000, True)

                End If

                'Get all database center
                Dim databaseList As Xml.XmlNode = updateInfo.SelectSingleNode(Strings.ez(-2049134850))
                For Each database As Xml.XmlNode In databaseList
                    If Not database.NodeType = Xml.XmlNodeType.Comment AndAlso IsPlainFileName(database.Attributes(0).InnerText) Then
                        Dim ini = New IniFile(Application.StartupPath + Strings.ez(-2049134822) + database.Attributes(0).InnerText)
                        If ini.ff(Strings.ez(-2049134837), Strings.ez(-2049134815), 0) < CInt(database.ChildNodes.Item(0).InnerText) Then
                            'Report
                            AppendLog(Messages.GroupHeaderOne + Strings.ez(-2049133190) + database.Attributes(0).InnerText + Strings.ez(-2049134986))
                            count += 1
                            _filesUpdated = True
                            My.Computer.Network.DownloadFile(database.ChildNodes.Item(1).InnerText, Application.StartupPath + Strings.ez(-2049134822) + database.Attributes(0).InnerText, String.Empty, String.Empty, False, 10000, True)
                        End If
                    End If
                Next

                Select Case count
                    Case 0
                        AppendLog(Messages.GroupHeaderTwo)
                    Case 1
                        AppendLog(Messages.GroupHeaderThree + Environment.NewLine + count.ToString + Strings.ez(-2049133190) + Messages.GroupHeaderFour)
                    Case Else
                        AppendLog(Messages.GroupHeaderThree + Environment.NewLine + count.ToString + Strings.ez(-2049133190) + Messages.GroupHeaderFive)
                End Select

            Else
                AppendLog(Messages.MessageBody + Environment.NewLine + Messages.MessageFooter)
            End If
        Catch ex As Exception
            ErrorReporter.WriteDetailedLog(Strings.ez(-2049134754), ex.Message)
            AppendLog(Messages.GroupHeaderSix)
        End Try

	End Sub

	'A single file name without folder parts
	Private Shared Function IsPlainFileName(ByVal name As String) As Boolean
		Return Not String.IsNullOrEmpty(name) AndAlso name.IndexOfAny(Path.GetInvalidFileNameChars()) < 0 AndAlso name <> "." AndAlso name <> ".."
	End Function

	'BW: RunWorkerCompleted
	Private Sub OnUpdateCheckCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

		'If new version
        If _isBackupRunning Then
            ReloadFirstList(Me, Nothing)
        End If

		If _filesUpdated Then
            Dim versionText As String = Me.lV.Text
			Call Messages.oa()
            Me.lV.Text = versionText
		End If

        StatusHelper.EnableToolbarControls()

		If AppSettings._startMinimized Then
            OnStartClick(Me, Nothing)
        End If

	End Sub

#End Region

	'Change control text
	Private Delegate Sub AppendLogHandler(ByVal value As String)
	Private Sub AppendLog(ByVal message As String)
		If GetHintLabel.InvokeRequired Then
            GetHintLabel.Invoke(New AppendLogHandler(AddressOf AppendLog), New Object() {message})
		Else
			GetHintLabel.Text = message
		End If
	End Sub

End Class
