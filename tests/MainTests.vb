Imports System.Reflection
Imports System.Xml
Imports quaranex

' The program's own forms and modules, reached the way the program reaches them.
Public Class MainTests
    Implements IDisposable

    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(_folder)
        AppState.Config = New IniFile(Path.Combine(_folder, "Settings.ini"))
        AppState.CheckStates = New IniFile(Path.Combine(_folder, "CheckStates.ini"))
        PageListing.ProjectEntries.Clear()
        PageListing.ArchivedEntries.Clear()
        LogFile._lines.Clear()
        MainForm.b_alvDetected.Items.Clear()
        MainForm.r_alvDetected.Items.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(_folder, True)
    End Sub

    Private Shared ReadOnly Property MainForm As fMain
        Get
            Return quaranex.My.MyProject.Forms.fMain
        End Get
    End Property

    Private Shared Sub Raise(ByVal target As Object, ByVal handler As String, ByVal e As EventArgs)
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, {target, e})
    End Sub

    Private Function DataFolder(ByVal name As String, ByVal withFile As Boolean) As String
        Dim folder As String = Path.Combine(_folder, name)
        Directory.CreateDirectory(folder)
        If withFile Then File.WriteAllText(Path.Combine(folder, "save.dat"), name)
        Return folder
    End Function

    Private Shared Sub ImportGames(ByVal ParamArray games As String())
        Dim doc As New XmlDocument()
        doc.LoadXml("<list>" & String.Concat(games) & "</list>")
        PageListing.ImportEntries(doc.SelectNodes("/list/game"), "own")
    End Sub

    Private Shared Function Game(ByVal name As String, ByVal folder As String) As String
        Return "<game id=""" & name & """><filepath>" & folder & "</filepath></game>"
    End Function

    <Fact>
    Public Sub StartCreatesTheMainWindowWithItsTabsAndLists()
        Dim application As New quaranex.My.MyApplication()
        GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(application, Nothing)
        Dim form As fMain = Assert.IsType(Of fMain)(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(application))
        Assert.Equal(4, form.tabMain.TabPages.Count)
        Assert.Same(form.tabMain_Backup, form.b_alvDetected.Parent)
        Assert.Same(form.tabMain_Restore, form.r_alvDetected.Parent)
    End Sub

    <Fact>
    Public Sub AnOptionSavedByItsSwitchIsReadBackAfterARestart()
        MainForm.o_chkAddDatestamp.Checked = Not MainForm.o_chkAddDatestamp.Checked
        Dim saved As Boolean = MainForm.o_chkAddDatestamp.Checked
        AppState.Config = New IniFile(Path.Combine(_folder, "Settings.ini"))
        AppSettings.AppendDateSuffix = Not saved
        AppSettings.LoadMainWindowLayout()
        Assert.Equal(saved, AppSettings.AppendDateSuffix)
    End Sub

    <Fact>
    Public Sub TheIgnoreListIsWrittenAndReadBack()
        quaranex.My.MyProject.Forms.fIgnore.alvIgnored.Items.Clear()
        quaranex.My.MyProject.Forms.fIgnore.alvIgnored.Items.Add("First")
        quaranex.My.MyProject.Forms.fIgnore.alvIgnored.Items.Add("Second")
        LogFile.ExportLogToFile()
        LogFile.LoadLogFile()
        Assert.Equal({"First", "Second"}, LogFile._lines.ToArray())
    End Sub

    <Fact>
    Public Sub ArchiveNamesFollowTheDateAndNoOverwriteSwitches()
        PageListing.ProjectEntries("Entry") = New PageListing.PageEntry With {.Name = "Entry"}
        AppState.SelectedKey = "Entry"
        AppState.TargetPath = _folder
        AppSettings.AppendDateSuffix = False
        AppSettings.AppendCounterSuffix = True
        AppSettings.BuildOutputFileName()
        Assert.Equal("Entry", AppState.OutputName)
        File.WriteAllText(_folder & StringResources.LookupString(-2049138052) & "Entry" & StringResources.LookupString(-2049138067), "")
        Dim second As String = _folder & StringResources.LookupString(-2049138052) & "Entry" & StringResources.LookupString(45761343) & "2" & StringResources.LookupString(45768951)
        Try
            AppSettings.BuildOutputFileName()
            Assert.Equal("Entry" & StringResources.LookupString(45761343) & "2" & StringResources.LookupString(45763663), AppState.OutputName)
            File.WriteAllText(second, "")
            AppSettings.BuildOutputFileName()
            Assert.Equal("Entry" & StringResources.LookupString(45761343) & "3" & StringResources.LookupString(45763663), AppState.OutputName)
        Finally
            File.Delete(_folder & StringResources.LookupString(-2049138052) & "Entry" & StringResources.LookupString(-2049138067))
            File.Delete(second)
        End Try
        AppSettings.AppendCounterSuffix = False
        AppSettings.AppendDateSuffix = True
        AppSettings.BuildOutputFileName()
        Assert.Equal("Entry" & StringResources.LookupString(45774154) & DateTime.Now.Year, AppState.OutputName.Substring(0, 5 + StringResources.LookupString(45774154).Length + 4))
    End Sub

    <Fact>
    Public Sub ImportListsNewEntriesWhoseFolderHoldsFiles()
        LogFile._lines.Add("Ignored")
        AppState.CheckStates.WriteBoolean("", "Kept", False)
        ImportGames(Game("Kept", DataFolder("kept", True)), Game("Empty", DataFolder("empty", False)), Game("Missing", Path.Combine(_folder, "missing")), Game("Ignored", DataFolder("ignored", True)), Game("Kept", DataFolder("again", True)))
        Assert.Equal({"Kept"}, PageListing.ProjectEntries.Keys.ToArray())
        Assert.Equal(1, MainForm.b_alvDetected.Items.Count)
        Assert.False(MainForm.b_alvDetected.Items(0).Checked)
        Assert.Equal("own", PageListing.ProjectEntries("Kept").Category)
    End Sub

End Class
