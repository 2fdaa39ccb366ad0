' Maps the Start DWORD of TabletInputService in HKLM to an on/off tweak. Turning it on writes 4,
' and turning it off writes 2. The key path is repeated as a literal in the getter and in both
' setter branches, so a change to it must be made in all three places.
Imports Microsoft.Win32

Public Class TabletInputTweaker
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2340, "Disable Tablet PC Input service", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2341, "Disable Tablet PC Input service to lower memory consumption", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Only a stored 4 reads as on. A 2, the fallback 0, or any other number reads as off.
            Select Case Convert.ToInt32(RegistryHelper.ReadValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\TabletInputService", "Start", 0))
                Case 4
                    Return True
                Case 2
                    Return False
            End Select
            Return False
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\TabletInputService", "Start", 4, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\TabletInputService", "Start", 2, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
