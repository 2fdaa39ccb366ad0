' Provides registry emptiness checks and a throttled report-sending path for derived reporters.
' Both registry checks lock on the shared type object, so they run one at a time across all
' instances. Unexpected errors are logged and answered with False, while StopScanException passes
' through. SendReport counts calls against RetryDelay and throws StopScanException once the count
' passes it, resetting the count.
Imports Microsoft.Win32

Public MustInherit Class ErrorReporterBase
    Inherits ReportSenderBase(Of ErrorReport)

    Private m_unusedCallCount As Integer
    Private m_unusedCallInterval As Integer
    ''' <summary>
    ''' Seeded from the current millisecond, so the seed is one of 0 to 999.
    ''' </summary>
    Protected m_random As New Random(DateTime.Now.Millisecond)

    Protected Sub New()

    End Sub

    Public ReadOnly Property RetryDelay() As Integer
        Get
            ' An Integer compared with Nothing is compared with 0, so the interval is drawn once,
            ' on first read, in the range 20 to 44; Next returning 7 gives 27.
            If m_unusedCallInterval = Nothing Then
                Me.m_unusedCallInterval = 20 + Me.m_random.Next(25)
            End If
            Return m_unusedCallInterval
        End Get
    End Property


    ''' <summary>
    ''' Returns True only for an existing key with no subkeys whose sole value, if any, is an empty
    ''' default; a missing key answers False.
    ''' </summary>
    Protected Function IsRegistryKeyEmpty(ByVal baseKey As Microsoft.Win32.RegistryKey, ByVal key As String) As Boolean
        SyncLock GetType(ErrorReporterBase)
            Try
                Using rkey As Microsoft.Win32.RegistryKey = baseKey.OpenSubKey(key, False)
                    If rkey IsNot Nothing Then
                        If rkey.SubKeyCount = 0 Then
                            If rkey.ValueCount < 2 Then
                                ' GetValue falls back to "" here, so an absent default value and
                                ' an empty one are treated alike.
                                If rkey.GetValue("", "") = "" Then
                                    Dim names() As String = rkey.GetValueNames
                                    Dim i As Integer
                                    ' With at most one value, any non-empty name means a named
                                    ' value exists.
                                    For i = 0 To names.Length - 1
                                        Dim name As String = names(i)
                                        If name = "" Then
                                            Continue For
                                        Else
                                            Return False
                                        End If
                                    Next
                                    Return True
                                End If
                            End If
                            Return False
                        End If
                    End If
                End Using
            Catch ex As StopScanException
                Throw
            Catch ex As Exception
                ErrorLog.c(ex)
            End Try
            Return False
        End SyncLock
    End Function

    ''' <summary>
    ''' Unlike IsRegistryKeyEmpty, subkeys are ignored and the default must be absent: an
    ''' empty-string default makes GetValue return "" rather than Nothing, giving False.
    ''' </summary>
    Protected Function HasNoValues(ByVal baseKey As Microsoft.Win32.RegistryKey, ByVal key As String) As Boolean
        SyncLock GetType(ErrorReporterBase)
            Try
                Using rkey As Microsoft.Win32.RegistryKey = baseKey.OpenSubKey(key, False)
                    If rkey Is Nothing Then
                        Return False
                    End If
                    If rkey.ValueCount < 2 Then
                        If rkey.GetValue("", Nothing) Is Nothing Then
                            Dim names() As String = rkey.GetValueNames
                            Dim i As Integer
                            For i = 0 To names.Length - 1
                                Dim name As String = names(i)
                                If name = "" Then
                                    Continue For
                                Else
                                    Return False
                                End If
                            Next
                            Return True
                        End If
                    End If
                End Using
            Catch ex As StopScanException
                Throw
            Catch ex As Exception
                ErrorLog.c(ex)
            End Try
            Return False
        End SyncLock
    End Function

    Protected Sub SendReport(ByVal Name As String, ByVal Value As String, ByVal Quality As String, ByVal Description As String, ByVal callUrl As String)
        SendReport(Name, Value, Quality, Description, callUrl, Nothing)
    End Sub

    Protected Sub SendReport(ByVal Name As String, ByVal Value As String, ByVal Quality As String, ByVal Description As String, ByVal callUrl As String, ByVal fileName As String)
        m_unusedCallCount += 1
        ' The count rises before the test, so with RetryDelay 27 the 28th call throws instead of
        ' reporting, and counting restarts from zero.
        If m_unusedCallCount > RetryDelay Then
            m_unusedCallCount = 0
            Dim stopException As New StopScanException
            stopException.a(True)
            Throw stopException
        End If
        Dim virus As New ErrorReport(Name, Value, Quality, Description, callUrl, fileName)
        ' A True answer drops the report before ao is set or a is called.
        If ReportFilter.b(Name, Value) Then
            Return
        End If
        virus.ao = True
        Me.a(virus)
    End Sub


End Class
