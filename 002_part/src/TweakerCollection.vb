Namespace RecentCleaner

    ''' <summary>The drives that show a folder (the virtual disks), one to be chosen.</summary>
    Public Class TweakerCollection
        Implements Interfaces.ISelectTweaker

        Private _items() As CharacterTweak = New CharacterTweak() {}

        ''' <summary>Reads the drives anew.</summary>
        Public Sub Initialize()
            _items = DrivePathHelper.GetAvailableDrives()
            For Each item As CharacterTweak In _items
                item.Siblings = _items
            Next
        End Sub

        Private ReadOnly Property Name() As String Implements Interfaces.ISelectTweaker.Name
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Description() As String Implements Interfaces.ISelectTweaker.Description
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Values() As Interfaces.IBooleanTweaker() Implements Interfaces.ISelectTweaker.Values
            Get
                Return _items
            End Get
        End Property

    End Class

End Namespace
