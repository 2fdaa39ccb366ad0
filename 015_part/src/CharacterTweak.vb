''' <summary>
''' Models one on/off option keyed by a single character and exposes it through IBooleanTweaker's
''' Name, Description and Value. Name is the bare character, or the character followed by a
''' translated suffix when IsCombined is set. Setting Value first clears the stored flag of every
''' instance in Siblings, then stores the new value. Siblings must therefore be assigned before any
''' write, because the loop over a Nothing array throws.
''' </summary>
Public Class CharacterTweak
    Implements Interfaces.IBooleanTweaker

    Public Siblings() As CharacterTweak
    Public IsCombined As Boolean
    Private _value As Boolean

    Public Symbol As Char
    Public DescriptionText As String

    Public Sub New(ByVal character As Char, ByVal text As String)
        Symbol = character
        DescriptionText = text
    End Sub

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            If IsCombined Then
                Return Symbol & Translations.Tr("I3d", 1833)
            Else
                Return Symbol.ToString
            End If
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return DescriptionText
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return _value
        End Get
        Set(ByVal newValue As Boolean)
            Dim others() = Siblings
            For Each other In others
                other._value = False
            Next
            _value = newValue
        End Set
    End Property

End Class
