''' <summary>
''' Collects TweakItem entries into the inherited result list and caps how many enqueue calls one
''' instance accepts before it throws a StopException. NextDelay picks the cap once, at 20 plus a
''' random 0 to 24 (so 20 to 44), and keeps it. Each EnqueueEntryWithFooter call counts as an
''' attempt. While the count is under the cap, it builds an item and adds it only when TweakUtil.b
''' returns False; past the cap, it resets the counter and throws. The two registry checks share one
''' lock on the TweakBase type, rethrow StopException, and log any other exception before returning
''' False.
''' </summary>
Public MustInherit Class TweakBase
    Inherits ResultListBase(Of TweakItem)
#Region "Instance namespace"
    ''' <summary>
    ''' Объект для генерации псевдослучайных значений
    ''' </summary>
    Protected ReadOnly RandomGenerator As New Random(Date.Now.Millisecond)

    ''' <summary>
    ''' Zero means no cap has been chosen yet; NextDelay never stores zero because its minimum is
    ''' 20.
    ''' </summary>
    Private _delay As Integer
    ''' <summary>
    ''' Counts every EnqueueEntryWithFooter call since the last reset, whether or not an item was
    ''' added.
    ''' </summary>
    Private _attempt As Integer

#End Region
#Region "Methods definitions namespace"

    Public Function NextDelay() As Integer
        If _delay = 0 Then
            ' Random.Next(25) returns 0 to 24; for example, a draw of 7 gives a cap of 27.
            _delay = 20 + RandomGenerator.Next(25)
        End If
        Return _delay
    End Function

    ''' <summary>
    ''' Проверяет, что раздел реестра существует и пуст
    ''' </summary>
    ''' <param name="r">Родительский ключ реестра</param>
    ''' <param name="sSubPath">Подпуть проверяемого раздела</param>
    Protected Function CheckRegistryKeyEmpty(ByVal r As Microsoft.Win32.RegistryKey, ByVal sSubPath As String) As Boolean
        ' Locking on the shared Type object serializes these checks across all instances and all
        ' subclasses.
        SyncLock GetType(TweakBase)
            Try
                Using newReg As Microsoft.Win32.RegistryKey = r.OpenSubKey(sSubPath, False)
                    If newReg IsNot Nothing Then
                        If newReg.SubKeyCount = 0 Then
                            ' Two or more values make the key non-empty even if one of them is the
                            ' default value.
                            If newReg.ValueCount >= 2 Then Return False
                            ' Passing "" as the fallback makes a missing default value count as
                            ' empty.
                            If Not newReg.GetValue("", "") = "" Then Return False
                            Dim sValueNames As String() = newReg.GetValueNames()
                            Dim i As Integer = 0
                            ' Only unnamed entries are skipped, so a single named value returns
                            ' False; names {""} give True.
                            While i < sValueNames.Length
                                Dim sv As String = sValueNames(i)
                                If sv = "" Then
                                    i += 1
                                    Continue While
                                End If
                                Return False
                            End While
                            Return True
                        End If
                    End If
                End Using
            Catch exc As StopException
                Throw
            Catch exc As Exception
                ErrorLogger.c(exc)
            End Try
            ' Reached when the key is missing, has subkeys, or an exception was logged.
            Return False
        End SyncLock
    End Function

    ''' <summary>
    ''' Проверяет, что раздел реестра существует и не содержит значений
    ''' </summary>
    ''' <param name="r">Родительский ключ реестра</param>
    ''' <param name="sSubPath">Подпуть проверяемого раздела</param>
    Protected Function CheckRegistryKeyExists(ByVal r As Microsoft.Win32.RegistryKey, ByVal sSubPath As String) As Boolean
        SyncLock GetType(TweakBase)
            Try
                Dim newReg As Microsoft.Win32.RegistryKey = r.OpenSubKey(sSubPath, False)
                If newReg Is Nothing Then Return False
                ' Unlike CheckRegistryKeyEmpty, subkeys are not checked, and the default value
                ' must be absent entirely: an empty-string default gives False here.
                If newReg.ValueCount < 2 Then
                    If newReg.GetValue("", Nothing) Is Nothing Then
                        Dim sValueNames As String() = newReg.GetValueNames()
                        Dim i As Integer = 0

                        While i < sValueNames.Length
                            Dim sv As String = sValueNames(i)
                            If sv = "" Then
                                i += 1
                                Continue While
                            End If
                            Return False
                        End While
                        Return True
                    End If
                End If
            Catch exc As StopException
                Throw
            Catch exc As Exception
                ErrorLogger.c(exc)
            End Try
            Return False
        End SyncLock
    End Function

    Protected Sub EnqueueEntry(ByVal sPath As String, ByVal sFileName As String, ByVal sParams As String, ByVal sName As String, ByVal sShadowName As String)
        EnqueueEntryWithFooter(sPath, sFileName, sParams, sName, sShadowName, Nothing)
    End Sub

    Protected Sub EnqueueEntryWithFooter(ByVal sPath As String, ByVal sFileName As String, ByVal sParams As String, ByVal sName As String, ByVal sShadowName As String, ByVal sPDesc As String)
        _attempt += 1
        ' The increment comes before the test, so with a cap of 27, calls 1 to 27 proceed and call
        ' 28 throws.
        If _attempt <= NextDelay() Then
            Dim entry As New TweakItem(sPath, sFileName, sParams, sName, sShadowName, sPDesc)
            ' The entry is marked Queued and added only when TweakUtil.b returns False for this
            ' path and value name.
            If Not TweakUtil.b(sPath, sFileName) Then
                entry.Queued = True
                a(entry)
            End If
            Exit Sub
        End If
        ' The reset comes before the throw and the cap is kept, so after the exception is caught,
        ' the next run allows the same number of calls.
        _attempt = 0
        Dim exc As New StopException
        exc.a(True)
        Throw exc
    End Sub

#End Region
#Region "Methods definitions namespace"

    ''' <summary>
    ''' Protected, so only subclasses can create instances.
    ''' </summary>
    Protected Sub New()
    End Sub

#End Region

End Class
