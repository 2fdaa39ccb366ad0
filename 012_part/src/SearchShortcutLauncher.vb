''' <summary>
''' Offers a launcher entry whose Launch hands off to DesktopShortcuts.CreateSearchShortcut. Its
''' name and description are localized strings looked up by numeric id, with English text as the
''' fallback.
''' </summary>
Public Class SearchShortcutLauncher
    Implements Interfaces.IProgramsLauncher

#Region "Implementation of Interfaces.IProgramsLauncher"

    Private ReadOnly Property Name() As String Implements Interfaces.IProgramsLauncher.Name
        Get
            Return Localizator.SG.Get(1589, "Search")
        End Get
    End Property

    Public Sub Launch() Implements Interfaces.IProgramsLauncher.Launch
        DesktopShortcuts.CreateSearchShortcut()
    End Sub

    Private ReadOnly Property Description() As String Implements Interfaces.IProgramsLauncher.Description
        Get
            Return Localizator.SG.Get(2253, "Creates a shortcut to 'Search' command")
        End Get
    End Property

#End Region
End Class
