Imports Microsoft.Win32

''' <summary>
''' The members below are Private, so callers reach Name, Description and Value only through an
''' IBooleanTweaker reference, never through a CalendarTweaker-style class variable.
''' </summary>
Public Class AutoEndAppsTweaker
    Implements Interfaces.IBooleanTweaker

    ''' <summary>
    ''' AutoEndAppsRegistryTweaker uses this same value name but writes it as text. Whichever one
    ''' runs last decides the stored type.
    ''' </summary>
    Private Const strKey As String = "Control Panel\Desktop"
    ''' <summary>
    ''' Both accessors of Value use this name under Control Panel\Desktop in HKEY_CURRENT_USER, so
    ''' renaming it here moves both the read and the write together.
    ''' </summary>
    Private Const strValue As String = "AutoEndTasks"

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2319, "Auto-end non-responding applications", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2320, "Set non-responding user processes to end automatically when" & vbCrLf & "the user either logs off or shuts down Windows.", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Each read goes back to the registry through RegistryHelper.ReadFlag; nothing is
            ' cached, so a change made outside this class shows on the next get.
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, strKey, strValue, 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' True is stored as DWord 1 and False as DWord 0; both branches request
            ' RegistryValueKind.DWord, so only the number differs.
            If value = True Then
                RegistryHelper.WriteValue(Registry.CurrentUser, strKey, strValue, 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, strKey, strValue, 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
