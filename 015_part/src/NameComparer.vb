''' <summary>
''' Orders FileInfoControl items by DisplayName using a culture-invariant, case-sensitive
''' comparison, so the sort order does not change with the user's locale.
''' </summary>
Class NameComparer
    Implements IComparer(Of FileInfoControl)

    Public Function Compare(ByVal x As FileInfoControl, ByVal y As FileInfoControl) As Integer Implements System.Collections.Generic.IComparer(Of FileInfoControl).Compare

        Return StringComparer.Create(Globalization.CultureInfo.InvariantCulture, ignoreCase:=False).Compare(x.DisplayName, y.DisplayName)
    End Function
End Class
