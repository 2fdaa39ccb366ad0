Public Enum SessionAction
    Restart
    ShutDown
    LogOff
End Enum

''' <summary>
''' The registration state of this copy, and the session actions (restart, shut down, log off) that
''' the program asks Windows for.
''' </summary>
Public Module SessionManager

    Private s_isActive As Boolean

    ''' <summary>A registration key entered but not yet confirmed; none is, as no key is accepted.</summary>
    Public ReadOnly PendingValue As String = ""

    ''' <summary>Raised when the registration state changes.</summary>
    Public Event Completed As EventHandler

    Public Property IsActive As Boolean
        Get
            Return s_isActive
        End Get
        Set(ByVal value As Boolean)
            s_isActive = value
            RaiseEvent Completed(Nothing, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Checks a registration name and key. No key is valid in this build: the check is made by the
    ''' vendor's licence service, which this copy cannot reach, so every key is refused.
    ''' </summary>
    Public Function TryProcess(ByVal name As String, ByVal key As String) As Boolean
        Return False
    End Function

    ''' <summary>Asks Windows to restart, shut down or log off.</summary>
    Public Sub Request(ByVal action As SessionAction)
        Dim arguments As String
        Select Case action
            Case SessionAction.Restart
                arguments = "/r /t 0"
            Case SessionAction.ShutDown
                arguments = "/s /t 0"
            Case Else
                arguments = "/l"
        End Select
        Try
            Process.Start("shutdown.exe", arguments)
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

End Module

''' <summary>The trial: the days left, counted from the first run recorded on this machine.</summary>
Public Module License

    Public Const TrialDays As Integer = 30
    Private Const c_firstRun As String = "FirstRun"

    Public Function IsActivated() As Boolean
        Return SessionManager.IsActive
    End Function

    Public Function DaysLeft() As Integer
        Dim firstRun As Date = ComRegistration.GetValue(c_firstRun, Date.MinValue)
        If firstRun = Date.MinValue Then
            firstRun = Date.Now
            ComRegistration.SetValue(c_firstRun, firstRun)
        End If
        Return Math.Max(0, TrialDays - CInt(Math.Floor((Date.Now - firstRun).TotalDays)))
    End Function

    Public Sub AddActivationChangedHandler(ByVal handler As EventHandler)
        AddHandler SessionManager.Completed, handler
    End Sub

End Module
