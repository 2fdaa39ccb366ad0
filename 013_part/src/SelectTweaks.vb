' Five private option classes, nested in the partial SelectTweaks class, each override the
' SelectTweakOption hooks with constant answers: an eight-byte setting array, eight Location
' flags, a label and a Nothing tooltip. No option reads or writes shared state, so each result
' depends only on which class is instantiated. The flags grow in a fixed order: DefaultOption
' returns all False, FirstOption turns on selectable, editable and visible, SecondOption adds
' saved, ThirdOption adds required and locked, and AllOption returns True for every flag.
Imports Interfaces
Imports Localizator

Partial Public Class SelectTweaks
    Inherits TweakBase
    Implements ISelectTweaker

    ''' <summary>
    ''' Returns False for all eight flags and the same byte array as FirstOption, so the two differ
    ''' only in their flags and label.
    ''' </summary>
    Private Class DefaultOption
        Inherits SelectTweakOption

#Region "Common"
        ''' <summary>
        ''' The array literal in a Return statement builds a new array on every call, so a caller
        ''' that modifies the result does not change what later calls return.
        ''' </summary>
        Protected Overrides Function GetSettingBytes() As Byte()
            Return {&H90, &H12, &H1, &H80, &H10, &H0, &H0, &H0}
        End Function
#End Region

#Region "Location"
        ''' <summary>
        ''' Every Location override in this class returns False, matching none of the other four
        ''' options.
        ''' </summary>
        Protected Overrides Function IsSelectable() As Boolean
            Return False
        End Function

        Protected Overrides Function IsEditable() As Boolean
            Return False
        End Function

        Protected Overrides Function IsVisible() As Boolean
            Return False
        End Function

        Protected Overrides Function IsRequired() As Boolean
            Return False
        End Function

        Protected Overrides Function IsLocked() As Boolean
            Return False
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function

        Protected Overrides Function IsSaved() As Boolean
            Return False
        End Function
#End Region

#Region "Common"
        ''' <summary>
        ''' Passes literal text, the id 1792 and an empty argument array; the other options pass
        ''' their own ids 2386 to 2389 the same way.
        ''' </summary>
        Public Overrides Function GetLabel() As String
            Return SG.Tr("Enable in XP EN folders in Shared", 1792, New Object() {})
        End Function

        ''' <summary>
        ''' Every option in this file returns Nothing here rather than an empty string.
        ''' </summary>
        Public Overrides Function GetTooltip() As String
            Return Nothing
        End Function
#End Region
    End Class

    ''' <summary>
    ''' Has the same bytes as DefaultOption but turns on the first three flags: selectable, editable
    ''' and visible.
    ''' </summary>
    Private Class FirstOption
        Inherits SelectTweakOption

#Region "Common"
        Protected Overrides Function GetSettingBytes() As Byte()
            Return {&H90, &H12, &H1, &H80, &H10, &H0, &H0, &H0}
        End Function
#End Region

#Region "Location"
        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsEditable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Required, locked, hidden, read-only and saved all stay False for this option.
        ''' </summary>
        Protected Overrides Function IsRequired() As Boolean
            Return False
        End Function

        Protected Overrides Function IsLocked() As Boolean
            Return False
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' This is the only flag that separates FirstOption from SecondOption; it returns True in
        ''' the three classes below.
        ''' </summary>
        Protected Overrides Function IsSaved() As Boolean
            Return False
        End Function
#End Region

#Region "Common"
        Public Overrides Function GetLabel() As String
            ' The literal text argument is empty here and in SecondOption, unlike the other three
            ' options.
            Return SG.Tr("", 2386, New Object() {})
        End Function

        Public Overrides Function GetTooltip() As String
            Return Nothing
        End Function
#End Region
    End Class

    ''' <summary>
    ''' Has the same flags as FirstOption except IsSaved, and a byte array that differs from
    ''' FirstOption's only in its third byte.
    ''' </summary>
    Private Class SecondOption
        Inherits SelectTweakOption

#Region "Common"
        ''' <summary>
        ''' Compared with FirstOption's array, only the third byte changes, from &amp;H1 to &amp;H3;
        ''' the other seven bytes match.
        ''' </summary>
        Protected Overrides Function GetSettingBytes() As Byte()
            Return {&H90, &H12, &H3, &H80, &H10, &H0, &H0, &H0}
        End Function
#End Region

#Region "Location"
        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsEditable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function

        Protected Overrides Function IsRequired() As Boolean
            Return False
        End Function

        Protected Overrides Function IsLocked() As Boolean
            Return False
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' True here, and in every option below.
        ''' </summary>
        Protected Overrides Function IsSaved() As Boolean
            Return True
        End Function
#End Region

#Region "Common"
        Public Overrides Function GetLabel() As String
            Return SG.Tr("", 2387, New Object() {})
        End Function

        Public Overrides Function GetTooltip() As String
            Return Nothing
        End Function
#End Region
    End Class

    ''' <summary>
    ''' Adds required and locked to SecondOption's flags, while hidden and read-only stay False.
    ''' </summary>
    Private Class ThirdOption
        Inherits SelectTweakOption

#Region "Common"
        ''' <summary>
        ''' Differs from SecondOption's array in the second byte (&amp;H12 to &amp;H32) and the
        ''' third byte (&amp;H3 to &amp;H7).
        ''' </summary>
        Protected Overrides Function GetSettingBytes() As Byte()
            Return {&H90, &H32, &H7, &H80, &H10, &H0, &H0, &H0}
        End Function
#End Region

#Region "Location"
        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsEditable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Required and locked first become True in this class and stay True in AllOption.
        ''' </summary>
        Protected Overrides Function IsRequired() As Boolean
            Return True
        End Function

        Protected Overrides Function IsLocked() As Boolean
            Return True
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function

        Protected Overrides Function IsSaved() As Boolean
            Return True
        End Function
#End Region

#Region "Common"
        Public Overrides Function GetLabel() As String
            Return SG.Tr("Show in XP EN folders in Shared", 2388, New Object() {})
        End Function

        Public Overrides Function GetTooltip() As String
            Return Nothing
        End Function
#End Region
    End Class

    ''' <summary>
    ''' Returns True for every one of the eight flags; it is the only option that does.
    ''' </summary>
    Private Class AllOption
        Inherits SelectTweakOption

#Region "Common"
        ''' <summary>
        ''' Matches ThirdOption's array except for the second byte, which changes from &amp;H32 to
        ''' &amp;H3E.
        ''' </summary>
        Protected Overrides Function GetSettingBytes() As Byte()
            Return {&H90, &H3E, &H7, &H80, &H10, &H0, &H0, &H0}
        End Function
#End Region

#Region "Location"
        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsEditable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function

        Protected Overrides Function IsRequired() As Boolean
            Return True
        End Function

        Protected Overrides Function IsLocked() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Hidden and read-only are True only in this option.
        ''' </summary>
        Protected Overrides Function IsHidden() As Boolean
            Return True
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return True
        End Function

        Protected Overrides Function IsSaved() As Boolean
            Return True
        End Function
#End Region

#Region "Common"
        Public Overrides Function GetLabel() As String
            ' The literal text matches ThirdOption's label with " - 2" appended and is paired with
            ' id 2389.
            Return SG.Tr("Show in XP EN folders in Shared - 2", 2389, New Object() {})
        End Function

        Public Overrides Function GetTooltip() As String
            Return Nothing
        End Function
#End Region
    End Class
End Class
