' Defines five fixed presets for the visual-effects selector: None, Few, Medium, Many and All
' themes. Each nested class answers the same overridable members of AbstractVisualEffect with
' constants: an eight-byte UserPreferencesMask, eight Boolean switches and a name from SG.Get.
' Switches only accumulate from one preset to the next, so an effect turned on at one level stays
' on at every higher level. The classes hold no state.
Imports Localizator

#Region "Theme tweakers"

Partial Public Class VisualEffectsSelector
    Inherits RegistryBase
    Implements Interfaces.ISelectTweaker

#Region "Tweak classes"

    ''' <summary>
    ''' This is the baseline preset, with every Boolean switch False.
    ''' </summary>
    Private Class NoneOption
        Inherits AbstractVisualEffect

        Protected Overrides ReadOnly Property UserPreferencesMask() As Byte()
            Get
                ' A new array is built on each call, so a caller that modifies the returned mask
                ' cannot change what later calls return.
                Return New Byte() {144, 18, 1, 128, 16, 0, 0, 0}
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewShadow() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property FontSmoothing() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property DragFullWindows() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewAlphaSelect() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewWatermark() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property MinAnimate() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property TaskbarAnimations() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property ThemesEnabled() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property Name() As String
            Get
                Return SG.[Get](1792, "None")
            End Get
        End Property

        ''' <summary>
        ''' Every preset returns Nothing here, so code that shows descriptions must accept a null.
        ''' </summary>
        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Turns on ListviewShadow, FontSmoothing and DragFullWindows while returning the same mask
    ''' bytes as NoneOption, so Few differs from None only in those three switches.
    ''' </summary>
    Private Class FewOption
        Inherits AbstractVisualEffect

        Protected Overrides ReadOnly Property UserPreferencesMask() As Byte()
            Get
                ' This array is identical to NoneOption's, so any change here also makes Few
                ' differ from None in the mask.
                Return New Byte() {144, 18, 1, 128, 16, 0, 0, 0}
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewShadow() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property FontSmoothing() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property DragFullWindows() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewAlphaSelect() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewWatermark() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property MinAnimate() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property TaskbarAnimations() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property ThemesEnabled() As Boolean
            Get
                ' Few still leaves themes off; Medium is the first preset that turns ThemesEnabled
                ' on.
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property Name() As String
            Get
                Return SG.[Get](2386, "Few")
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Medium keeps Few's three switches and adds ThemesEnabled, while ListviewAlphaSelect and
    ''' ListviewWatermark stay off until Many.
    ''' </summary>
    Private Class MediumOption
        Inherits AbstractVisualEffect

        Protected Overrides ReadOnly Property UserPreferencesMask() As Byte()
            Get
                ' This equals Few's mask except for the third byte, which rises from 1 to 3.
                Return New Byte() {144, 18, 3, 128, 16, 0, 0, 0}
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewShadow() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property FontSmoothing() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property DragFullWindows() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewAlphaSelect() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewWatermark() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property MinAnimate() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property TaskbarAnimations() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property ThemesEnabled() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property Name() As String
            Get
                Return SG.[Get](2387, "Medium")
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Many adds ListviewAlphaSelect and ListviewWatermark to Medium. MinAnimate and
    ''' TaskbarAnimations stay off, which is what separates Many from All themes.
    ''' </summary>
    Private Class ManyOption
        Inherits AbstractVisualEffect

        Protected Overrides ReadOnly Property UserPreferencesMask() As Byte()
            Get
                ' Compared with Medium, the second byte goes from 18 to 50 and the third from 3 to
                ' 7.
                Return New Byte() {144, 50, 7, 128, 16, 0, 0, 0}
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewShadow() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property FontSmoothing() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property DragFullWindows() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewAlphaSelect() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewWatermark() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property MinAnimate() As Boolean
            Get
                ' At this level only MinAnimate and TaskbarAnimations remain False, and
                ' AllThemesOption is the only preset that enables them.
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property TaskbarAnimations() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property ThemesEnabled() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property Name() As String
            Get
                Return SG.[Get](2388, "Many")
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' All themes sets every Boolean switch to True, the mirror of NoneOption.
    ''' </summary>
    Private Class AllThemesOption
        Inherits AbstractVisualEffect

        Protected Overrides ReadOnly Property UserPreferencesMask() As Byte()
            Get
                ' Compared with Many, only the second byte changes, from 50 to 62. The first byte
                ' and the last five bytes are the same in all five presets.
                Return New Byte() {144, 62, 7, 128, 16, 0, 0, 0}
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewShadow() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property FontSmoothing() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property DragFullWindows() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewAlphaSelect() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ListviewWatermark() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property MinAnimate() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property TaskbarAnimations() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ThemesEnabled() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property Name() As String
            Get
                Return SG.[Get](2389, "All themes")
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

#End Region

End Class
#End Region
