''' <summary>
''' Toggles a CurrentUser registry setting stored as a DWord, with on written as 1 and off as 0.
''' </summary>
Public Class CurrentUserDwordFlagTweaker
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2353, "")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The read passes 0 and True to the RegistryHelper2.a overload and returns its result
            ' as the flag.
            Return RegistryHelper2.a(Microsoft.Win32.Registry.CurrentUser, "", "", 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' Both branches make the same call with DWord kind and differ only in the number, so
            ' on and off each leave an explicit value.
            If value Then
                RegistryHelper2.a(Microsoft.Win32.Registry.CurrentUser, "", "", 1, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                RegistryHelper2.a(Microsoft.Win32.Registry.CurrentUser, "", "", 0, Microsoft.Win32.RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
