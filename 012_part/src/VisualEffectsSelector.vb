' Groups several visual-effect presets into one select-style tweak whose Values are boolean
' options. Each shared Get/Set helper reads or writes one current-user appearance setting: a DWORD
' flag under Explorer\Advanced, a string under Control Panel\Desktop, or the Themes service
' startup type. The nested AbstractVisualEffect uses these helpers to compare and apply a whole
' preset. Every registry-backed helper sets the shared RootKey first, because the DwordValues and
' StringValues calls read it. A preset reports as selected only when all of its compared settings
' match the live ones.
Imports Microsoft.Win32

Partial Public Class VisualEffectsSelector
    Inherits RegistryBase
    Implements Interfaces.ISelectTweaker

    ''' <summary>
    ''' The order here is the order of the options that Values returns. The array is created once
    ''' per selector instance.
    ''' </summary>
    Private _tweakers As Interfaces.IBooleanTweaker() = New Interfaces.IBooleanTweaker() {
        New NoneOption(),
        New FewOption(),
        New MediumOption(),
        New ManyOption(),
        New AllThemesOption()
    }

    ''' <summary>
    ''' Writes the mask bytes verbatim to the current user's desktop key, creating the key if it is
    ''' absent. Unlike the other helpers, it bypasses RootKey.
    ''' </summary>
    Public Shared Sub SetUserPreferencesMask(ByVal mask As Byte())
        Registry.CurrentUser.CreateSubKey("Control Panel\Desktop").SetValue("UserPreferencesMask", mask, RegistryValueKind.Binary)
    End Sub

    Public Shared Function GetListviewShadow() As Boolean
        RootKey = Registry.CurrentUser
        Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "ListviewShadow")
    End Function

    Public Shared Sub SetListviewShadow(ByVal value As Boolean)
        RootKey = Registry.CurrentUser
        DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "ListviewShadow", value)
    End Sub

    Public Shared Function GetDragFullWindows() As Boolean
        RootKey = Registry.CurrentUser
        ' Reads as on only when the string equals "1". Any other content, for example "0", reads
        ' as off.
        Return StringValues.ReadStringMatches("Control Panel\Desktop", "DragFullWindows", "1")
    End Function

    Public Shared Sub SetDragFullWindows(ByVal value As Boolean)
        RootKey = Registry.CurrentUser
        StringValues.WriteStringValue("Control Panel\Desktop", "DragFullWindows", "1", value)
    End Sub

    Public Shared Function GetFontSmoothing() As Boolean
        RootKey = Registry.CurrentUser
        ' Font smoothing is on only when the string equals "2", not "1" as with the other string
        ' settings.
        Return StringValues.ReadStringMatches("Control Panel\Desktop", "FontSmoothing", "2")
    End Function

    Public Shared Sub SetFontSmoothing(ByVal value As Boolean)
        RootKey = Registry.CurrentUser
        StringValues.WriteStringValue("Control Panel\Desktop", "FontSmoothing", "2", value)
    End Sub

    Public Shared Function GetListviewAlphaSelect() As Boolean
        RootKey = Registry.CurrentUser
        Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "ListviewAlphaSelect")
    End Function

    Public Shared Sub SetListviewAlphaSelect(ByVal value As Boolean)
        RootKey = Registry.CurrentUser
        DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "ListviewAlphaSelect", value)
    End Sub

    Public Shared Function GetListviewWatermark() As Boolean
        RootKey = Registry.CurrentUser
        Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "ListviewWatermark")
    End Function

    Public Shared Sub SetListviewWatermark(ByVal value As Boolean)
        RootKey = Registry.CurrentUser
        DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "ListviewWatermark", value)
    End Sub

    Public Shared Function GetMinAnimate() As Boolean
        RootKey = Registry.CurrentUser
        ' MinAnimate lives under WindowMetrics, a subkey of the desktop key that the other string
        ' settings use.
        Return StringValues.ReadStringMatches("Control Panel\Desktop\WindowMetrics", "MinAnimate", "1")
    End Function

    Public Shared Sub SetMinAnimate(ByVal value As Boolean)
        RootKey = Registry.CurrentUser
        StringValues.WriteStringValue("Control Panel\Desktop\WindowMetrics", "MinAnimate", "1", value)
    End Sub

    Public Shared Function GetTaskbarAnimations() As Boolean
        RootKey = Registry.CurrentUser
        Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "TaskbarAnimations")
    End Function

    Public Shared Sub SetTaskbarAnimations(ByVal value As Boolean)
        RootKey = Registry.CurrentUser
        DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "TaskbarAnimations", value)
    End Sub

    Public Shared Function GetThemesEnabled() As Boolean
        Dim visualstyles As New ServiceStartupController("Themes")
        ' Any startup type string other than "Disabled" counts as enabled.
        Return visualstyles.StartupType <> "Disabled"
    End Function

    Public Shared Sub SetThemesEnabled(ByVal value As Boolean)
        Dim visualstyles As New ServiceStartupController("Themes")
        ' True sets the service to Automatic and returns early; False sets it to Disabled. Each
        ' call creates a fresh controller.
        If value = True Then
            visualstyles.StartupType = "Automatic"
            Exit Sub
        End If
        visualstyles.StartupType = "Disabled"
    End Sub

    Private ReadOnly Property Name() As String Implements Interfaces.ISelectTweaker.Name
        Get
            Return Localizator.SG.Get(2575, "Visual Effects", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.ISelectTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Returns the same array instance on every call, so callers share the option objects rather
    ''' than getting copies.
    ''' </summary>
    Private ReadOnly Property Values() As Interfaces.IBooleanTweaker() Implements Interfaces.ISelectTweaker.Values
        Get
            Return _tweakers
        End Get
    End Property

    ''' <summary>
    ''' Base for each preset. A subclass supplies the target values, and Value either compares them
    ''' with the live settings or applies them through the selector's shared helpers.
    ''' </summary>
    Private MustInherit Class AbstractVisualEffect
        Implements Interfaces.IBooleanTweaker

        ''' <summary>
        ''' Written only when the preset is applied. The getter never reads it back, so Value
        ''' ignores any difference in the mask.
        ''' </summary>
        Protected MustOverride ReadOnly Property UserPreferencesMask() As Byte()

        Protected MustOverride ReadOnly Property ListviewShadow() As Boolean

        Protected MustOverride ReadOnly Property FontSmoothing() As Boolean

        Protected MustOverride ReadOnly Property DragFullWindows() As Boolean

        Protected MustOverride ReadOnly Property ListviewAlphaSelect() As Boolean

        Protected MustOverride ReadOnly Property ListviewWatermark() As Boolean

        Protected MustOverride ReadOnly Property MinAnimate() As Boolean

        Protected MustOverride ReadOnly Property TaskbarAnimations() As Boolean

        Protected MustOverride ReadOnly Property ThemesEnabled() As Boolean

        Public MustOverride ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name

        Public MustOverride ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description

        Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
            Get
                ' Settings are compared in a fixed order, and the first mismatch returns False
                ' without reading the rest.
                If GetListviewShadow() <> ListviewShadow Then
                    Return False
                End If
                If GetFontSmoothing() <> FontSmoothing Then
                    Return False
                End If
                If GetDragFullWindows() <> DragFullWindows Then
                    Return False
                End If
                If GetListviewAlphaSelect() <> ListviewAlphaSelect Then
                    Return False
                End If
                If GetListviewWatermark() <> ListviewWatermark Then
                    Return False
                End If
                If GetMinAnimate() <> MinAnimate Then
                    Return False
                End If
                If GetTaskbarAnimations() <> TaskbarAnimations Then
                    Return False
                End If
                ' The Themes service startup type is checked last, only after all the registry
                ' flags match.
                Return GetThemesEnabled() = ThemesEnabled
            End Get
            Set(ByVal value As Boolean)
                ' Setting False does nothing, so a preset is left by applying another one. The
                ' mask is written first and the Themes service change comes last.
                If value Then
                    SetUserPreferencesMask(UserPreferencesMask)
                    SetListviewShadow(ListviewShadow)
                    SetFontSmoothing(FontSmoothing)
                    SetDragFullWindows(DragFullWindows)
                    SetListviewAlphaSelect(ListviewAlphaSelect)
                    SetListviewWatermark(ListviewWatermark)
                    SetMinAnimate(MinAnimate)
                    SetTaskbarAnimations(TaskbarAnimations)
                    SetThemesEnabled(ThemesEnabled)
                End If
            End Set
        End Property
    End Class
End Class
