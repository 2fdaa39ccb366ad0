' Edits the per-user WaitToKillAppTimeout value under Control Panel\Desktop as a millisecond
' interval for a selector bounded by MinVal, MaxVal and Step. The value is stored as a string and
' parsed back to an integer when read.
Imports Microsoft.Win32
Imports Interfaces
Imports Localizator

''' <summary>
''' Specifies how long, in milliseconds, the system waits for user processes to end on logoff or shutdown.
''' </summary>
Public Class WaitToKillAppTimeoutSetting : Implements IIntervalSelecter


#Region "Properties"

    Private ReadOnly Property iname() As String Implements IIntervalSelecter.Name
        Get
            Return SG.Get(2317, "Waiting time to kill applications timeout during shutdown")
        End Get
    End Property

    Private ReadOnly Property iDescription() As String Implements IIntervalSelecter.Description
        Get
            Return SG.Get(2318, "Set how long the system waits for user processes to end on user logoff or Windows shutdown.")
        End Get
    End Property

    Private Property ivalue() As Integer Implements IIntervalSelecter.Value
        Get
            ' 20000 is passed as the fallback value, which equals MaxVal. If the stored text is
            ' not an integer, Convert.ToInt32 throws.
            Return Convert.ToInt32(RegistryHelper.ReadValue(Registry.CurrentUser, "Control Panel\Desktop", "WaitToKillAppTimeout", 20000))
        End Get
        Set(ByVal value As Integer)
            ' Written as REG_SZ text, so 6000 becomes "6000". Nothing is clamped here, so keeping
            ' the value in range is left to the caller.
            RegistryHelper.WriteValue(Registry.CurrentUser, "Control Panel\Desktop", "WaitToKillAppTimeout", value.ToString(), RegistryValueKind.String)
        End Set
    End Property

    ''' <summary>
    ''' With a range of 2000 to 20000 in steps of 2000, the selector offers ten positions: 2000,
    ''' 4000, and so on up to 20000.
    ''' </summary>
    Private ReadOnly Property iMaxVal() As Integer Implements IIntervalSelecter.MaxVal
        Get
            Return 20 * 1000
        End Get
    End Property

    Private ReadOnly Property iMinVal() As Integer Implements IIntervalSelecter.MinVal
        Get
            Return 2 * 1000
        End Get
    End Property

    Private ReadOnly Property iStep() As Integer Implements IIntervalSelecter.Step
        Get
            Return 2 * 1000
        End Get
    End Property

#End Region 'Properties

End Class
