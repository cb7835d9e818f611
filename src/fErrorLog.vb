Imports System.Xml
Imports System.Net.NetworkInformation

Public Class fErrorLog

    ''' <summary>
    ''' Set by the worker when reading the server settings or uploading throws, and read by
    ''' RunWorkerCompleted to choose between offering a retry and finishing; btnSend_Click resets it
    ''' before each run.
    ''' </summary>
    Dim sError As Boolean
    ''' <summary>
    ''' Set when the Windows user name and the first adapter's physical address match an AllowedUser
    ''' entry; that match skips the upload and shows the entry's message instead of the success
    ''' notice.
    ''' </summary>
    Dim lImportent As Boolean
    Dim sImportentMessage As String

    Private Sub fErrorLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.GetAppIcon()
        AppSettings.LoadErrorLogWindowLayout()
        Localizer.LoadLanguage()
        If AppState.ErrorLogSent Then
            btnSend.Enabled = False
        End If
    End Sub

    Private Sub fErrorLog_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Call showErrorLog()
    End Sub

    Private Sub fErrorLog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        AppSettings.SaveErrorLogWindowLayout()
        ' Because the form is disposed on closing, it cannot be shown again; callers need a new
        ' instance.
        Me.Dispose()
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        ' Both buttons stay disabled while the worker runs so the log cannot be deleted or sent
        ' twice; only the error path in RunWorkerCompleted enables them again.
        btnSend.Enabled = False
        btnDelete.Enabled = False
        sError = False
        bwSend.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Also called after a successful upload, so the sent log is removed and the window closes.
    ''' </summary>
    Private Sub btnDeleteLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        txtErrorLog.Clear()
        If IO.File.Exists(Application.StartupPath & StringResources.LookupString(-2049134068)) Then
            IO.File.Delete(Application.StartupPath & StringResources.LookupString(-2049134068))
        End If
        Me.Close()
    End Sub

    Private Sub bwSend_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwSend.DoWork
        Dim sMac As String
        Try
            Dim nics() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces
            ' Only the first adapter returned is used; with no adapters the index throws and sMac
            ' falls back to "unknown".
            Dim adapter As NetworkInterface = nics(0)
            Dim add As String = adapter.GetPhysicalAddress().ToString
            sMac = add
        Catch ex As Exception
            sMac = "unknown"
        End Try

        Try
            Dim myXmlDoc As New XmlDocument
            Dim xmlEntry As XmlNode
            Dim xmlNodes As XmlNodeList
            Dim PWD As XmlNode
            Dim readerSettings As New XmlReaderSettings
            readerSettings.DtdProcessing = DtdProcessing.Ignore
            Using reader As XmlReader = XmlReader.Create("https://support.example/errorlog/server.xml", readerSettings)
                myXmlDoc.Load(reader)
            End Using
            xmlEntry = myXmlDoc.SelectSingleNode("Server")
            ' The upload target is the Server element's text followed by its Folder attribute; a
            ' missing attribute throws here, and the outer handler sets sError.
            Dim Server As String = xmlEntry.InnerText & xmlEntry.Attributes.ItemOf("Folder").InnerText
            Dim UserName As String = xmlEntry.Attributes.ItemOf("User").InnerText
            Dim Password As String = xmlEntry.Attributes.ItemOf("Password").InnerText

            xmlNodes = xmlEntry.SelectNodes("AllowedUser")
            ' The first entry whose Name and Mac both match wins, and the text of its first child
            ' node becomes the message.
            For Each PWD In xmlNodes
                If Environment.UserName = PWD.Attributes.ItemOf("Name").InnerText Then
                    If PWD.Attributes.ItemOf("Mac").InnerText = sMac Then
                        sImportentMessage = PWD.ChildNodes(0).InnerText
                        lImportent = True
                        Exit For
                    End If
                End If
            Next
            Try
                ' DateTime.Now.ToString can contain characters such as '/' or ':' depending on
                ' culture, so the combined name goes through ToSafeFileName before ".log" is
                ' added.
                Dim TargetNameLog As String = PathChecker.ToSafeFileName(Environment.UserName & "_" & sMac & "_" & DateTime.Now.ToString) & ".log"
                ' If the log file does not exist or the user matched, nothing is uploaded and
                ' sError stays False, so completion still reports success.
                If System.IO.File.Exists(Application.StartupPath & StringResources.LookupString(-2049134068)) AndAlso Not lImportent Then
                    My.Computer.Network.UploadFile(Application.StartupPath & StringResources.LookupString(-2049134068), Server & TargetNameLog, UserName, Password)
                End If
            Catch ex As Exception
                DiagnosticLog.WriteDetailedLog("Upload error log", ex.Message)
                sError = True
            End Try
        Catch ex As Exception
            DiagnosticLog.WriteDetailedLog("Show updater", ex.Message)
            sError = True
        End Try
    End Sub

    Private Sub bwSend_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSend.RunWorkerCompleted
        ' On failure the log is reloaded and both buttons are enabled again so the user can retry.
        If sError Then
            showErrorLog()
            btnSend.Enabled = True
            btnDelete.Enabled = True
        Else
            AppState.ErrorLogSent = True
            If Not lImportent Then
                MessageBox.Show(Localizer.ErrorLogFooterText, Localizer.ErrorLogToolTip, MessageBoxButtons.OK, MessageBoxIcon.Information)
                btnDeleteLog_Click(Me, e)
            Else
                ' The entry text stores line breaks as a literal backslash-n, which is turned into
                ' real line breaks for display.
                MessageBox.Show(sImportentMessage.Replace("\n", Environment.NewLine), Localizer.ErrorLogToolTip, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If
        End If
    End Sub

    Private Sub showErrorLog()
        Try
            With txtErrorLog
                .Clear()
                If IO.File.Exists(Application.StartupPath & StringResources.LookupString(-2049134068)) Then
                    .Text = IO.File.ReadAllText(Application.StartupPath & StringResources.LookupString(-2049134068)).Trim
                End If
                ' Putting the caret at the end and scrolling shows the last lines of the log.
                .SelectionStart = txtErrorLog.TextLength
                .ScrollToCaret()
            End With
        Catch ex As Exception
            ' Read failures are only logged, which leaves the box cleared.
            DiagnosticLog.WriteDetailedLog("ShowLogFile", ex.Message)
        End Try
    End Sub


End Class
