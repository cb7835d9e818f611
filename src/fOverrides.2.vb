' Lets the user view and change a folder path for one of ten options picked in cmbEVSelect.
' Choosing an option fills txtEV from AppState.fw.us, using one shared section string and a key
' string per option, and keeps that text in sEV. Editing enables Set only when the text passes
' TextHelper.IsDirectoryWritable and differs from sEV. Set, Reset and Reset All pass the same
' section and key strings to other fw members and then call AppState.gw, and both reset buttons
' reload the box. The combo index is read on load and written back on closing.
Imports System.IO

Public Class fOverrides

    ''' <summary>
    ''' Baseline text for the selected option, taken when the option is loaded or Set is pressed;
    ''' txtEV_TextChanged compares the box against it.
    ''' </summary>
    Dim sEV As String

    Private Sub fOverrides_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Images.GetIcon()
        Messages.ApplyOverridesForm()
        Session.LoadOverridesWindowPosition()

        ' The value from fw.ut becomes the combo index, with 0 as its last argument. A new index
        ' raises SelectedIndexChanged, which fills txtEV and sEV before the form is shown.
        Me.cmbEVSelect.SelectedIndex = AppState.fw.ut(StringDecoder.LookupString(45764066), StringDecoder.LookupString(45764083), 0)
        Me.btnSet.Enabled = False
    End Sub
    Private Sub fOverrides_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Session.SaveOverridesWindowPosition()
        ' Stores the index with the same two key strings read in Load, so both places must change
        ' together.
        AppState.fw.uw(StringDecoder.LookupString(45764066), StringDecoder.LookupString(45764083), Me.cmbEVSelect.SelectedIndex)
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Each case maps the option's displayed text to its key string. The same ten text-to-key pairs
    ''' repeat in btnSet_Click and btnReset_Click and must stay matched. If the text fits no case,
    ''' txtEV keeps its old contents, and those still become the new sEV.
    ''' </summary>
    Private Sub cmbEVSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEVSelect.SelectedIndexChanged
        Dim sSection As String = StringDecoder.LookupString(45763843)
        Select Case Me.cmbEVSelect.Text
            Case Messages.OverrideOptionThree
                Me.txtEV.Text = TextHelper.NormalizePath(AppState.fw.us(sSection, StringDecoder.LookupString(45763879), AppState.fz))
            Case Messages.OverrideOptionTen
                Me.txtEV.Text = TextHelper.NormalizePath(AppState.fw.us(sSection, StringDecoder.LookupString(45763915), AppState.gh))
            Case Messages.OverrideOptionTwo
                Me.txtEV.Text = TextHelper.NormalizePath(AppState.fw.us(sSection, StringDecoder.LookupString(45763925), AppState.fy))
            Case Messages.OverrideOptionFour
                Me.txtEV.Text = TextHelper.NormalizePath(AppState.fw.us(sSection, StringDecoder.LookupString(45763939), AppState.ga))
            Case Messages.OverrideOptionOne
                Me.txtEV.Text = TextHelper.NormalizePath(AppState.fw.us(sSection, StringDecoder.LookupString(45763955), AppState.fx))
            Case Messages.OverrideOptionFive
                Me.txtEV.Text = TextHelper.NormalizePath(AppState.fw.us(sSection, StringDecoder.LookupString(45764244), AppState.gb))
            Case Messages.OverrideOptionSix
                Me.txtEV.Text = TextHelper.NormalizePath(AppState.fw.us(sSection, StringDecoder.LookupString(45764266), AppState.gc))
            Case Messages.OverrideOptionSeven
                Me.txtEV.Text = TextHelper.NormalizePath(AppState.fw.us(sSection, StringDecoder.LookupString(45764281), AppState.gd))
            Case Messages.OverrideOptionEight
                Me.txtEV.Text = TextHelper.NormalizePath(AppState.fw.us(sSection, StringDecoder.LookupString(45764296), AppState.ge))
            Case Messages.OverrideOptionNine
                Me.txtEV.Text = TextHelper.NormalizePath(AppState.fw.us(sSection, StringDecoder.LookupString(45764316), AppState.gf))
        End Select

        ' Filling txtEV raised TextChanged while sEV still held the previous option's value, which
        ' could enable Set. Updating sEV and disabling Set here undoes that.
        Me.sEV = Me.txtEV.Text
        Me.btnSet.Enabled = False
    End Sub
    ''' <summary>
    ''' Sends the box text under the selected option's key through fw.uv, then makes that text the
    ''' new baseline so Set turns off until the next edit.
    ''' </summary>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim sSection As String = StringDecoder.LookupString(45763843)
        Select Case Me.cmbEVSelect.Text
            Case Messages.OverrideOptionThree
                AppState.fw.uv(sSection, StringDecoder.LookupString(45763879), Me.txtEV.Text)
            Case Messages.OverrideOptionTen
                AppState.fw.uv(sSection, StringDecoder.LookupString(45763915), Me.txtEV.Text)
            Case Messages.OverrideOptionTwo
                AppState.fw.uv(sSection, StringDecoder.LookupString(45763925), Me.txtEV.Text)
            Case Messages.OverrideOptionFour
                AppState.fw.uv(sSection, StringDecoder.LookupString(45763939), Me.txtEV.Text)
            Case Messages.OverrideOptionOne
                AppState.fw.uv(sSection, StringDecoder.LookupString(45763955), Me.txtEV.Text)
            Case Messages.OverrideOptionFive
                AppState.fw.uv(sSection, StringDecoder.LookupString(45764244), Me.txtEV.Text)
            Case Messages.OverrideOptionSix
                AppState.fw.uv(sSection, StringDecoder.LookupString(45764266), Me.txtEV.Text)
            Case Messages.OverrideOptionSeven
                AppState.fw.uv(sSection, StringDecoder.LookupString(45764281), Me.txtEV.Text)
            Case Messages.OverrideOptionEight
                AppState.fw.uv(sSection, StringDecoder.LookupString(45764296), Me.txtEV.Text)
            Case Messages.OverrideOptionNine
                AppState.fw.uv(sSection, StringDecoder.LookupString(45764316), Me.txtEV.Text)
        End Select

        Me.sEV = Me.txtEV.Text
        Me.btnSet.Enabled = False
        AppState.gw()
    End Sub
    ''' <summary>
    ''' fw.uy gets only the section and key, with no value. After AppState.gw, the selection handler
    ''' is called directly, with Nothing as its event args, to reload the box for the same option
    ''' through fw.us.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim sSection As String = StringDecoder.LookupString(45763843)
        Select Case Me.cmbEVSelect.Text
            Case Messages.OverrideOptionThree
                AppState.fw.uy(sSection, StringDecoder.LookupString(45763879))
            Case Messages.OverrideOptionTen
                AppState.fw.uy(sSection, StringDecoder.LookupString(45763915))
            Case Messages.OverrideOptionTwo
                AppState.fw.uy(sSection, StringDecoder.LookupString(45763925))
            Case Messages.OverrideOptionFour
                AppState.fw.uy(sSection, StringDecoder.LookupString(45763939))
            Case Messages.OverrideOptionOne
                AppState.fw.uy(sSection, StringDecoder.LookupString(45763955))
            Case Messages.OverrideOptionFive
                AppState.fw.uy(sSection, StringDecoder.LookupString(45764244))
            Case Messages.OverrideOptionSix
                AppState.fw.uy(sSection, StringDecoder.LookupString(45764266))
            Case Messages.OverrideOptionSeven
                AppState.fw.uy(sSection, StringDecoder.LookupString(45764281))
            Case Messages.OverrideOptionEight
                AppState.fw.uy(sSection, StringDecoder.LookupString(45764296))
            Case Messages.OverrideOptionNine
                AppState.fw.uy(sSection, StringDecoder.LookupString(45764316))
        End Select
        AppState.gw()
        Me.cmbEVSelect_SelectedIndexChanged(Me, Nothing)
        Me.btnSet.Enabled = False
    End Sub
    ''' <summary>
    ''' fw.uz gets only the section string, so no option key is involved. The current option is then
    ''' reloaded just as Reset does.
    ''' </summary>
    Private Sub btnResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetAll.Click
        AppState.fw.uz(StringDecoder.LookupString(45763843))
        AppState.gw()
        Me.cmbEVSelect_SelectedIndexChanged(Me, Nothing)
        Me.btnSet.Enabled = False
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' The dialog opens at the box's folder only if that folder exists. Otherwise it keeps
        ' whatever SelectedPath it last had.
        If Directory.Exists(Me.txtEV.Text) Then
            Me.PathBrowse.SelectedPath = Me.txtEV.Text
        End If
        ' Only an existing folder chosen with OK is copied into the box.
        If Me.PathBrowse.ShowDialog() = DialogResult.OK AndAlso Directory.Exists(Me.PathBrowse.SelectedPath) Then
            Me.txtEV.Text = Me.PathBrowse.SelectedPath
        End If
    End Sub
    Private Sub txtEV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEV.LostFocus
        ' Setting Text raises TextChanged when the value changes, so the writability check and the
        ' comparison with sEV run again on the normalized path. A path that differs only before
        ' normalization then stops enabling Set.
        Me.txtEV.Text = TextHelper.NormalizePath(Me.txtEV.Text)
    End Sub
    Private Sub txtEV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEV.TextChanged
        ' The colour is recomputed on every edit, including edits made by the code when an option
        ' is loaded or a browsed folder is copied in.
        If TextHelper.IsDirectoryWritable(Me.txtEV.Text) Then
            Me.txtEV.ForeColor = Color.Black
        Else
            Me.txtEV.ForeColor = Color.Red
        End If
        ' Set is enabled only when the path is writable (black text) and differs from sEV, the
        ' value last loaded or set for the selected option. The text colour is the flag here, so both
        ' checks must change together.
        If Me.txtEV.ForeColor = Color.Black AndAlso Me.txtEV.Text <> Me.sEV Then
            Me.btnSet.Enabled = True
        Else
            Me.btnSet.Enabled = False
        End If
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Starts a process with a looked-up string as its target.
        Process.Start(StringDecoder.LookupString(45764332))
    End Sub

End Class
