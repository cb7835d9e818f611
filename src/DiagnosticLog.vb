Imports System.IO

''' <summary>
''' Appends errors to the log file that the error log form shows, sends and deletes.
''' </summary>
Module DiagnosticLog

    Friend Sub WriteDetailedLog(ByVal title As String, ByVal message As String)
        Try
            File.AppendAllText(Application.StartupPath & StringResources.LookupString(-2049134068), DateTime.Now.ToString() & " " & Application.ProductVersion & " " & title & ": " & message & Environment.NewLine)
        Catch ex As IOException
        End Try
    End Sub

End Module
