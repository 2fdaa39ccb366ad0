Class NameComparer
    Implements IComparer(Of FileInfoPanel)

    Public Function Compare(ByVal x As FileInfoPanel, ByVal y As FileInfoPanel) As Integer Implements System.Collections.Generic.IComparer(Of FileInfoPanel).Compare

        Return StringComparer.Create(Globalization.CultureInfo.InvariantCulture, ignoreCase:=False).Compare(x.ItemName, y.ItemName)
    End Function
End Class
