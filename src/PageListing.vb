' Builds the program's lists of detected entries from several XML sources and keeps them in three
' name-keyed dictionaries, each paired with its ListView rows. LoadSavedState reads an optional
' plain XML file and a password-protected zip holding a keyfile XML. It passes node sets to
' ImportEntries or ImportFolderEntries, which keep only entries whose resolved folder exists and
' is not empty and hand them to AddListItem. LoadListView and SaveListView round-trip the custom
' list shown in fCustom through an XML file, and a failure flag stops the save after a failed
' load. ScanArchives rebuilds entries from zip comments in a backup folder, and WriteReport writes
' and opens a text report of keyfile and custom names.
Imports System.Xml
Imports Ionic.Zip
Imports System.IO

Module PageListing
    ''' <summary>
    ''' One detected or listed entry. BasePath keeps the unresolved Location. The Backup fields hold
    ''' the values read from XML while ImportFolderEntries derives one entry per subdirectory.
    ''' Category holds the gtype argument or the category line of an archive comment.
    ''' </summary>
    Friend Structure PageEntry
        Dim Name As String
        Dim Location As String
        Dim BackupName As String
        Dim BasePath As String
        Dim Group As String
        Dim Origin As String
        Dim Revision As String
        Dim Timestamp As String
        Dim Source As String
        Dim Notes As String
        Dim BackupTimestamp As String
        Dim BackupSource As String
        Dim Summary As String
        Dim Warning As String
        Dim Category As String

    End Structure

    ''' <summary>
    ''' Entries found on disk by ImportEntries and ImportFolderEntries, keyed by Name. An existing
    ''' key makes later imports of the same name skip, so the first source loaded wins.
    ''' </summary>
    Friend ProjectEntries As New Dictionary(Of String, PageEntry)
    ''' <summary>
    ''' Entries from the custom XML file, keyed by Name. SaveListView looks up each fCustom row here
    ''' by its text, so every row needs a matching key.
    ''' </summary>
    Friend ListedEntries As New Dictionary(Of String, PageEntry)
    ''' <summary>
    ''' Entries rebuilt from backup archive comments by ScanArchives, keyed by Name.
    ''' </summary>
    Friend ArchivedEntries As New Dictionary(Of String, PageEntry)
    ''' <summary>
    ''' Count and source value read from the keyfile's keycount attributes. WriteReport prints both
    ''' only when ItemCount is above zero, and LoadSavedState resets it to 0 when the keyfile is
    ''' missing.
    ''' </summary>
    Friend ItemCount As Integer
    Friend SourceName As String
    ''' <summary>
    ''' Set when LoadListView fails to read the custom file, which makes SaveListView do nothing, so
    ''' the file on disk stays as it was. It is reset only when the file exists at load time.
    ''' </summary>
    Private xmlLoadFailed As Boolean

    ''' <summary>
    ''' Returns def only when the attribute is absent. A present but empty attribute yields an empty
    ''' string, not def.
    ''' </summary>
    Friend Function GetAttributeOrDefault(ByVal n As XmlElement, ByVal attributeKey As String, ByVal def As String) As String
        If Not n.HasAttribute(attributeKey) Then Return def
        Return n.GetAttribute(attributeKey)
    End Function

    ''' <summary>
    ''' Fills ProjectEntries in a fixed order: the custom XML first when enabled, then the keyfile
    ''' sets. Because ImportEntries skips names already present, a custom entry hides a keyfile
    ''' entry of the same name. When no keyfile exists, the version label turns red with the hint
    ''' text and ItemCount becomes 0.
    ''' </summary>
    Friend Sub LoadSavedState()
        Dim c As XmlNode

        If AppSettings.DetectCustomDB Then

            If IO.File.Exists(Application.StartupPath & "") Then
                Try
                    Dim xDoc As New XmlDocument()
                    xDoc.Load(Application.StartupPath & "")
                    ' Custom entries get the custom category argument. A read error here is logged
                    ' and loading continues with the keyfile.
                    ImportEntries(xDoc.SelectNodes("/quaranex/sold/game"), "")
                Catch ex As Exception
                    DiagnosticLog.WriteDetailedLog("xmlReadGames", ex.Message)
                End Try
            End If
        End If


        If File.Exists(Application.StartupPath & "") Then
            Dim xDoc As New XmlDocument()
            Try
                ' The keyfile's named entry is extracted from the password-protected zip into
                ' memory. If extraction fails, the error is logged and xDoc stays empty. The
                ' keycount step below then throws and logs, and every SelectNodes call returns no
                ' nodes.
                Using ms As New MemoryStream()
                    Using zip As ZipFile = ZipFile.Read(Application.StartupPath & "")
                        zip.Password = AppState.ZipPassword
                        Dim e As ZipEntry = zip("")
                        e.Extract(ms)
                    End Using
                    ' Extract leaves the stream position at its end, so it must be rewound to 0 or
                    ' Load would read no data.
                    ms.Seek(0, SeekOrigin.Begin)
                    xDoc.Load(ms)
                End Using
            Catch ex As Exception
                DiagnosticLog.WriteDetailedLog("xmlReadGames", ex.Message)
            End Try

            Try
                ' Attributes are read by position: the first is parsed as the item count and the
                ' second is kept as SourceName and shown through ParseDateString. A non-numeric
                ' count makes CInt throw, which skips the label update.
                c = xDoc.SelectSingleNode("/keyfile/keycount")
                ItemCount = CInt(c.Attributes.Item(0).InnerText)
                SourceName = c.Attributes.Item(1).InnerText
                My.Forms.fMain.lblDatabaseVersion.ForeColor = Color.Black
                My.Forms.fMain.lblDatabaseVersion.Text = Localizer.ProductTitle & "" & ItemCount & Environment.NewLine & TextHelpers.ParseDateString(SourceName)
            Catch ex As Exception
                DiagnosticLog.WriteDetailedLog("Keyfile keycount", ex.Message)
            End Try

            Try
                ' Each setting flag gates one node set, and all three owngames sets map to
                ' category own. The other and hidden-other sets run only when the game folder
                ' exists, and each of their nodes is expanded across that folder's subdirectories.
                If AppSettings.DetectStandardDB Then
                    If AppSettings.DetectCache Then
                        ImportEntries(xDoc.SelectNodes("/keyfile/owngames/own"), "own")
                        ImportEntries(xDoc.SelectNodes("/keyfile/owngames/failed"), "own")
                        ImportEntries(xDoc.SelectNodes("/keyfile/owngames/failed_ul"), "own")
                    End If
                    If AppSettings.DetectFlash Then ImportEntries(xDoc.SelectNodes("/keyfile/sold/game"), "sold")
                    If AppSettings.DetectApplications Then ImportEntries(xDoc.SelectNodes("/keyfile/sold/hidden/game"), "hidden-sold")
                    If AppSettings.DetectCloud AndAlso Directory.Exists(AppState.GamePath & "") Then ImportFolderEntries(xDoc.SelectNodes("/keyfile/other/game"), AppState.GamePath & "", "other")
                    If AppSettings.DetectGames AndAlso Directory.Exists(AppState.GamePath & "") Then ImportFolderEntries(xDoc.SelectNodes("/keyfile/hidden-other/other/game"), AppState.GamePath & "", "hidden-other")
                End If
            Catch ex As Exception
                DiagnosticLog.WriteDetailedLog("Cfgload", ex.Message)
            End Try

        Else
            DiagnosticLog.WriteDetailedLog("CfgLoad", "No cfgs found!")
            My.Forms.fMain.lblDatabaseVersion.ForeColor = Color.Red
            My.Forms.fMain.lblDatabaseVersion.Text = Localizer.WindowHintText
            ItemCount = 0
        End If
    End Sub

    ''' <summary>
    ''' For each node, the first attribute is the Name, and names already in ProjectEntries or
    ''' listed in IgnoreList are skipped. Child elements fill the entry, which is added only when a
    ''' filepath child resolves to an existing, non-empty directory. The single Try wraps the whole
    ''' loop, so one exception ends processing of all remaining nodes, not just the current one.
    ''' </summary>
    Friend Sub ImportEntries(ByVal n As XmlNodeList, ByVal gtype As String)
        Dim singleGameData As PageEntry
        Dim d As XmlNode
        Dim found As Boolean
        Dim b As XmlElement

        Try

            For Each d In n

                ' The structure is reused, so resetting it to Nothing clears every field left over
                ' from the previous node.
                singleGameData = Nothing
                found = False
                singleGameData.Name = d.Attributes.Item(0).InnerText

                If ProjectEntries.ContainsKey(singleGameData.Name) Then Continue For
                If IgnoreList._lines.Contains(singleGameData.Name) Then Continue For

                For Each b In d
                    Select Case b.Name
                        Case "filepath"
                            ' This Continue For targets the inner child loop. Once one filepath
                            ' has resolved to a usable folder, later filepath children are
                            ' ignored, so the first match wins. A filepath that does not resolve
                            ' is overwritten by the next one.
                            If found Then Continue For
                            singleGameData.Location = b.InnerText
                            singleGameData.BasePath = singleGameData.Location
                            singleGameData.Group = GetAttributeOrDefault(b, "", String.Empty)
                            singleGameData.Origin = GetAttributeOrDefault(b, "", "")
                            singleGameData.Timestamp = GetAttributeOrDefault(b, "", "")
                            singleGameData.Source = GetAttributeOrDefault(b, "", "")

                            ' Locations starting with the prefix are resolved through
                            ' ResolveRegistryPath using Group and Origin, and all others only get
                            ' ApplyReplacements. RegisterArchiveEntry uses the same split.
                            If Not singleGameData.Location.StartsWith("") Then
                                singleGameData.Location = TextHelpers.ApplyReplacements(singleGameData.Location)
                            Else
                                singleGameData.Location = TextHelpers.ResolveRegistryPath(singleGameData.Location, singleGameData.Group, singleGameData.Origin)
                            End If

                            ' An existing but empty folder does not count. Any stops at the first
                            ' entry instead of listing the whole folder.
                            If Directory.Exists(singleGameData.Location) AndAlso Directory.EnumerateFileSystemEntries(singleGameData.Location).Any Then
                                found = True
                            End If

                        Case "label"
                            singleGameData.Summary = b.InnerText
                        Case "picsrc"
                            singleGameData.Warning = b.InnerText
                        Case Else
                            ' Unknown child elements are logged only when _readOnlyMode is set and
                            ' are otherwise ignored.
                            If AppLauncher._readOnlyMode Then DiagnosticLog.WriteDetailedLog("Xmlload", "Key " & b.Name)
                    End Select

                Next

                If found Then
                    ' Category is set after NormalizeEntry, so the stored category is gtype
                    ' whatever NormalizeEntry returns.
                    singleGameData = TextHelpers.NormalizeEntry(singleGameData)
                    singleGameData.Category = gtype
                    AddListItem(singleGameData, ProjectEntries, My.Forms.fMain.b_alvDetected)
                End If

            Next
        Catch ex As Exception
            DiagnosticLog.WriteDetailedLog("CfgLoad", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Turns each node into one candidate per subdirectory of gdir, re-rooting the node's filepath
    ''' under that subdirectory. For example, a node named Alpha with filepath data\save and a
    ''' subdirectory Beta gives the candidate Alpha[Beta] at Beta's full path plus \data\save.
    ''' Unlike ImportEntries, every filepath child overwrites the previous one, so the last one
    ''' counts. The ignore check uses the derived name.
    ''' </summary>
    Friend Sub ImportFolderEntries(ByVal n As XmlNodeList, ByVal gdir As String, ByVal gtype As String)
        Dim singleGameData As PageEntry
        Dim subDir As XmlElement
        Dim d As XmlNode
        Dim dirDetail As IO.DirectoryInfo

        Try
            For Each d In n
                singleGameData = Nothing
                singleGameData.Name = d.Attributes.Item(0).InnerText

                For Each subDir In d
                    Select Case subDir.Name
                        Case "filepath"
                            singleGameData.Location = subDir.InnerText
                            singleGameData.Group = GetAttributeOrDefault(subDir, "", String.Empty)
                            singleGameData.Origin = GetAttributeOrDefault(subDir, "", "")
                            singleGameData.Timestamp = GetAttributeOrDefault(subDir, "", "")
                            singleGameData.Source = GetAttributeOrDefault(subDir, "", "")
                        Case "label"
                            singleGameData.Summary = subDir.InnerText
                        Case "picsrc"
                            singleGameData.Warning = subDir.InnerText
                        Case Else
                            If AppLauncher._readOnlyMode Then DiagnosticLog.WriteDetailedLog("Xmlload", "Key " & subDir.Name)
                    End Select
                Next

                ' Snapshot of the values read from XML. The subdirectory loop derives Name and
                ' Location from it, so each subdirectory starts from the same base.
                singleGameData.BackupName = singleGameData.Name
                singleGameData.BasePath = singleGameData.Location
                singleGameData.BackupTimestamp = singleGameData.Timestamp
                singleGameData.BackupSource = singleGameData.Source

                Dim di As New IO.DirectoryInfo(gdir)

                For Each dirDetail In di.GetDirectories()
                    singleGameData.Name = singleGameData.BackupName & "[" & dirDetail.Name & "]"
                    ' Resetting Location from BasePath is needed because the next line prefixes
                    ' the current Location. Without it, each subdirectory's path would stack onto
                    ' the previous one.
                    singleGameData.Location = singleGameData.BasePath

                    singleGameData.Location = dirDetail.FullName & "\" & singleGameData.Location

                    ' A derived name already in ProjectEntries is skipped, so a repeated call does
                    ' not add a duplicate key.
                    If Not ProjectEntries.ContainsKey(singleGameData.Name) Then
                        If IgnoreList._lines.Contains(singleGameData.Name) Then Continue For

                        If Directory.Exists(singleGameData.Location) AndAlso Directory.EnumerateFileSystemEntries(singleGameData.Location).Any Then
                            singleGameData = TextHelpers.NormalizeEntry(singleGameData)
                            singleGameData.Category = gtype

                            AddListItem(singleGameData, ProjectEntries, My.Forms.fMain.b_alvDetected)
                        End If

                        ' The NormalizeEntry result replaced the whole structure, so Name,
                        ' Timestamp and Source are restored from the snapshot. Location needs no
                        ' restore because the next pass rebuilds it from BasePath.
                        singleGameData.Name = singleGameData.BackupName
                        singleGameData.Timestamp = singleGameData.BackupTimestamp
                        singleGameData.Source = singleGameData.BackupSource
                    End If
                Next
            Next

        Catch ex As Exception
            DiagnosticLog.WriteDetailedLog("", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the custom XML into ListedEntries and adds one fCustom row per new name. Names already
    ''' present are left untouched, so calling it again only adds missing entries. Only Location,
    ''' Timestamp, Source, Summary and Warning are read, which is the same set SaveListView writes.
    ''' </summary>
    Friend Sub LoadListView()
        Dim singleGameData As PageEntry
        Dim listItem As ListViewItem

        If Not IO.File.Exists(Application.StartupPath & "") Then Exit Sub
        xmlLoadFailed = False

        Try
            Dim xdocAdd As New XmlDocument()
            xdocAdd.Load(Application.StartupPath & "")

            Dim foundIO = xdocAdd.SelectNodes("/quaranex/sold/game")

            For Each i As XmlNode In foundIO
                singleGameData = Nothing
                singleGameData.Name = i.Attributes.Item(0).InnerText

                If Not ListedEntries.ContainsKey(singleGameData.Name) Then
                    For Each r As XmlElement In i
                        Select Case r.Name
                            Case "filepath"
                                singleGameData.Location = r.InnerText
                                singleGameData.Timestamp = GetAttributeOrDefault(r, "", "")
                                singleGameData.Source = GetAttributeOrDefault(r, "", "")
                            Case "label"
                                singleGameData.Summary = r.InnerText
                            Case "picsrc"
                                singleGameData.Warning = r.InnerText
                        End Select
                    Next

                    listItem = New ListViewItem(singleGameData.Name)
                    My.Forms.fCustom.alvCustom.Items.Add(listItem)
                    ListedEntries.Add(singleGameData.Name, singleGameData)
                End If

            Next

        Catch ex As Exception
            ' Marks the load as failed and disables btnAdd, which makes SaveListView skip writing.
            ' Rows added before the failure stay in the list.
            xmlLoadFailed = True
            My.Forms.fCustom.btnAdd.Enabled = False
            DiagnosticLog.WriteDetailedLog("addxml", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the custom XML from the fCustom rows in their current order, looking up each row's
    ''' entry in ListedEntries by its text. The layout mirrors what LoadListView reads: a game
    ''' element with an id attribute, a filepath element with optional attributes, then label and
    ''' picsrc only when they are non-empty.
    ''' </summary>
    Friend Sub SaveListView()
        If xmlLoadFailed Then Exit Sub
        ' The storage directories are created first so the writer can open its path.
        PathChecker.EnsureStorageDirectories()

        Try
            Using writer = New XmlTextWriter(Application.StartupPath & "", System.Text.Encoding.UTF8)
                writer.Formatting = Formatting.Indented
                writer.Indentation = 2
                writer.WriteStartDocument()
                writer.WriteWhitespace(Environment.NewLine)
                writer.WriteStartElement("quaranex")
                writer.WriteStartElement("sold")
                For Each item As ListViewItem In My.Forms.fCustom.alvCustom.Items
                    writer.WriteStartElement("game")
                    writer.WriteAttributeString("id", ListedEntries(item.Text).Name)
                    writer.WriteStartElement("filepath")
                    Dim actSingleGameData As PageEntry
                    actSingleGameData = ListedEntries(item.Text)
                    ' Timestamp and Source become filepath attributes only when non-empty.
                    ' LoadListView reads a missing attribute back as an empty string through
                    ' GetAttributeOrDefault, so the round trip keeps the same values.
                    If Not String.IsNullOrEmpty(actSingleGameData.Timestamp) Then
                        actSingleGameData = ListedEntries(item.Text)
                        If actSingleGameData.Timestamp <> "" Then
                            writer.WriteAttributeString("", ListedEntries(item.Text).Timestamp)
                        End If
                    End If
                    If Not String.IsNullOrEmpty(ListedEntries(item.Text).Source) Then
                        actSingleGameData = ListedEntries(item.Text)
                        If actSingleGameData.Source <> "" Then
                            actSingleGameData = ListedEntries(item.Text)
                            writer.WriteAttributeString("", actSingleGameData.Source)
                        End If
                    End If
                    ' The path text is written after the attributes, since XmlTextWriter accepts
                    ' attributes only before element content.
                    writer.WriteString(ListedEntries(item.Text).Location)
                    writer.WriteEndElement()
                    If Not String.IsNullOrEmpty(ListedEntries(item.Text).Summary) Then
                        actSingleGameData = ListedEntries(item.Text)
                        writer.WriteElementString("label", actSingleGameData.Summary)
                    End If
                    If Not String.IsNullOrEmpty(ListedEntries(item.Text).Warning) Then
                        actSingleGameData = ListedEntries(item.Text)
                        writer.WriteElementString("picsrc", actSingleGameData.Warning)
                    End If
                    writer.WriteEndElement()
                Next
                writer.WriteEndElement()
                writer.WriteEndDocument()
            End Using

        Catch ex As Exception
            DiagnosticLog.WriteDetailedLog("", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads every file in the backup folder as a zip and rebuilds an entry from its comment, one
    ''' value per line. Indexes 2 through 8 map to Location, Group, Origin, Revision, Summary,
    ''' Warning and Category, and indexes 0 and 1 are not read. Each file has its own Try, so a bad
    ''' archive is logged and the scan moves on.
    ''' </summary>
    Friend Sub ScanArchives()
        If Not PathChecker.IsValidPath(My.Forms.fMain.txtBackupPath.Text) Then Exit Sub

        ' Starts empty, so an ArgumentException from GetFiles leaves nothing to loop over.
        Dim archiveFiles As String() = {}
        Try
            archiveFiles = Directory.GetFiles(My.Forms.fMain.txtBackupPath.Text, "", SearchOption.TopDirectoryOnly)
        Catch ex As ArgumentException
            DiagnosticLog.WriteDetailedLog("ScanArchives", ex.Message)
        End Try
        Dim singleGameData As PageEntry
        Dim lines As String()

        For Each archivePath As String In archiveFiles
            singleGameData = Nothing
            Try
                Using zip As ZipFile = ZipFile.Read(archivePath)
                    ' Split keeps empty lines so the positions stay fixed. A comment with fewer
                    ' than nine lines makes lines(8) throw, and the general catch handles it. A
                    ' missing comment ends in the NullReferenceException catch, which logs the
                    ' file name with no message.
                    lines = zip.Comment.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                End Using

                singleGameData.Name = Path.GetFileName(archivePath.Replace("", String.Empty)).Replace("", "")
                singleGameData.Location = lines(2)
                singleGameData.Group = lines(3)
                singleGameData.Origin = lines(4)
                singleGameData.Revision = lines(5)
                singleGameData.Summary = lines(6)
                singleGameData.Warning = lines(7)
                singleGameData.Category = lines(8)

                ' Category routes the entry. The two folder-based categories are re-rooted under
                ' the game folder by ResolveFolderEntry, and every other category is path-resolved
                ' by RegisterArchiveEntry.
                Select Case singleGameData.Category
                    Case "hidden-other"
                        ResolveFolderEntry(singleGameData, AppState.GamePath & "")
                    Case "other"
                        ResolveFolderEntry(singleGameData, AppState.GamePath & "")
                    Case Else
                        RegisterArchiveEntry(singleGameData)
                End Select
            Catch ex As NullReferenceException
                DiagnosticLog.WriteDetailedLog("" & Path.GetFileName(archivePath), "")
            Catch ex As Exception
                DiagnosticLog.WriteDetailedLog("" & Path.GetFileName(archivePath), ex.Message)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Resolves Location the same way ImportEntries does. The entry is added to ArchivedEntries
    ''' only when the resolved path contains the given substring, and no directory check is made.
    ''' The structure is passed ByVal, so the caller's copy keeps the unresolved Location.
    ''' </summary>
    Friend Sub RegisterArchiveEntry(ByVal singleGameData As PageEntry)
        If Not singleGameData.Location.StartsWith("") Then
            singleGameData.Location = TextHelpers.ApplyReplacements(singleGameData.Location)
        Else
            singleGameData.Location = TextHelpers.ResolveRegistryPath(singleGameData.Location, singleGameData.Group, singleGameData.Origin)
        End If

        If singleGameData.Location.Contains("") Then
            AddListItem(singleGameData, ArchivedEntries, My.Forms.fMain.r_alvDetected)
        End If
    End Sub

    ''' <summary>
    ''' Recovers the subfolder name that ImportFolderEntries placed before the final ']' and puts
    ''' Location under gdir\subFolder, doing nothing when gdir does not exist. startIndex is one
    ''' past the marker found by the first LastIndexOf. If the marker is at index 5 and ']' at index
    ''' 10, Substring takes the 4 characters at indexes 6 through 9. A name whose marker comes after
    ''' the last ']' gives a negative length, and that exception reaches the catch in ScanArchives.
    ''' </summary>
    Friend Sub ResolveFolderEntry(ByVal singleGameData As PageEntry, ByVal gdir As String)
        If Not Directory.Exists(gdir) Then Exit Sub

        Dim endIndex As Integer
        Dim startIndex As Integer = singleGameData.Name.LastIndexOf("") + 1
        endIndex = singleGameData.Name.LastIndexOf("]")
        Dim subFolder As String = singleGameData.Name.Substring(startIndex, endIndex - startIndex)

        singleGameData.Location = gdir & "\" & subFolder & "\" & singleGameData.Location
        AddListItem(singleGameData, ArchivedEntries, My.Forms.fMain.r_alvDetected)
    End Sub

    ''' <summary>
    ''' Builds the ListView row, then adds the entry to target keyed by Name. Dictionary.Add throws
    ''' on a name already present, so the import paths check ContainsKey first. Sub-items are added
    ''' only for enabled columns, which makes their positions shift with the settings. The Warning
    ''' text colours the row only when the note column is hidden.
    ''' </summary>
    Friend Sub AddListItem(ByVal singleGameData As PageEntry, ByVal target As Dictionary(Of String, PageEntry), ByVal listView As CustomListView)
        Dim listItem As New ListViewItem(singleGameData.Name)

        If AppSettings.ShowDataPathColumn Then listItem.SubItems.Add(singleGameData.Location)
        If AppSettings.ShowMaskColumn Then listItem.SubItems.Add(singleGameData.Revision)
        If AppSettings.ShowRegPathColumn Then listItem.SubItems.Add(singleGameData.Summary)
        If AppSettings.ShowNoteColumn Then listItem.SubItems.Add(singleGameData.Warning)

        If singleGameData.Warning <> String.Empty AndAlso Not AppSettings.ShowNoteColumn Then
            listItem.ForeColor = Color.FromName("")
        End If

        ' This is a reference comparison: only ProjectEntries rows restore a stored checked state,
        ' which defaults to True when none is stored. Archive rows keep the ListViewItem default
        ' of unchecked.
        If target Is ProjectEntries Then
            listItem.Checked = AppState.CheckStates.ReadBoolean("", singleGameData.Name, True)
        End If

        listView.Items.Add(listItem)
        target.Add(singleGameData.Name, singleGameData)
    End Sub

    ''' <summary>
    ''' Appends each node's first attribute plus a fixed suffix to names, skipping values already
    ''' present. It returns the same list it was given, so callers may ignore the result. Contains
    ''' is a linear search, so the loop grows quadratically with the number of names.
    ''' </summary>
    Friend Function CollectNames(ByVal names As List(Of String), ByVal nodes As XmlNodeList) As List(Of String)
        For Each node As XmlNode In nodes
            If Not names.Contains(node.Attributes(0).InnerText & "") Then
                names.Add(node.Attributes(0).InnerText & "")
            End If
        Next
        Return names
    End Function

    ''' <summary>
    ''' Gathers names from two sources, then writes the report file from scratch and opens it.
    ''' Archived names come from five keyfile node sets: own, failed, hidden-other, other and hidden
    ''' sold games. Listed names come from the custom XML, and each list is deduplicated by
    ''' CollectNames and sorted. A failed load of either source is logged and leaves its list empty,
    ''' which drops that section from the report.
    ''' </summary>
    Friend Sub WriteReport()
        Dim listedNames As List(Of String)
        Dim archivedNames As New List(Of String)
        listedNames = New List(Of String)

        Dim xDoc As XmlDocument
        If File.Exists(Application.StartupPath & "") Then
            xDoc = New XmlDocument()
            Try
                Using ms As New MemoryStream()
                    Using zip As ZipFile = ZipFile.Read(Application.StartupPath & "")
                        zip.Password = AppState.ZipPassword
                        Dim e As ZipEntry = zip("")
                        e.Extract(ms)
                    End Using
                    ms.Seek(0, SeekOrigin.Begin)
                    xDoc.Load(ms)
                End Using

                CollectNames(archivedNames, xDoc.SelectNodes("/keyfile/owngames/own"))
                CollectNames(archivedNames, xDoc.SelectNodes("/keyfile/owngames/failed"))
                CollectNames(archivedNames, xDoc.SelectNodes("/keyfile/hidden-other/other/game"))
                CollectNames(archivedNames, xDoc.SelectNodes("/keyfile/other/game"))
                CollectNames(archivedNames, xDoc.SelectNodes("/keyfile/sold/hidden/game"))
                archivedNames.Sort()
            Catch ex As Exception
                DiagnosticLog.WriteDetailedLog("", ex.Message)
            End Try
        End If

        Dim listDoc As XmlDocument
        If File.Exists(Application.StartupPath & "") Then
            listDoc = New XmlDocument()
            Try
                listDoc.Load(Application.StartupPath & "")
                CollectNames(listedNames, listDoc.SelectNodes("/quaranex/sold/game"))
                listedNames.Sort()
            Catch ex As Exception
                DiagnosticLog.WriteDetailedLog("", ex.Message)
            End Try
        End If

        Try
            ' Opened with append set to False, so any earlier report is replaced. The fixed header
            ' lines come before the status line.
            Using writer As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "", False)
                writer.BaseStream.Seek(0, SeekOrigin.End)
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("" & Localizer.ExportToolTip & "")
                writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine()
                writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "")
                writer.WriteLine("")
                writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "")
                writer.WriteLine("")
                writer.WriteLine("")
                ' With a positive ItemCount, the status line shows the count and the parsed
                ' SourceName. Otherwise it shows the same hint text used on the main form label.
                If ItemCount > 0 Then
                    writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Localizer.WindowCaptionText & "" & ItemCount & "[" & TextHelpers.ParseDateString(SourceName) & "")
                Else
                    writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Localizer.WindowHintText & "")
                End If
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine()
                writer.WriteLine("")
                writer.WriteLine()

                ' Each name section is written only when its list has entries, and the count is
                ' formatted through ToString with a format string. Names are written with Write,
                ' not WriteLine, so the suffix that CollectNames appended is the only separator
                ' between them.
                If archivedNames.Count > 0 Then
                    writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "")
                    writer.WriteLine("")
                    writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Localizer.ExportToolTip & "[" & archivedNames.Count.ToString("") & "")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "")
                    For Each line As String In archivedNames
                        writer.Write(line)
                    Next
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine()
                    writer.WriteLine("")
                    writer.WriteLine()
                End If

                If listedNames.Count > 0 Then
                    writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "")
                    writer.WriteLine("")
                    writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Localizer.CustomIntroText.Replace("", String.Empty).Replace("", String.Empty) & "[" & listedNames.Count.ToString("") & "")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "")
                    For Each line As String In listedNames
                        writer.Write(line)
                    Next
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine()
                    writer.WriteLine("")
                    writer.WriteLine()
                End If

                ' The closing lines are written whatever the section counts were.
                writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "")
                writer.WriteLine("")
                writer.WriteLine("" & Convert.ToChar(34) & "" & Convert.ToChar(34) & "")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine("")
            End Using
            ' Process.Start on a file path opens the file with its associated program. The
            ' existence check skips this step when no file is present.
            If IO.File.Exists(Application.StartupPath & "") Then
                Process.Start(Application.StartupPath & "")
            End If
        Catch ex As Exception
            DiagnosticLog.WriteDetailedLog("", ex.Message)
        End Try
    End Sub

End Module
