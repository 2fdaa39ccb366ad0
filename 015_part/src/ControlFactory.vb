''' <summary>
''' Builds a UI control for each kind of tweaker, launcher or interval selector and returns it typed
''' as Control. Each factory creates a new control, gives it its interface object through the
''' control's own setter or property, optionally sizes it, and returns it for the caller to place.
''' CreateProgramsLauncherControls turns an array of launchers into an array of buttons in the same
''' order.
''' </summary>
Public Module ControlFactory

    Public Function CreateBooleanTweakControl(ByVal tweaker As Interfaces.IBooleanTweaker) As Control
        Dim checkBox As New CaptionCheckBox()
        checkBox.SetTweaker(tweaker)
        Return checkBox
    End Function

    Public Function CreateBooleanTweakControlEnabled(ByVal tweaker As Interfaces.IBooleanTweaker, ByVal enabled As Boolean) As Control
        Dim checkBox As New CaptionCheckBox()
        checkBox.SetTweaker(tweaker)
        checkBox.SetEnabled(True)
        Return checkBox
    End Function

    Public Function CreateFolderTweakControl(ByVal tweaker As Interfaces.IFolderTweaker) As Control
        ' Tweaker is assigned through an object initializer, right after construction and before
        ' the control is returned.
        Dim folderControl As New FolderPathControl With {.Tweaker = tweaker}
        Return folderControl
    End Function

    Public Function CreateIntervalSelectControl(ByVal selecter As Interfaces.IIntervalSelecter) As Control
        Dim intervalControl As New IntervalSelectControl()
        intervalControl.SetIntervalSelecter(selecter)
        Return intervalControl
    End Function

    Public Function CreateIntervalSelectControlWithHeight(ByVal selecter As Interfaces.IIntervalSelecter, ByVal height As Integer) As Control
        Dim intervalControl As New IntervalSelectControl()
        intervalControl.SetIntervalSelecter(selecter)
        intervalControl.Height = height
        Return intervalControl
    End Function

    Public Function CreateIntervalSelectControlWithSize(ByVal selecter As Interfaces.IIntervalSelecter, ByVal height As Integer, ByVal width As Integer) As Control
        Dim intervalControl As New IntervalSelectControl()
        intervalControl.SetIntervalSelecter(selecter)
        ' Height and width are set after the selecter, so they are the last size this factory
        ' writes to the control.
        intervalControl.Height = height
        intervalControl.Width = width
        Return intervalControl
    End Function

    Public Function CreateProgramsLauncherControl(ByVal launcher As Interfaces.IProgramsLauncher) As Control
        Dim button As New ProgramLauncherButton()
        button.SetLauncher(launcher)
        Return button
    End Function

    Public Function CreateSelectTweakControl(ByVal tweaker As Interfaces.ISelectTweaker) As Control
        Dim selectControl As New SelectTweakerControl()
        selectControl.SetSelectedTweaker(tweaker)
        Return selectControl
    End Function

    Public Function CreateSelectTweakControlWithIndex(ByVal tweaker As Interfaces.ISelectTweaker, ByVal index As Integer) As Control
        Dim selectControl As New SelectTweakerControl()
        selectControl.SetSelectedTweaker(tweaker)
        Return selectControl
    End Function

    Public Function CreateProgramsLauncherControls(ByVal launchers As Interfaces.IProgramsLauncher()) As Control()
        ' VB arrays are declared by upper bound, so Length - 1 gives one slot per launcher: 3
        ' launchers give controls(2), indices 0 to 2, and an empty array gives a zero-length
        ' result.
        Dim controls(launchers.Length - 1) As Control
        For i As Integer = 0 To launchers.Length - 1
            controls(i) = CreateProgramsLauncherControl(launchers(i))
        Next
        Return controls
    End Function

End Module
