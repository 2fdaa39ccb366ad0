' Two scanners each walk one registry key under HKEY_LOCAL_MACHINE, value by value, and pass
' chosen entries to ApplyTweak. Execute is the entry point for each scanner. Every value is logged
' and followed by a Step call before it is examined. The keys and valuestring fields are declared
' in neither class, so they are state shared through the base type. AbortException is rethrown at
' both levels so a cancel stops the scan; any other error is logged and, inside the loop, skips
' only the current value.
Imports Microsoft.Win32

Public Class FontScanner
  Inherits RegistryTweakBase
  Protected Overrides Sub Execute()
    ScanFonts()
  End Sub
  Public Sub ScanFonts()
    Dim names As String()
    Dim indx As Integer
    Dim sfile As String
    ReportLog("Font: SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts")
    [Step]()
    Try
      keys = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts")
      If Not keys Is Nothing Then
        names = keys.GetValueNames()
        indx = 0
        Do While indx < names.Length
          valuestring = names(indx)
          ReportLog("Font: SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts\" & valuestring)
          [Step]()
          Try
            ' The value data is the font file name. An empty string is used when the named value
            ' holds no data.
            sfile = keys.GetValue(valuestring, "")
            ' The data is tried first as stored, then joined to the Fonts folder beside the system
            ' directory; for example, a system folder of C:\Windows\System32 gives
            ' C:\Windows\Fonts\name. A match on either reports the value with its data as stored.
            If CommandPathResolver.IsLaunchableTarget(sfile) Then
              ApplyTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts", valuestring, sfile, "Invalid Font")
            ElseIf CommandPathResolver.IsLaunchableTarget(String.Concat(IO.Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)), "\Fonts\", sfile)) Then
              ApplyTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts", valuestring, sfile, "Invalid Font")
            End If
          Catch ex As AbortException
            Throw
          Catch ex As Exception
            ErrorLogger.CatchException(ex)
          End Try
          indx += 1
        Loop
      End If
    Catch ex As AbortException
      Throw
    Catch ex As Exception
      ErrorLogger.CatchException(ex)
    End Try
  End Sub
  Public Sub New()
  End Sub
End Class

Public Class SharedDllScanner
  Inherits RegistryTweakBase
  Protected Overrides Sub Execute()
    Me.ScanSharedDlls()
  End Sub
  Public Sub ScanSharedDlls()
    Dim names As String()
    Dim indx As Integer
    ReportLog("SharedDLLs: SOFTWARE\Microsoft\Windows\CurrentVersion\SharedDLLs")
    [Step]()
    Try
      ' This key is opened for writing, while the Fonts key is opened read-only.
      keys = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\SharedDLLs", True)
      If Not keys Is Nothing Then
        names = keys.GetValueNames()
        indx = 0
        Do While indx < names.Length
          valuestring = names(indx)
          ReportLog("SharedDLLs: SOFTWARE\Microsoft\Windows\CurrentVersion\SharedDLLs\" & valuestring)
          [Step]()
          Try
            sfile = keys.GetValue(valuestring, "")
            ' In this key the value name is the path that gets checked, and the data is a count. A
            ' name accepted by IsLaunchableTarget is reported with its data; otherwise a count of
            ' 0 is reported as "0". The comparison sfile = 0 relies on Visual Basic converting the
            ' data to a number.
            If CommandPathResolver.IsLaunchableTarget(valuestring) Then
              ApplyTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\CurrentVersion\SharedDLLs", valuestring, sfile, Localizator.SG.Get(2228, Localizator.SG.Get(2228, "Invalid SharedFile", New Object() {}), New Object() {}), "value")
            ElseIf sfile = 0 Then
              ApplyTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\CurrentVersion\SharedDLLs", valuestring, CStr(0), Localizator.SG.Get(2228, Localizator.SG.Get(2228, "Invalid SharedFile", New Object() {}), New Object() {}), "value")
            End If
          Catch ex As AbortException
            Throw
          Catch ex As Exception
            ErrorLogger.CatchException(ex)
          End Try
          indx += 1
        Loop
      End If
    Catch ex As AbortException
      Throw
    Catch ex As Exception
      ErrorLogger.CatchException(ex)
    End Try
  End Sub
  Public Sub New()
  End Sub
End Class
