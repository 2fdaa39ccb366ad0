Imports Interfaces

<Collection("RestorableRegistry")>
Public Class PendingChangesTests

    Private Class FlagTweak
        Implements IBooleanTweaker
        Public Stored As Boolean
        Public ReadOnly Property Name As String Implements IBooleanTweaker.Name
            Get
                Return "flag"
            End Get
        End Property
        Public ReadOnly Property Description As String Implements IBooleanTweaker.Description
            Get
                Return ""
            End Get
        End Property
        Public Property Value As Boolean Implements IBooleanTweaker.Value
            Get
                Return Stored
            End Get
            Set(ByVal value As Boolean)
                Stored = value
            End Set
        End Property
    End Class

    <Fact>
    Public Sub TickingATweakWritesItAndRevertUndoesIt()
        RestorableRegistry.Clear()
        Dim tweak As New FlagTweak()
        Dim edit As Control = TweakControlFactory.CreateBooleanTweak(tweak)
        Assert.False(RestorableRegistry.Exist())

        DirectCast(edit, BooleanTweakEdit).Checked = True
        Assert.True(tweak.Stored)
        Assert.True(RestorableRegistry.Exist())

        RestorableRegistry.Revert()
        Assert.False(tweak.Stored)
        Assert.False(DirectCast(edit, BooleanTweakEdit).Checked)
    End Sub

End Class
