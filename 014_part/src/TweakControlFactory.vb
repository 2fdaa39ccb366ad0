' Builds one editor control per tweaker or launcher interface. Each function creates the control,
' hands it the interface object, and returns it typed as Control so callers can place it in any
' container. CreateLauncherButtons maps a launcher array onto a button array of the same length
' and order.
Imports Interfaces

Public Module TweakControlFactory

#Region "Default fixed controls"

    Public Function CreateBooleanTweak(ByVal tweaker As Interfaces.IBooleanTweaker) As System.Windows.Forms.Control
        Dim itemFromHere As New BooleanTweakEdit()
        itemFromHere.Tweak = tweaker

        Return itemFromHere
    End Function

    Public Function CreateBooleanTweakChecked(ByVal tweaker As Interfaces.IBooleanTweaker, ByVal update As Boolean) As System.Windows.Forms.Control
        Dim itemFromHere As New BooleanTweakEdit()
        itemFromHere.Tweak = tweaker
        ' This is the only difference from CreateBooleanTweak.
        itemFromHere.DontProcessContainer = True

        Return itemFromHere
    End Function

    Public Function CreateFolderTweak(ByVal tweaker As Interfaces.IFolderTweaker) As System.Windows.Forms.Control
        Dim itemFromHere As New FolderSettingControl()
        itemFromHere.Tweaker = tweaker

        Return itemFromHere
    End Function

    Public Function CreateIntervalTweak(ByVal intervalSelecter As Interfaces.IIntervalSelecter, ByVal Height As Integer) As System.Windows.Forms.Control
        Dim itemFromHere As New IntervalTweakEdit()
        ' The selecter is applied first and the caller's height afterwards.
        itemFromHere.setIntervalSelecter(intervalSelecter)
        itemFromHere.Height = Height
        Return itemFromHere
    End Function

    Public Function CreateLauncherButton(ByVal IProgramsLauncher As Interfaces.IProgramsLauncher) As System.Windows.Forms.Control
        Dim itemFromHere As New ProgramsLauncherButton()
        itemFromHere.Launcher = IProgramsLauncher

        Return itemFromHere
    End Function

    Public Function CreateSelectTweak(ByVal tweaker As Interfaces.ISelectTweaker) As System.Windows.Forms.Control
        Dim radioButtonTweaker As New SelectTweakerPanel()
        radioButtonTweaker.LoadTweaker = tweaker

        Return radioButtonTweaker
    End Function

    Public Function CreateLauncherButtons(ByVal IProgramsLauncher() As Interfaces.IProgramsLauncher) As System.Windows.Forms.Control()
        ' VB array bounds give the upper index, so Length - 1 yields exactly Length slots. An
        ' empty input gives an empty result, and Nothing throws a NullReferenceException.
        Dim programsLauncherControls(IProgramsLauncher.Length - 1) As System.Windows.Forms.Control
        For i As Integer = 0 To IProgramsLauncher.Length - 1
            programsLauncherControls(i) = CreateLauncherButton(IProgramsLauncher(i))
        Next
        Return programsLauncherControls
    End Function

#End Region

End Module
