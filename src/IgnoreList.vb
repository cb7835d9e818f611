Imports System.IO

Module IgnoreList

    ''' <summary>
    ''' Holds the ignore list as read by LoadIgnoreList; UpdateStatusLabel reads its Count for the main
    ''' form status text.
    ''' </summary>
    Friend _lines As New List(Of String)

    ' Saves the Ignore list to a text file
    Public Sub SaveIgnoreList()
        PathChecker.EnsureStorageDirectories()
        Try
            ' Opened with append set to False, so each export replaces the whole file rather than
            ' adding to it.
            Using sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & StringResources.LookupString(45761012), False)
                With sw
                    .BaseStream.Seek(0, SeekOrigin.End)
                    ' Writes one line per entry in the ignore form's list, using only the item text.
                    For Each item As ListViewItem In My.Forms.fIgnore.alvIgnored.Items
                        sw.Write(item.Text)
                        sw.WriteLine()
                    Next
                End With
            End Using
        Catch ex As Exception
            Dialogs.ShowError(StringResources.LookupString(45772940), ex.Message)
        End Try
    End Sub

    ' Populates the Ignore list from a text file
    Public Sub LoadIgnoreList()
        Try
            If File.Exists(Application.StartupPath & StringResources.LookupString(45761012)) Then
                ' Cleared only when the file exists; if it is missing, the entries already held
                ' stay as they were.
                _lines.Clear()
                _lines.AddRange(File.ReadAllLines(Application.StartupPath & StringResources.LookupString(45761012)))
            End If
        Catch ex As Exception
            Dialogs.ShowError(StringResources.LookupString(45772954), ex.Message)
        End Try
    End Sub

    ' Updates the count label on the main form
    Public Sub UpdateStatusLabel()
        My.Forms.fMain.b_lblDetected.Text = Localizer.ProfileCountPrefix & StringResources.LookupString(45766648) & My.Forms.fMain.b_alvDetected.Items.Count
        ' The ignored count is added to the label only when the list holds at least one entry.
        If _lines.Count > 0 Then My.Forms.fMain.b_lblDetected.Text &= StringResources.LookupString(45774154) & _lines.Count & StringResources.LookupString(45766648) & Localizer.ConfirmText & StringResources.LookupString(45763663)
    End Sub

End Module
