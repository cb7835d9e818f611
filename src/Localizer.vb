Imports System.Reflection

''' <summary>
''' The user interface texts, read from the language file chosen on the Options tab. The file is an
''' INI file: its [Texts] section holds a key for each text field below, its [fMain] section the
''' captions of the main window's controls by control name.
''' </summary>
Module Localizer

    Friend ButtonApplyText As String
    Friend ButtonCancelText As String
    Friend ButtonCloseText As String
    Friend ButtonHelpText As String
    Friend ButtonOpenText As String
    Friend ButtonSaveText As String
    Friend CaptionOne As String
    Friend CaptionThree As String
    Friend CaptionTwo As String
    Friend ConfirmText As String
    Friend CustomEighthText As String
    Friend CustomFifthText As String
    Friend CustomIntroText As String
    Friend CustomNinthText As String
    Friend CustomSeventhText As String
    Friend CustomSixthText As String
    Friend CustomTenthText As String
    Friend DefaultPathText As String
    Friend ErrorLogFooterText As String
    Friend ErrorLogToolTip As String
    Friend ExportToolTip As String
    Friend FilePromptText As String
    Friend FolderPromptText As String
    Friend GroupHeaderFive As String
    Friend GroupHeaderFour As String
    Friend GroupHeaderOne As String
    Friend GroupHeaderSix As String
    Friend GroupHeaderThree As String
    Friend GroupHeaderTwo As String
    Friend IgnoreFirstText As String
    Friend IgnoreHintOne As String
    Friend IgnoreHintTwo As String
    Friend IgnoreSecondText As String
    Friend ItemCountPrefix As String
    Friend ItemNameLabel As String
    Friend MessageBody As String
    Friend MessageFooter As String
    Friend MessageTitle As String
    Friend OverrideOptionEight As String
    Friend OverrideOptionFive As String
    Friend OverrideOptionFour As String
    Friend OverrideOptionNine As String
    Friend OverrideOptionOne As String
    Friend OverrideOptionSeven As String
    Friend OverrideOptionSix As String
    Friend OverrideOptionThree As String
    Friend OverrideOptionTwo As String
    Friend ProductTitle As String
    Friend ProductVersionLabel As String
    Friend ProfileCountPrefix As String
    Friend SearchEmptyText As String
    Friend SearchHintText As String
    Friend SettingsToolTip As String
    Friend WindowCaptionText As String
    Friend WindowHintText As String

    Private _languageFile As IniFile

    ' Lists the language files on the Options tab
    Friend Sub RefreshProfileList()
        My.Forms.fMain.o_cmbLanguage.Items.Clear()
        If Not IO.Directory.Exists(Application.StartupPath & StringResources.LookupString(45763810)) Then Exit Sub
        For Each fileName As String In IO.Directory.GetFiles(Application.StartupPath & StringResources.LookupString(45763810), "*" & StringResources.LookupString(45772962))
            My.Forms.fMain.o_cmbLanguage.Items.Add(IO.Path.GetFileNameWithoutExtension(fileName))
        Next
    End Sub

    ' Reads every text from the selected language file; a text the file lacks is empty
    Friend Sub LoadLanguage()
        _languageFile = New IniFile(Application.StartupPath & StringResources.LookupString(45763810) & CStr(My.Forms.fMain.o_cmbLanguage.SelectedItem) & StringResources.LookupString(45772962))
        For Each field As FieldInfo In GetType(Localizer).GetFields(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
            If field.FieldType Is GetType(String) Then field.SetValue(Nothing, _languageFile.ReadString("Texts", field.Name, String.Empty))
        Next
    End Sub

    ' Puts the language file's captions on the main window and lays its controls out for them
    Friend Sub ApplyLanguage()
        If _languageFile Is Nothing Then LoadLanguage()
        ApplyCaptions(My.Forms.fMain.Controls)
        For Each menu As ContextMenuStrip In {My.Forms.fMain.b_cxmDetected, My.Forms.fMain.r_cxmDetected, My.Forms.fMain.cxmColumns}
            For Each item As ToolStripItem In menu.Items
                item.Text = _languageFile.ReadString("fMain", item.Name, item.Text)
            Next
        Next
        My.Forms.fMain.lblProgramVersion.Text = Application.ProductVersion
        My.Forms.fMain.o_lblVersion.Text = ProductVersionLabel
        MainFormLayout.SyncControlSizes()
        MainFormLayout.AutoSizeNavButtons()
        MainFormLayout.FitLabelsToForm()
        MainFormLayout.LayoutNavButtons()
    End Sub

    Private Sub ApplyCaptions(ByVal controls As Control.ControlCollection)
        For Each item As Control In controls
            item.Text = _languageFile.ReadString("fMain", item.Name, item.Text)
            ApplyCaptions(item.Controls)
        Next
    End Sub

End Module
