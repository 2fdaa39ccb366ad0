''' <summary>
''' A launcher entry for IProgramsLauncher whose name and description come from localized strings
''' 1589 and 2253, both falling back to "Taskmgr"; Launch passes straight to CleanupRunner.b.
''' </summary>
Public Class ProgramLauncher : Implements Interfaces.IProgramsLauncher

    Private ReadOnly Property Name As String Implements Interfaces.IProgramsLauncher.Name
        Get
            Return Localizator.SG.Get(1589, "Taskmgr")
        End Get
    End Property

    Public Sub Launch() Implements Interfaces.IProgramsLauncher.Launch
        CleanupRunner.b()
    End Sub

    Private ReadOnly Property Description As String Implements Interfaces.IProgramsLauncher.Description
        Get
            Return Localizator.SG.Get(2253, "Taskmgr")
        End Get
    End Property
End Class
