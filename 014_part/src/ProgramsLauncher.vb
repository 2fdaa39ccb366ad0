''' <summary>
''' Multiple programs launcher
''' </summary>
Friend Class ProgramsLauncher
    Implements Interfaces.IProgramsLauncher

    '' Programs to launch
    Private oPrograms() As ProgramsLauncherButton

    ''' <summary>
    ''' Keeps the caller's array as given; calling with no arguments yields an empty array, which
    ''' Launch reports instead of launching anything.
    ''' </summary>
    Public Sub New(ByVal ParamArray oPrograms() As ProgramsLauncherButton)
        Me.oPrograms = oPrograms
    End Sub

    Private ReadOnly Property Name() As String Implements Interfaces.IProgramsLauncher.Name
        Get
            Return Localizator.SG.Get(1358, "Multiple programs launcher")
        End Get
    End Property

    Public Sub Launch() Implements Interfaces.IProgramsLauncher.Launch
        ' Launches in array order, and Application.DoEvents after each lets the window process
        ' pending messages before the next launch starts.
        For Each oProgram As ProgramsLauncherButton In oPrograms
            oProgram.Launcher.Launch()
            Application.DoEvents()
        Next
        ' Only reached with an empty array, since the loop then does nothing.
        If oPrograms.Length = 0 Then Notifier.c(Localizator.SG.Get(1848, "There are no programs available to launch"))
    End Sub

    Private ReadOnly Property Description() As String Implements Interfaces.IProgramsLauncher.Description
        Get
            Return Localizator.SG.Get(1849, "Launches multiple programs")
        End Get
    End Property

End Class
