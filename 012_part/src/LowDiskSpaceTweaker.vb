Imports Microsoft.Win32

''' <summary>
''' Like its siblings, this class exposes its members only through IBooleanTweaker, since each
''' implementation is Private.
''' </summary>
Public Class LowDiskSpaceTweaker
    Implements Interfaces.IBooleanTweaker

    ''' <summary>
    ''' WinKeyTweaker and RecentSharesTweaker use this same per-user Explorer policies key.
    ''' </summary>
    Private Const strKey As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"
    ''' <summary>
    ''' Sharing the Explorer policies key with other tweakers is safe only because each uses its own
    ''' value name; reusing this name would make two tweaks overwrite each other.
    ''' </summary>
    Private Const strValue As String = "NoLowDiskSpaceChecks"

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2292, "Disable Low Disk Space checks", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            ' Unlike several sibling tweakers, this one supplies description text through the
            ' localizer, with the English sentence passed alongside its id 2293.
            Return Localizator.SG.Get(2293, "Disables low disk space checks and prompts for disk cleanup.", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Reads NoLowDiskSpaceChecks from the current user's hive only.
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, strKey, strValue, 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' Both branches request RegistryValueKind.DWord, so False leaves a stored 0 rather
            ' than removing NoLowDiskSpaceChecks.
            If value = True Then
                RegistryHelper.WriteValue(Registry.CurrentUser, strKey, strValue, 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, strKey, strValue, 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
