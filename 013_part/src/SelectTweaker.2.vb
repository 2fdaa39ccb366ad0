' Defines five fixed option presets for SelectTweaker, each a private subclass of SelectOptionBase
' that answers the base class's hooks with constants: an eight-byte flag array, eight Boolean
' traits, a localized display name and a null description. Nothing is computed or stored, so a
' preset's behaviour depends only on which class is instantiated. Read in order, the presets form
' a ladder: each one's set of True traits contains the previous one's, from all False in
' DisabledSelectPreset to all True in FullSelectPreset.
Partial Public Class SelectTweaker
    Inherits TweakBase
    Implements Interfaces.ISelectTweaker

    ''' <summary>
    ''' Bottom rung of the ladder: every trait below returns False.
    ''' </summary>
    Private Class DisabledSelectPreset
        Inherits SelectOptionBase

        ''' <summary>
        ''' Each call builds a new array, so a caller that alters the returned bytes does not change
        ''' what later calls return. This array is byte-for-byte identical to EnabledSelectPreset's,
        ''' so only the Boolean traits and the display name distinguish the two presets.
        ''' </summary>
        Protected Overrides Function GetFlagBytes() As Byte()
            Return New Byte() {&H90, &H12, &H1, &H80, &H10, &H0, _
                               &H0, &H0}
        End Function

        ''' <summary>
        ''' Because even visibility is False, this preset differs from EnabledSelectPreset in its
        ''' visible, editable and selectable answers, not in its flags.
        ''' </summary>
        Protected Overrides Function IsVisible() As Boolean
            Return False
        End Function

        Protected Overrides Function IsEditable() As Boolean
            Return False
        End Function

        Protected Overrides Function IsSelectable() As Boolean
            Return False
        End Function

        Protected Overrides Function IsMultiSelect() As Boolean
            Return False
        End Function

        Protected Overrides Function IsCollapsible() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        Protected Overrides Function IsDefault() As Boolean
            Return False
        End Function

        Public Overrides Function GetDisplayName() As String
            Return Localizator.SG.Tr("All cores", 1792, New Object() {})
        End Function

        ''' <summary>
        ''' All five presets return vbNullString here, which in Visual Basic is Nothing, so no
        ''' preset supplies description text.
        ''' </summary>
        Public Overrides Function GetDescription() As String
            Return vbNullString
        End Function

    End Class

    ''' <summary>
    ''' Turns on exactly three traits (visible, editable and selectable) and leaves every other
    ''' trait False.
    ''' </summary>
    Private Class EnabledSelectPreset
        Inherits SelectOptionBase

        ''' <summary>
        ''' Shares its flag bytes with DisabledSelectPreset, so swapping between these two presets
        ''' leaves the flag data unchanged.
        ''' </summary>
        Protected Overrides Function GetFlagBytes() As Byte()
            Return New Byte() {&H90, &H12, &H1, &H80, &H10, &H0, _
                               &H0, &H0}
        End Function

        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function

        Protected Overrides Function IsEditable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsMultiSelect() As Boolean
            Return False
        End Function

        Protected Overrides Function IsCollapsible() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Not a default, unlike every later rung. This is the only trait separating this preset
        ''' from ExtendedSelectPreset apart from the flags and the name.
        ''' </summary>
        Protected Overrides Function IsDefault() As Boolean
            Return False
        End Function

        Public Overrides Function GetDisplayName() As String
            Return Localizator.SG.Tr("Each core", 2386, New Object() {})
        End Function

        Public Overrides Function GetDescription() As String
            Return vbNullString
        End Function
    End Class

    ''' <summary>
    ''' Same traits as EnabledSelectPreset plus IsDefault, so four of the eight Booleans are True.
    ''' </summary>
    Private Class ExtendedSelectPreset
        Inherits SelectOptionBase

        ''' <summary>
        ''' Differs from the previous two arrays only in the third byte, &amp;H3 instead of &amp;H1.
        ''' All other positions match.
        ''' </summary>
        Protected Overrides Function GetFlagBytes() As Byte()
            Return New Byte() {&H90, &H12, &H3, &H80, &H10, &H0, _
                               &H0, &H0}
        End Function

        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function

        Protected Overrides Function IsEditable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsMultiSelect() As Boolean
            Return False
        End Function

        Protected Overrides Function IsCollapsible() As Boolean
            Return False
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' From this preset upward every class answers True here, so more than one preset reports
        ''' itself as a default.
        ''' </summary>
        Protected Overrides Function IsDefault() As Boolean
            Return True
        End Function

        Public Overrides Function GetDisplayName() As String
            Return Localizator.SG.Tr("FSB control for both CPU and RAM", 2387, New Object() {})
        End Function

        Public Overrides Function GetDescription() As String
            Return vbNullString
        End Function
    End Class

    ''' <summary>
    ''' Adds multi-select and collapsible to ExtendedSelectPreset's traits, giving six True answers,
    ''' with read-only and hidden still False.
    ''' </summary>
    Private Class AdvancedSelectPreset
        Inherits SelectOptionBase

        ''' <summary>
        ''' Compared with ExtendedSelectPreset, the second byte becomes &amp;H32 and the third
        ''' &amp;H7. The first byte and the last five stay as in every other preset.
        ''' </summary>
        Protected Overrides Function GetFlagBytes() As Byte()
            Return New Byte() {&H90, &H32, &H7, &H80, &H10, &H0, _
                               &H0, &H0}
        End Function

        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function

        Protected Overrides Function IsEditable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' First rung where IsMultiSelect and IsCollapsible turn True, and they stay True in
        ''' FullSelectPreset.
        ''' </summary>
        Protected Overrides Function IsMultiSelect() As Boolean
            Return True
        End Function

        Protected Overrides Function IsCollapsible() As Boolean
            Return True
        End Function

        Protected Overrides Function IsReadOnly() As Boolean
            Return False
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return False
        End Function

        Protected Overrides Function IsDefault() As Boolean
            Return True
        End Function

        Public Overrides Function GetDisplayName() As String
            Return Localizator.SG.Tr("CPU and Memory voltage control", 2388, New Object() {})
        End Function

        Public Overrides Function GetDescription() As String
            Return vbNullString
        End Function
    End Class

    ''' <summary>
    ''' Top rung: all eight traits return True, including read-only and hidden, which no other
    ''' preset turns on.
    ''' </summary>
    Private Class FullSelectPreset
        Inherits SelectOptionBase

        ''' <summary>
        ''' Keeps AdvancedSelectPreset's third byte &amp;H7 but uses &amp;H3E in the second
        ''' position, the only byte that differs between these two arrays.
        ''' </summary>
        Protected Overrides Function GetFlagBytes() As Byte()
            Return New Byte() {&H90, &H3E, &H7, &H80, &H10, &H0, _
                               &H0, &H0}
        End Function

        Protected Overrides Function IsVisible() As Boolean
            Return True
        End Function

        Protected Overrides Function IsEditable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsSelectable() As Boolean
            Return True
        End Function

        Protected Overrides Function IsMultiSelect() As Boolean
            Return True
        End Function

        Protected Overrides Function IsCollapsible() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Returns True here and in IsHidden while IsVisible and IsEditable also return True. The
        ''' presets do not keep these traits mutually exclusive.
        ''' </summary>
        Protected Overrides Function IsReadOnly() As Boolean
            Return True
        End Function

        Protected Overrides Function IsHidden() As Boolean
            Return True
        End Function

        Protected Overrides Function IsDefault() As Boolean
            Return True
        End Function

        Public Overrides Function GetDisplayName() As String
            Return Localizator.SG.Tr("Expert mode", 2389, New Object() {})
        End Function

        Public Overrides Function GetDescription() As String
            Return vbNullString
        End Function

    End Class

End Class
