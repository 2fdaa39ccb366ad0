' Base for registry scanners that collect ProfileEntry results. HasNamedValue and HasDefaultValue
' test a subkey's contents. Notify adds an entry unless its Root and Section pair is in
' ExclusionStore, and throws a RetryableException once a per-instance limit from NextDelay is
' passed. Both probes let that exception type through, log any other, and share one lock on the
' class type.
Imports Microsoft.Win32

Partial Public MustInherit Class RegistryProbeBase : Inherits EntryStore(Of ProfileEntry)

  '''<summary>
  '''Возвращает текущий уровень сканера, ограничивающий количество добавляемых значений.
  '''</summary>
  Public ReadOnly Property NextDelay As Integer
    Get
      ' g is set once, to 20 + Next(25), which gives 20 to 44, and kept afterwards; since the
      ' minimum is 20, the loop body runs at most once.
      While g = 0
        g = 20 + e.Next(25)
      End While
      Return g
    End Get
  End Property


  Protected Function HasNamedValue(ByVal A_0 As RegistryKey, ByVal A_1 As String) As Boolean
    ' The lock is on the type object, so probes from all instances run one at a time.
    SyncLock GetType(RegistryProbeBase)
      Try
        Using subKey As RegistryKey = A_0.OpenSubKey(A_1, False)
          ' A missing subkey falls through to the False at the end.
          If subKey IsNot Nothing Then
            If subKey.SubKeyCount <> 0 Then Return False
            If subKey.ValueCount >= 2 Then Return False
            ' Passing "" as the fallback makes an absent default value count as empty.
            If Not subKey.GetValue("", "") = "" Then Return False
            Dim names As String() = subKey.GetValueNames
            Dim i As Integer = 0
            While i < names.Length
              Dim str As String = names(i)
              If str <> "" Then Return False
              i += 1
            End While
            ' Reached only by a subkey with no subkeys, no named values and an empty or absent
            ' default value.
            Return True
          End If
        End Using

      Catch ex As RetryableException
        ' RetryableException passes to the caller unchanged; any other exception is logged and the
        ' method returns False.
        Throw

      Catch ex As Exception
        ErrorLogger.c(ex)
      End Try
      Return False
    End SyncLock
  End Function


  Protected Function HasDefaultValue(ByVal A_0 As RegistryKey, ByVal A_1 As String) As Boolean
    SyncLock GetType(RegistryProbeBase)
      Try
        Dim subKey As RegistryKey = A_0.OpenSubKey(A_1, False)
        If subKey IsNot Nothing Then
          If subKey.ValueCount >= 2 Then Return False
          If subKey.GetValue("", Nothing) IsNot Nothing Then Return False
          Dim names As String() = subKey.GetValueNames
          Dim i As Integer = 0
          While i < names.Length
            Dim str As String = names(i)
            If str <> "" Then Return False
            i += 1
          End While
          ' Reached only by a subkey with no values at all: one unnamed value fails the Nothing
          ' test and one named value fails the loop; subkeys are not checked.
          Return True
        End If

      Catch ex As RetryableException
        Throw

      Catch ex As Exception
        ErrorLogger.c(ex)
      End Try
      Return False
    End SyncLock
  End Function


  Protected Sub Notify(ByVal A_0 As String, ByVal A_1 As String, ByVal A_2 As String, ByVal A_3 As String, ByVal A_4 As String)
    Notify(A_0, A_1, A_2, A_3, A_4, Nothing)
  End Sub


  '''<summary>
  '''Добавляет значение в результаты сканирования, если оно не исключено.
  '''</summary>
  Protected Sub Notify(ByVal A_0 As String, ByVal A_1 As String, ByVal A_2 As String, ByVal A_3 As String, ByVal A_4 As String, ByVal A_5 As String)
    Dim ent As ProfileEntry
    f += 1
    ' Example: with NextDelay at 30, calls 1 to 30 go ahead and call 31 resets f and throws;
    ' excluded entries count too.
    If f <= NextDelay Then
      'заполняем значение
      ent = New ProfileEntry(A_0, A_1, A_2, A_3, A_4, A_5)
      If Not ExclusionStore.Contains(A_0, A_1) Then
        ' The entry is built before the exclusion test; only entries that pass it get ao set and
        ' go to a.
        ent.ao = True
        a(ent)
      End If
    Else
      ' Resetting before the throw makes the next call count from 1 again.
      f = 0
      Dim ex As New RetryableException()
      ex.a(True)
      Throw ex
    End If
  End Sub


  Protected Sub New()
    MyBase.New()
    ' Seeded with the current millisecond, from 0 to 999; NextDelay draws its limit from this
    ' generator.
    e = New Random(DateTime.Now.Millisecond)
  End Sub 'New
End Class
