' Declares the controls and components of one Windows Forms window as Friend WithEvents fields,
' named for backup, restore, options and about areas plus a shared status label, tooltip, image
' list and folder dialog. WithEvents lets any method in this partial class handle a field's events
' with a Handles clause, and assigning a new object to the field moves those handlers to it. The
' two BackgroundWorker fields let backup and restore work run off the UI thread while the window
' keeps responding.
Partial Public Class fMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ShowDialog returns a DialogResult, and the chosen folder is read from SelectedPath only when
    ''' that result is OK.
    ''' </summary>
    Friend WithEvents _pathBrowseDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents _backupTab As TabPageItem
    Friend WithEvents _backupDetectedLabel As System.Windows.Forms.Label
    Friend WithEvents _backupSelectNoneButton As System.Windows.Forms.Button
    Friend WithEvents _backupSelectAllButton As System.Windows.Forms.Button
    Friend WithEvents _backupStartButton As System.Windows.Forms.Button
    Friend WithEvents _optionsTab As TabPageItem
    Friend WithEvents _aboutTab As TabPageItem
    Friend WithEvents _restoreTab As TabPageItem
    Friend WithEvents _backupStopButton As System.Windows.Forms.Button
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so it must not touch these controls directly;
    ''' ProgressChanged and RunWorkerCompleted are raised back on the thread that called
    ''' RunWorkerAsync when it has a synchronization context, such as the UI thread.
    ''' </summary>
    Friend WithEvents _backupWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _restoreStopButton As System.Windows.Forms.Button
    Friend WithEvents _restoreSelectNoneButton As System.Windows.Forms.Button
    Friend WithEvents _restoreSelectAllButton As System.Windows.Forms.Button
    Friend WithEvents _restoreStartButton As System.Windows.Forms.Button
    Friend WithEvents _spvPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _backupPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _statusLabel As System.Windows.Forms.Label
    Friend WithEvents _restoreDetectedLabel As System.Windows.Forms.Label
    Friend WithEvents _restoreWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _restoreModDateLabel As System.Windows.Forms.Label
    Friend WithEvents _backupRefreshButton As System.Windows.Forms.Button
    Friend WithEvents _restoreRefreshButton As System.Windows.Forms.Button
    Friend WithEvents _aboutIcon1PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _aboutTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _aboutIcon2PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _aboutAuthorLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel only raises LinkClicked and opens nothing by itself, so any navigation depends
    ''' on a handler for that event.
    ''' </summary>
    Friend WithEvents _aboutForumLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _aboutForumInfoLabel As System.Windows.Forms.Label
    Friend WithEvents _donatePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _optionsBackupGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _optionsDetectionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _detectApplicationsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _detectCustomDbCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _detectFlashCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _detectCacheCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _detectCloudCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _detectStandardDbCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _addDatestampCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _noOverwriteCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _detectGamesCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _optionsLanguageGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _languageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _translatedByLabel As System.Windows.Forms.Label
    Friend WithEvents _optionsVersionLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' One ToolTip component serves every control it is given through SetToolTip, so each control's
    ''' hint text is stored here rather than on the control.
    ''' </summary>
    Friend WithEvents _mainToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _mainTabControl As MainTabControl
    ''' <summary>
    ''' Images are picked from this list by index or key, so reordering its images changes which
    ''' image each index refers to.
    ''' </summary>
    Friend WithEvents _mainImageList As System.Windows.Forms.ImageList
    Friend WithEvents _backupPathLink As System.Windows.Forms.LinkLabel

End Class
