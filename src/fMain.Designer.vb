<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents PathBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tabMain_Backup As quaranex.TabPageItem
    Friend WithEvents b_lblDetected As System.Windows.Forms.Label
    Friend WithEvents b_btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents b_btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents b_btnBackup As System.Windows.Forms.Button
    Friend WithEvents tabMain_Options As quaranex.TabPageItem
    Friend WithEvents tabMain_About As quaranex.TabPageItem
    Friend WithEvents tabMain_Restore As quaranex.TabPageItem
    Friend WithEvents b_btnStop As System.Windows.Forms.Button
    Friend WithEvents bwBackup As System.ComponentModel.BackgroundWorker
    Friend WithEvents r_btnStop As System.Windows.Forms.Button
    Friend WithEvents r_btnSelectNone As System.Windows.Forms.Button
    Friend WithEvents r_btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents r_btnRestore As System.Windows.Forms.Button
    Friend WithEvents pctSPV As System.Windows.Forms.PictureBox
    Friend WithEvents txtBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents r_lblDetected As System.Windows.Forms.Label
    Friend WithEvents bwRestore As System.ComponentModel.BackgroundWorker
    Friend WithEvents r_lblModDate As System.Windows.Forms.Label
    Friend WithEvents b_btnRefresh As System.Windows.Forms.Button
    Friend WithEvents r_btnRefresh As System.Windows.Forms.Button
    Friend WithEvents a_pctSGBIcon1 As System.Windows.Forms.PictureBox
    Friend WithEvents a_lblQUARANEX As System.Windows.Forms.Label
    Friend WithEvents a_pctSGBIcon2 As System.Windows.Forms.PictureBox
    Friend WithEvents a_lblAuthor As System.Windows.Forms.Label
    Friend WithEvents a_lnkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents a_lnkForum As System.Windows.Forms.LinkLabel
    Friend WithEvents a_lblForumInfo As System.Windows.Forms.Label
    Friend WithEvents a_pctPayPalDonate As System.Windows.Forms.PictureBox
    Friend WithEvents o_grpBackup As System.Windows.Forms.GroupBox
    Friend WithEvents o_grpDetection As System.Windows.Forms.GroupBox
    Friend WithEvents o_chkDetectApplications As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkDetectCustomDB As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkDetectFlash As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkDetectCache As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkDetectCloud As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkDetectStandardDB As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkAddDatestamp As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkNoBackupOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents o_chkDetectGames As System.Windows.Forms.CheckBox
    Friend WithEvents o_grpLanguage As System.Windows.Forms.GroupBox
    Friend WithEvents o_cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents o_lblTranslatedBy As System.Windows.Forms.Label
    Friend WithEvents o_lblVersion As System.Windows.Forms.Label
    Friend WithEvents tipMain As System.Windows.Forms.ToolTip
    Friend WithEvents tabMain As quaranex.MainTabControl
    Friend WithEvents imlMain As System.Windows.Forms.ImageList
    Friend WithEvents lnkBackupPath As System.Windows.Forms.LinkLabel
    Friend WithEvents b_alvDetected As quaranex.CustomListView
    Friend WithEvents r_alvDetected As quaranex.CustomListView
    Friend WithEvents b_cxmDetected As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents b_cxmOpenDataPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxmSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents b_cxmIgnore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents b_cxmName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tipNote As System.Windows.Forms.ToolTip
    Friend WithEvents cxmColumns As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cxmDataPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxmMask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxmRegPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxmNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents r_cxmDetected As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents r_cxmName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents r_cxmOpenDataPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxmSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents r_cxmOpenArchive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents r_cxmDeleteArchive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents r_cxmConfirmDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblProgramVersion As System.Windows.Forms.Label
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseVersion As System.Windows.Forms.Label
    Friend WithEvents bwUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents o_grpStartup As System.Windows.Forms.GroupBox
    Friend WithEvents o_chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents pnlQuickAccess As System.Windows.Forms.Panel
    Friend WithEvents btnSupportedEntries As System.Windows.Forms.Button
    Friend WithEvents btnErrorLog As System.Windows.Forms.Button
    Friend WithEvents btnCustom As System.Windows.Forms.Button
    Friend WithEvents btnIgnore As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnOverrides As System.Windows.Forms.Button

    Private _bytesTotal As Long
    Private _bytesDone As Long
    Private _bytesSkipped As Long
    Private _detectedCount As Integer
    Private _selectedCount As Integer
    Private _isBackupRunning As Boolean
    Private _filesUpdated As Boolean
End Class
