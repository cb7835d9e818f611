Imports System.IO

''' <summary>
''' Reads and writes one INI file: [section] lines followed by key=value lines. Section and key names
''' match without regard to case. Each call reads the file again, so every reader sees the last write.
''' </summary>
Public Class IniFile

    Private ReadOnly _path As String

    Public Sub New(ByVal path As String)
        _path = path
    End Sub

    Public Function ReadString(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim lines As List(Of String) = Load()
        Dim index As Integer = FindKey(lines, section, key)
        If index < 0 Then Return defaultValue
        ' The value is everything after the first "=" and is not trimmed, so "Lang = English"
        ' reads as " English", and "Lang=" reads as an empty string rather than the default.
        Return lines(index).Substring(lines(index).IndexOf("="c) + 1)
    End Function

    Public Function ReadInteger(ByVal section As String, ByVal key As String, ByVal defaultValue As Integer) As Integer
        Dim value As Integer
        ' A missing key reads as an empty string, which fails TryParse, so it returns the default,
        ' as does text such as "12a".
        If Integer.TryParse(ReadString(section, key, String.Empty), value) Then Return value
        Return defaultValue
    End Function

    Public Function ReadBoolean(ByVal section As String, ByVal key As String, ByVal defaultValue As Boolean) As Boolean
        Dim value As Boolean
        ' WriteBoolean stores "True" or "False", which Boolean.TryParse reads back regardless of
        ' case.
        If Boolean.TryParse(ReadString(section, key, String.Empty), value) Then Return value
        Return defaultValue
    End Function

    Public Sub WriteString(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As List(Of String) = Load()
        Dim index As Integer = FindKey(lines, section, key)
        If index >= 0 Then
            ' The matched line is rewritten whole, so any spacing around "=" and the old key's
            ' casing are replaced by the caller's.
            lines(index) = key & "=" & value
        Else
            Dim sectionIndex As Integer = FindSection(lines, section)
            ' A missing section is appended at the end of the file with its key. A missing file
            ' becomes these two lines.
            If sectionIndex < 0 Then
                lines.Add("[" & section & "]")
                lines.Add(key & "=" & value)
            Else
                ' This puts the key after the section's last line, before the next header:
                ' "[A]","x=1","[B]" plus y=2 in A gives "[A]","x=1","y=2","[B]".
                lines.Insert(SectionEnd(lines, sectionIndex), key & "=" & value)
            End If
        End If
        Save(lines)
    End Sub

    Public Sub WriteInteger(ByVal section As String, ByVal key As String, ByVal value As Integer)
        ' The invariant culture keeps the stored digits independent of the user's regional
        ' settings.
        WriteString(section, key, value.ToString(Globalization.CultureInfo.InvariantCulture))
    End Sub

    Public Sub WriteBoolean(ByVal section As String, ByVal key As String, ByVal value As Boolean)
        WriteString(section, key, value.ToString())
    End Sub

    Public Sub DeleteKey(ByVal section As String, ByVal key As String)
        Dim lines As List(Of String) = Load()
        Dim index As Integer = FindKey(lines, section, key)
        If index < 0 Then Exit Sub
        ' Only the first matching line goes, so a duplicate of the key later in the section
        ' becomes the one the next read finds.
        lines.RemoveAt(index)
        Save(lines)
    End Sub

    Public Sub DeleteSection(ByVal section As String)
        Dim lines As List(Of String) = Load()
        Dim index As Integer = FindSection(lines, section)
        If index < 0 Then Exit Sub
        ' This removes the header and every line up to the next header: a header at 0 with the
        ' next at 3 removes three lines.
        lines.RemoveRange(index, SectionEnd(lines, index) - index)
        Save(lines)
    End Sub

    Private Function Load() As List(Of String)
        ' A missing file reads as empty, so every read returns its default and the first write
        ' creates the file.
        If Not File.Exists(_path) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(_path))
    End Function

    Private Sub Save(ByVal lines As List(Of String))
        File.WriteAllLines(_path, lines.ToArray())
    End Sub

    Private Shared Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
        For index As Integer = 0 To lines.Count - 1
            ' Only whole-line spaces are trimmed, so "  [Texts]" matches but "[ Texts ]" does not.
            If String.Equals(lines(index).Trim(), "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then Return index
        Next
        Return -1
    End Function

    ' The index after the section's last line: the next section header or the end of the file.
    Private Shared Function SectionEnd(ByVal lines As List(Of String), ByVal sectionIndex As Integer) As Integer
        Dim index As Integer = sectionIndex + 1
        ' Any line starting with "[" after leading spaces ends the section, even one that is not a
        ' real header.
        While index < lines.Count AndAlso Not lines(index).TrimStart().StartsWith("[")
            index += 1
        End While
        Return index
    End Function

    Private Shared Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
        Dim sectionIndex As Integer = FindSection(lines, section)
        If sectionIndex < 0 Then Return -1
        For index As Integer = sectionIndex + 1 To SectionEnd(lines, sectionIndex) - 1
            Dim separator As Integer = lines(index).IndexOf("="c)
            ' separator > 0 skips lines with no "=" or a leading "=". The trimmed name makes "Key
            ' = v" match "key".
            If separator > 0 AndAlso String.Equals(lines(index).Substring(0, separator).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return index
        Next
        Return -1
    End Function

End Class
