' Serves as the base for scanners that produce RegistryTweak results. Derived classes inspect keys
' with CanDeleteKey or HasNoValues and report findings through QueueTweak, which adds them via the
' inherited AddNew. Both inspection helpers lock on the TweakBase type, so registry checks from
' all instances run one at a time. QueueTweak also counts its calls, and once the count passes a
' randomly chosen limit it throws an AbortSignal marked as closing, which ends the scan.
Imports Microsoft.Win32

Public MustInherit Class TweakBase
    Inherits CleanerBase(Of RegistryTweak)

    Dim _rnd As New Random(DateTime.Now.Millisecond)
    Dim _delay As Integer
    Dim _attempts As Integer

    ''' <summary>
    ''' Chosen once per instance on first read. Random.Next(25) returns 0 to 24, so the limit is 20
    ''' to 44, and it stays fixed after that.
    ''' </summary>
    Public ReadOnly Property NextDelay() As Integer
        Get
            If _delay = 0 Then
                _delay = 20 + _rnd.Next(25)
            End If
            Return _delay
        End Get
    End Property

    ''' <summary>
    ''' Returns True only for an existing key with no subkeys, no named values and an empty or
    ''' missing default value. A missing key, a disallowed value, or any error other than
    ''' AbortSignal gives False.
    ''' </summary>
    Protected Function CanDeleteKey(root As RegistryKey, subKey As String) As Boolean
        Dim ev As String
        Dim names() As String, ind As Integer
        SyncLock GetType(TweakBase)
            Try
                Using _key As RegistryKey = root.OpenSubKey(subKey, False)
                    If Not _key Is Nothing Then
                        ' Two or more values always include a named one, so the name loop is
                        ' skipped.
                        If _key.ValueCount >= 2 Then Return False
                        If _key.SubKeyCount <> 0 Then Return False
                        If _key.GetValue("", "") = "" Then
                            names = _key.GetValueNames
                            ind = 0
                            ' Skips the unnamed default entry; the first named value found makes
                            ' the key non-empty.
                            While True
                                If ind >= names.Length Then Exit While
                                ev = names(ind)
                                If ev = "" Then
                                    ind += 1
                                    Continue While
                                End If
                                Return False
                            End While
                            Return True
                        End If
                    End If
                End Using
            Catch ex As AbortSignal
                Throw
            Catch ex As Exception
                ErrorLogger.Log(ex)
            End Try
            Return False
        End SyncLock
    End Function

    ''' <summary>
    ''' Unlike CanDeleteKey, this allows subkeys and requires the default value to be absent, not
    ''' merely empty. The key is closed in Finally on every path.
    ''' </summary>
    Protected Function HasNoValues(root As RegistryKey, subKey As String) As Boolean
        Dim ev As String
        Dim _key As RegistryKey = Nothing, names() As String, ind As Integer
        SyncLock GetType(TweakBase)
            Try
                _key = root.OpenSubKey(subKey, False)
                If Not _key Is Nothing Then
                    If _key.ValueCount >= 2 Then Return False
                    If _key.GetValue("", Nothing) Is Nothing Then
                        names = _key.GetValueNames
                        ind = 0
                        While True
                            If ind >= names.Length Then Exit While
                            ev = names(ind)
                            If ev = "" Then
                                ind += 1
                                Continue While
                            End If
                            Return False
                        End While
                        Return True
                    End If
                End If
            Catch ex As AbortSignal
                Throw
            Catch ex As Exception
                ErrorLogger.Log(ex)
            Finally
                If Not _key Is Nothing Then _key.Close()
            End Try
            Return False
        End SyncLock
    End Function

    Protected Sub QueueTweak(u As String, sKeyName As String, sValueName As String, sValueData As String, sHiveDescription As String)
        QueueTweak(u, sKeyName, sValueName, sValueData, sHiveDescription, Nothing)
    End Sub
    Protected Sub QueueTweak(u As String, sKeyName As String, sValueName As String, sValueData As String, sHiveDescription As String, sAdditionalDesc As String)
        Dim _regVal As RegistryTweak, ex As AbortSignal
        _attempts += 1
        ' If NextDelay is 30, the 31st call resets the counter and throws.
        If _attempts > NextDelay Then
            _attempts = 0
            ex = New AbortSignal
            ex.SetClosing(True)
            Throw ex
        End If
        ' The counter has already risen even when the key is then ignored, so ignored entries
        ' still count toward the limit.
        _regVal = New RegistryTweak(u, sKeyName, sValueName, sValueData, sHiveDescription, sAdditionalDesc)
        If RegistryHelper.IsIgnored(u, sKeyName) Then Return
        _regVal.IsQueued = True : AddNew(_regVal)
    End Sub
End Class
