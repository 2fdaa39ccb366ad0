' Declares five private option types nested in SelectOptionTweaker, each deriving from OptionBase
' and answering every overridden query with a constant. Their flags form a ladder: NoneOption
' reports all eight flags False, FirstOption turns on selectable, visible and enabled,
' SecondOption also reports persistent, ThirdOption adds multi-select and required, and FullOption
' reports all eight True. Each option also gives an eight-byte signature and a label made from an
' English text and a numeric id, and each returns Nothing as its tooltip. None of them holds
' fields, so repeated calls return the same values.
Imports Localizator

Partial Public Class SelectOptionTweaker
    Inherits TweakBase
    Implements Interfaces.ISelectTweaker

#Region "Type - Readonly"
    ''' <summary>
    ''' Bottom of the ladder: every Boolean query returns False, so this option is neither
    ''' selectable, visible nor enabled, and it only contributes its signature and label.
    ''' </summary>
    Private Class NoneOption
        Inherits OptionBase
        ''' <summary>
        ''' A new array is built on each call, so a caller that changes the returned bytes does not
        ''' affect later calls; this array matches FirstOption's byte for byte.
        ''' </summary>
        Protected Overrides Function Signature() As Byte()
            Return (New Byte() {&H90, &H12, &H1, &H80, &H10, &H0, &H0, &H0})
        End Function
        Protected Overrides Function IsSelectable() As Boolean
            Return False
        End Function
        Protected Overrides Function IsVisible() As Boolean
            Return False
        End Function
        Protected Overrides Function IsEnabled() As Boolean
            Return False
        End Function
        Protected Overrides Function IsMultiSelect() As Boolean
            Return False
        End Function
        Protected Overrides Function IsRequired() As Boolean
            Return False
        End Function
        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function
        Protected Overrides Function IsDefault() As Boolean
            Return False
        End Function
        Protected Overrides Function IsPersistent() As Boolean
            Return False
        End Function
        Public Overrides Function GetLabel() As String
            ' The label comes from SG.Tr with an English text, the id &H700 and an empty argument
            ' array; the other options follow the same pattern with ids &H952 to &H955.
            Return SG.Tr("ReadOnly", &H700, New Object() {})
        End Function
        Public Overrides Function GetTooltip() As String
            Return Nothing
        End Function
    End Class
    ''' <summary>
    ''' First selectable step: selectable, visible and enabled return True, while multi-select,
    ''' required, read-only, default and persistent stay False.
    ''' </summary>
    Private Class FirstOption
        Inherits OptionBase
        ''' <summary>
        ''' Same eight bytes as NoneOption, so the signature alone does not tell these two options
        ''' apart; their flags and labels differ.
        ''' </summary>
        Protected Overrides Function Signature() As Byte()
            Return (New Byte() {&H90, &H12, &H1, &H80, &H10, &H0, &H0, &H0})
        End Function
        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function
        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function
        Protected Overrides Function IsEnabled() As Boolean
            Return True
        End Function
        Protected Overrides Function IsMultiSelect() As Boolean
            Return False
        End Function
        Protected Overrides Function IsRequired() As Boolean
            Return False
        End Function
        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function
        Protected Overrides Function IsDefault() As Boolean
            Return False
        End Function
        Protected Overrides Function IsPersistent() As Boolean
            Return False
        End Function
        Public Overrides Function GetLabel() As String
            Return SG.Tr("PTL writers of RO directories", &H952, New Object() {})
        End Function
        Public Overrides Function GetTooltip() As String
            Return Nothing
        End Function
    End Class
    ''' <summary>
    ''' Same flags as FirstOption except that IsPersistent returns True.
    ''' </summary>
    Private Class SecondOption
        Inherits OptionBase
        Protected Overrides Function Signature() As Byte()
            ' Differs from FirstOption's signature only in the third byte, &H3 instead of &H1.
            Return (New Byte() {&H90, &H12, &H3, &H80, &H10, &H0, &H0, &H0})
        End Function
        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function
        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function
        Protected Overrides Function IsEnabled() As Boolean
            Return True
        End Function
        Protected Overrides Function IsMultiSelect() As Boolean
            Return False
        End Function
        Protected Overrides Function IsRequired() As Boolean
            Return False
        End Function
        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function
        Protected Overrides Function IsDefault() As Boolean
            Return False
        End Function
        Protected Overrides Function IsPersistent() As Boolean
            Return True
        End Function
        Public Overrides Function GetLabel() As String
            Return SG.Tr("RO for non-admin. PTL writing of RW paths for non-admin.", &H953, New Object() {})
        End Function
        Public Overrides Function GetTooltip() As String
            Return Nothing
        End Function
    End Class
    ''' <summary>
    ''' Builds on SecondOption by also returning True from IsMultiSelect and IsRequired, while
    ''' read-only and default stay False.
    ''' </summary>
    Private Class ThirdOption
        Inherits OptionBase
        Protected Overrides Function Signature() As Byte()
            ' Differs from SecondOption's signature in the second byte (&H32 against &H12) and the
            ' third byte (&H7 against &H3).
            Return (New Byte() {&H90, &H32, &H7, &H80, &H10, &H0, &H0, &H0})
        End Function
        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function
        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function
        Protected Overrides Function IsEnabled() As Boolean
            Return True
        End Function
        Protected Overrides Function IsMultiSelect() As Boolean
            Return True
        End Function
        Protected Overrides Function IsRequired() As Boolean
            Return True
        End Function
        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function
        Protected Overrides Function IsDefault() As Boolean
            Return False
        End Function
        Protected Overrides Function IsPersistent() As Boolean
            Return True
        End Function
        Public Overrides Function GetLabel() As String
            Return SG.Tr("USE TO PREVENT ""portable disk A viruses"". PTL admins for RO and RW paths.", &H954, New Object() {})
        End Function
        Public Overrides Function GetTooltip() As String
            Return Nothing
        End Function
    End Class
    ''' <summary>
    ''' Top of the ladder: all eight Boolean queries return True, making this the only option here
    ''' that reports itself as default or read-only.
    ''' </summary>
    Private Class FullOption
        Inherits OptionBase
        Protected Overrides Function Signature() As Byte()
            ' Shares its third byte &H7 with ThirdOption; the second byte &H3E is the only place
            ' where the two signatures differ.
            Return (New Byte() {&H90, &H3E, &H7, &H80, &H10, &H0, &H0, &H0})
        End Function
        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function
        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function
        Protected Overrides Function IsEnabled() As Boolean
            Return True
        End Function
        Protected Overrides Function IsMultiSelect() As Boolean
            Return True
        End Function
        Protected Overrides Function IsRequired() As Boolean
            Return True
        End Function
        Protected Overrides Function IsReadOnly() As Boolean
            Return True
        End Function
        Protected Overrides Function IsDefault() As Boolean
            Return True
        End Function
        Protected Overrides Function IsPersistent() As Boolean
            Return True
        End Function
        Public Overrides Function GetLabel() As String
            ' The doubled quotes in ThirdOption's label show how a literal quote is written inside
            ' these texts; this label has none.
            Return SG.Tr("ReadOnly PTL. Manually disable HA and MC to be fully safe!", &H955, New Object() {})
        End Function
        ''' <summary>
        ''' Like the other four options, this one gives no tooltip and returns Nothing, so any code
        ''' that reads it has to allow for a missing value.
        ''' </summary>
        Public Overrides Function GetTooltip() As String
            Return Nothing
        End Function
    End Class
#End Region
End Class
