Imports System.ComponentModel

Partial Class fMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents _backupButton As Button
    Friend WithEvents _restoreButton As Button
    Friend WithEvents _aboutForumLinkLabel As LinkLabel
    Friend WithEvents _detectApplicationsCheckBox As CheckBox
    Friend WithEvents _detectCustomDbCheckBox As CheckBox
    Friend WithEvents _detectFlashCheckBox As CheckBox
    Friend WithEvents _detectCacheCheckBox As CheckBox
    Friend WithEvents _detectCloudCheckBox As CheckBox
    Friend WithEvents _detectStandardDbCheckBox As CheckBox
    Friend WithEvents _addDatestampCheckBox As CheckBox
    Friend WithEvents _noBackupOverwriteCheckBox As CheckBox
    Friend WithEvents _detectGamesCheckBox As CheckBox
    Friend WithEvents _backupPathLinkLabel As LinkLabel
End Class
