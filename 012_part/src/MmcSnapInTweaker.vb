Imports Microsoft.Win32

''' <summary>
''' The switch is stored as a DWord under HKEY_CURRENT_USER and is reachable only through the
''' IBooleanTweaker interface.
''' </summary>
Public Class MmcSnapInTweaker
    Implements Interfaces.IBooleanTweaker

    ''' <summary>
    ''' This is a per-user policy key, so only the current user is affected.
    ''' </summary>
    Private Const strKeyMMC As String = "Software\Policies\Microsoft\MMC"
    ''' <summary>
    ''' The getter and setter both use this value name under the MMC policies key, so they always
    ''' refer to the same entry.
    ''' </summary>
    Private Const strValueMMC As String = "RestrictToPermittedSnapins"

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2361, "Disable MMC snap-ins", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            ' No description exists for this tweak; Nothing is returned instead.
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, strKeyMMC, strValueMMC, 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' True becomes DWord 1 and False becomes DWord 0; in both cases the value is written,
            ' never deleted.
            If value = True Then
                RegistryHelper.WriteValue(Registry.CurrentUser, strKeyMMC, strValueMMC, 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, strKeyMMC, strValueMMC, 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
