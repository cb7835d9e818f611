''' <summary>
''' Declares Win32 entry points for setting a window's visual theme and for reading, writing and
''' flushing INI-style profile files. Unicode marshals strings as UTF-16 for the W exports.
''' </summary>
Friend NotInheritable Class NativeMethods

#Region "WIN Declarations"

    Friend Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" Alias "SetWindowTheme" (ByVal hWnd As IntPtr, ByVal pszSubAppName As String, ByVal pszSubIdList As String) As Integer

    ''' <summary>
    ''' Fills the buffer up to nSize characters, returns the count copied, and uses lpDefault when
    ''' the key is absent.
    ''' </summary>
    Friend Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal _
    lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As _
    String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As _
    Integer, ByVal lpFileName As String) As Integer

    Friend Declare Unicode Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntW" ( _
    ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal _
    nDefault As Integer, ByVal lpFileName As String) As Integer

    Friend Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal _
    lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As _
    String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Same export as WritePrivateProfileStringW, typed as IntPtr so callers can pass IntPtr.Zero
    ''' for section, key and value, which makes Windows flush its cached copy of the file.
    ''' </summary>
    Friend Declare Unicode Function FlushPrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" ( _
    ByVal lpApplicationName As IntPtr, ByVal lpKeyName As IntPtr, ByVal _
    lpString As IntPtr, ByVal lpFileName As String) As Integer

#End Region


End Class
