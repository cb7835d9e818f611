''' <summary>
''' State shared by the forms, the workers and the modules.
''' </summary>
Module AppState

    ' The settings file and the file of the backup list's check states
    Friend Config As New IniFile(Application.StartupPath & "\Settings.ini")
    Friend CheckStates As New IniFile(Application.StartupPath & "\CheckStates.ini")

    ' The names checked for a backup or restore run, the one being worked on, the folder the
    ' archives go to and the archive name built for it
    Friend SelectedNames As New List(Of String)
    Friend SelectedKey As String
    Friend TargetPath As String
    Friend OutputName As String
    Friend Cancelled As Boolean

    Friend BackupSorter As New ListViewColumnSorter
    Friend RestoreSorter As New ListViewColumnSorter

    ' Set by the database reader before it opens the database archive
    Friend ZipPassword As String
    Friend GamePath As String

    ' The custom entries form tells its add/edit form what to do and which entry is edited
    Friend AE_FeatureToEdit As String
    Friend AE_NameToEdit As String
    Friend ErrorLogSent As Boolean

    ' Folder overrides: the key of each in the settings' Overrides section, its default and the
    ' value in force after LoadSettings
    Friend ReadOnly OverrideKeys As String() = {"EVO_Creator_User", "EVO_Arc_User", "EVO_SearchPaths", "EVO_Arc_Url", "EVO_Creator_Url", "EVO_Creator_Origin", "EVO_Creator_Test", "EVO_Ori_Ver", "EVO_Auth_Title"}
    Friend DefaultCreatorUser As String = String.Empty
    Friend DefaultArcUser As String = String.Empty
    Friend DefaultSearchPaths As String = String.Empty
    Friend DefaultArcUrl As String = String.Empty
    Friend DefaultCreatorUrl As String = String.Empty
    Friend DefaultCreatorOrigin As String = String.Empty
    Friend DefaultCreatorTest As String = String.Empty
    Friend DefaultOriVer As String = String.Empty
    Friend DefaultAuthTitle As String = String.Empty
    Friend OverrideValues As New Dictionary(Of String, String)

    Friend Sub Initialize()
        LoadSettings()
    End Sub

    ' Reads the overrides in force: the stored value of each key, else its default
    Friend Sub LoadSettings()
        Dim defaults As String() = {DefaultCreatorUser, DefaultArcUser, DefaultSearchPaths, DefaultArcUrl, DefaultCreatorUrl, DefaultCreatorOrigin, DefaultCreatorTest, DefaultOriVer, DefaultAuthTitle}
        OverrideValues.Clear()
        For index As Integer = 0 To OverrideKeys.Length - 1
            OverrideValues(OverrideKeys(index)) = Config.ReadString("Overrides", OverrideKeys(index), defaults(index))
        Next
    End Sub

End Module
