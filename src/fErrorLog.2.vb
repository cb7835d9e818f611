' Shows the application's log file in a text box and lets the user upload or delete it. Sending
' runs on a background worker. The worker takes the first network interface's physical address and
' reads server settings and user/address rows from an XML config. It uploads the log only when no
' row matches the current Windows user and that address. It reports through the cancel, foundmac
' and error_message fields, which the completion handler reads on the UI thread.
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports System.Xml

Public Class fErrorLog
    ''' <summary>
    ''' Set when reading the config or uploading throws; completion then reloads the log and
    ''' re-enables both buttons.
    ''' </summary>
    Dim cancel As Boolean
    ''' <summary>
    ''' True once a config row matched the user and address; it suppresses the upload and selects
    ''' the message path on completion.
    ''' </summary>
    Dim foundmac As Boolean
    Dim error_message As String
    Private Sub fErrorLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Resources2.GetIcon()
        AppSettings.LoadErrorLogWindowLayout()
        LocalizedText.ApplyErrorLogForm()
        ' After a successful send this session, sending stays disabled.
        If AppState2.SyncOk Then btnSend.Enabled = False
    End Sub
    ''' <summary>
    ''' VisibleChanged fires on both show and hide, so the log is reloaded each time.
    ''' </summary>
    Private Sub fErrorLog_Show(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        LoadLogs()
    End Sub
    Private Sub fErrorLog_Close(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        AppSettings.SaveErrorLogWindowLayout()
        Me.Dispose()
    End Sub
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Both buttons stay off until the worker completes, so the log cannot be deleted or sent
        ' twice mid-upload.
        btnSend.Enabled = False
        btnDelete.Enabled = False
        bwSend.RunWorkerAsync()
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Me.txtErrorLog.Clear()
        If System.IO.File.Exists(Application.StartupPath & "\log.txt") Then System.IO.File.Delete(Application.StartupPath & "\log.txt")
        Me.Dispose()
    End Sub

    Private Sub bwSend_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwSend.DoWork
        cancel = False
        Dim mac As String
        Try
            Dim nics() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()
            ' With no interfaces, indexing throws and the fixed fallback string is used.
            Dim macAddress As String = nics(0).GetPhysicalAddress().ToString()
            mac = macAddress
        Catch ex As Exception
            mac = "XXXXXXXXXXXX"
        End Try

        Try
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load("c:\quaranex\registro.xml")
            Dim xmlParent As XmlNode = xmlDoc.SelectSingleNode("xml_config")
            ' Children are read by position: the first two join into a prefix for the uploaded
            ' name, the third is the server and the fourth the password.
            Dim cod As String = xmlParent.ChildNodes.Item(0).InnerText & xmlParent.ChildNodes.Item(1).InnerText
            Dim server As String = xmlParent.ChildNodes.Item(2).InnerText
            Dim passw As String = xmlParent.ChildNodes.Item(3).InnerText
            Dim usuarios As XmlNodeList = xmlDoc.SelectNodes("/xml_config/usuarios/row")
            Dim userwin As String
            Dim usermac As String
            ' Each row holds user name, address and message in that child order; the first full
            ' match ends the loop.
            For Each xn As XmlNode In usuarios
                userwin = xn.ChildNodes(0).InnerText
                usermac = xn.ChildNodes(1).InnerText
                If userwin = Environment.UserName AndAlso usermac = mac Then
                    error_message = xn.ChildNodes(2).InnerText
                    foundmac = True
                    Exit For
                End If
            Next
            Try
                ' Remote name is user|address|timestamp|LOG, passed through
                ' ReplaceInvalidFileNameChars and prefixed with cod.
                Dim log As String = Environment.UserName & "|" & mac & "|" & Date.Now & "|" & "LOG"
                log = FileUtilities.ReplaceInvalidFileNameChars(log)
                ' With no log file nothing uploads, yet cancel stays False, so completion still
                ' reports success.
                If IO.File.Exists(Application.StartupPath & "\log.txt") Then
                    If foundmac = False Then
                        MyForms.GetAppForm().Network.UploadFile(Application.StartupPath & "\log.txt", cod & log, server, passw)
                    End If
                End If
            Catch ex As Exception
                Dialogs.AppendError("Server log", ex.Message)
                cancel = True
            End Try
        Catch ex As Exception
            ' Also catches a missing config node or too few children.
            Dialogs.AppendError("open registro.xml", ex.Message)
            cancel = True
        End Try

    End Sub
    Private Sub bwSend_EndProcess(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSend.RunWorkerCompleted
        If cancel Then
            LoadLogs()
            btnSend.Enabled = True
            btnDelete.Enabled = True
        Else
            AppState2.SyncOk = True
            If foundmac = False Then
                MessageBox.Show(LocalizedText.ErrorLogHintText, LocalizedText.ErrorLogTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Reuses the delete handler to clear the box, delete the file and dispose the
                ' form.
                btnDelete_Click(Me, e)
            Else
                ' A '#' in the configured message becomes a line break.
                MessageBox.Show(error_message.Replace("#", Environment.NewLine), LocalizedText.ErrorLogTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dispose()
            End If
        End If
    End Sub
    Private Sub LoadLogs()
        With txtErrorLog
            .Clear()
            ' The caret is moved to the end so the newest entries are visible.
            If System.IO.File.Exists(Application.StartupPath & "\log.txt") Then .Text = System.IO.File.ReadAllText(Application.StartupPath & "\log.txt").Trim
            .SelectionStart = txtErrorLog.TextLength
            .ScrollToCaret()
        End With
    End Sub

End Class
