''' <summary>
''' Orders programs-launcher icons by Name, ignoring case under the current culture's rules, and
''' builds a new culture-aware comparer on each comparison.
''' </summary>
Friend Class ProgramsLauncherIconComparer
    Implements IComparer(Of Interfaces.IProgramsLauncherIcon)

    Public Function Compare(ByVal x As Interfaces.IProgramsLauncherIcon, ByVal y As Interfaces.IProgramsLauncherIcon) As Integer Implements System.Collections.Generic.IComparer(Of Interfaces.IProgramsLauncherIcon).Compare
        Return StringComparer.Create(Globalization.CultureInfo.CurrentCulture, True).Compare(x.Name, y.Name)
    End Function
End Class
