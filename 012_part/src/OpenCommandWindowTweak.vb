' Exposes an on/off setting for the command-prompt verb that the shell shows on drives and
' folders. The setting lives under HKEY_CLASSES_ROOT in the Drive\shell\cmd and
' Directory\shell\cmd keys. Turning it on deletes the 'Extended' value from both keys, and turning
' it off writes that value back; in the shell, a verb carrying 'Extended' is listed only when
' Shift is held.
Imports Microsoft.Win32

Public Class OpenCommandWindowTweak
    Implements Interfaces.IBooleanTweaker

#Region "Implementation of Interfaces.IBooleanTweaker"
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2301, "Show 'Open Command Window Here'")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The folder key only matters when the drive flag reads as set. If the drive flag
            ' reads unset, the getter reports True no matter what the folder key holds.
            If RegistryHelper.ReadFlag(Registry.ClassesRoot, "Drive\shell\cmd", "Extended", 0, True) Then
                Return Not RegistryHelper.ReadFlag(Registry.ClassesRoot, "Directory\shell\cmd", "Extended", 0, True)
            Else
                Return True
            End If
        End Get

        Set(ByVal value As Boolean)
            ' Both keys are always written together, so after any set the drive and folder keys
            ' agree.
            If value Then
                RegistryHelper.DeleteValue(Registry.ClassesRoot, "Drive\shell\cmd", "Extended")
                RegistryHelper.DeleteValue(Registry.ClassesRoot, "Directory\shell\cmd", "Extended")
            Else
                ' An empty string is enough, because the getter's ReadFlag call with True is what
                ' decides whether this entry counts as set.
                RegistryHelper.WriteValue(Registry.ClassesRoot, "Drive\shell\cmd", "Extended", "", RegistryValueKind.String)
                RegistryHelper.WriteValue(Registry.ClassesRoot, "Directory\shell\cmd", "Extended", "", RegistryValueKind.String)
            End If
        End Set
    End Property
#End Region

End Class
