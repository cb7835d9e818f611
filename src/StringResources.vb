''' <summary>
''' Stand-in for the program's string store, which is not part of this source. Each lookup returns
''' the id's own digits, so every id stays one stable, distinct value; the stored texts are not here.
''' </summary>
Module StringResources

    Friend Function LookupString(ByVal id As Integer) As String
        Return id.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
