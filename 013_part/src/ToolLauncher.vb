Imports Interfaces
Imports Localizator

Public Class ToolLauncher
    Implements IProgramsLauncher

    Private ReadOnly Property Name As String Implements IProgramsLauncher.Name
        Get
            Return SG.[Get](1592, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IProgramsLauncher.Description
        Get
            Return SG.[Get](2252, "", New Object() {})
        End Get
    End Property

    Public Sub Launch() Implements IProgramsLauncher.Launch
        DesktopShortcuts.CreateRunShortcut()
    End Sub
End Class
