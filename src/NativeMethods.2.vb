' Declares Unicode P/Invoke entry points for Win32 functions that change a window's visual theme
' and read or write values in INI-style profile files.
Imports System.Text
Imports System.Runtime.InteropServices

Friend NotInheritable Class NativeMethods

    ''' <summary>
    ''' Returns an HRESULT, where zero means success.
    ''' </summary>
    <DllImport("uxtheme.dll", EntryPoint:="SetWindowTheme", ExactSpelling:=True, CharSet:=CharSet.Unicode)> _
    Friend Shared Function SetWindowTheme(
        ByVal hwnd As System.IntPtr,
        ByVal pszSubAppName As String,
        ByVal pszSubIdList As String) _
        As Integer
    End Function

    ''' <summary>
    ''' The caller sizes the StringBuilder's capacity to at least nSize, because the API writes up
    ''' to that many characters; the return value is the count copied, excluding the terminating
    ''' null.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="GetPrivateProfileStringW", ExactSpelling:=True, CharSet:=CharSet.Unicode)> _
    Friend Shared Function GetPrivateProfileStringW(
        ByVal lpAppName As String,
        ByVal lpKeyName As String,
        ByVal lpDefault As String,
        ByVal lpReturnedString As StringBuilder,
        ByVal nSize As Integer,
        ByVal lpFileName As String) _
        As Integer
    End Function

    ''' <summary>
    ''' Returns nDefault when the key is missing.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="GetPrivateProfileIntW", ExactSpelling:=True, CharSet:=CharSet.Unicode)> _
    Friend Shared Function GetPrivateProfileIntW(
        ByVal lpAppName As String,
        ByVal lpKeyName As String,
        ByVal nDefault As Integer,
        ByVal lpFileName As String) _
        As Integer
    End Function

    ''' <summary>
    ''' Returns nonzero on success and zero on failure.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="WritePrivateProfileStringW", ExactSpelling:=True, CharSet:=CharSet.Unicode)> _
    Friend Shared Function WritePrivateProfileStringW(
        ByVal lpAppName As String,
        ByVal lpKeyName As String,
        ByVal lpString As String,
        ByVal lpFileName As String) _
        As Integer
    End Function

    ''' <summary>
    ''' This pointer overload lets callers pass IntPtr.Zero: a null key deletes the whole section,
    ''' and a null string deletes the key.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="WritePrivateProfileStringW", ExactSpelling:=True, CharSet:=CharSet.Unicode)> _
    Friend Shared Function WritePrivateProfileStringW(
        ByVal lpAppName As System.IntPtr,
        ByVal lpKeyName As System.IntPtr,
        ByVal lpString As System.IntPtr,
        ByVal lpFileName As String) _
        As Integer
    End Function

End Class
