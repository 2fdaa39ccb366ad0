Imports Microsoft.Win32

Public Class HelpKeyScanner
  Inherits TweakBase
  ''' <summary>
  ''' Overrides the TweakBase entry point, so running this tweak runs the help-key scan.
  ''' </summary>
  Protected Overrides Sub Execute()
    ScanHelpKeys()
  End Sub

  ''' <summary>
  ''' Scans two HKLM keys in turn, Help and then Html Help. Each value name is treated as a file
  ''' name and its data as that file's folder. A value with empty data is queued as "Invalid Help"
  ''' with an empty value. Otherwise the folder and name are joined and passed to FileChecker.c, and
  ''' a True result queues the entry with its folder.
  ''' </summary>
  Public Sub ScanHelpKeys()
    k("Help: SOFTWARE\Microsoft\Windows\Help")
    g()

    Dim helpPath As String
    Dim fullPath As String
    Dim names() As String
    Dim index As Integer
    Try
      ae = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\Help")
      If ae Is Nothing = False Then
        names = ae.GetValueNames()
        index = 0
        While index < names.Length
          ac = names(index)
          k("Help: SOFTWARE\Microsoft\Windows\Help\" & ac)
          g()

          ' An AbortSignal is rethrown so the whole scan stops. Any other exception goes to
          ' ErrorLogger.c, and the loop moves on to the next name.
          Try
            ' The default "" makes a value that vanished after GetValueNames read as empty.
            helpPath = ae.GetValue(ac, "")
            If helpPath <> "" Then
              ' Adds a backslash only when the folder lacks one. For example, "C:\Help" or
              ' "C:\Help\" with the name "x.hlp" both give "C:\Help\x.hlp".
              If helpPath.EndsWith("\") = True Then
                fullPath = helpPath & ac
              Else
                fullPath = helpPath & "\" & ac
              End If

              If FileChecker.c(fullPath) = True Then
                QueueTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\Help", ac, helpPath, "Invalid Help")
              End If
            Else
              QueueTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\Help", ac, "", "Invalid Help")
            End If
          Catch abort As AbortSignal
            Throw
          Catch y As Exception
            ErrorLogger.c(y)
          End Try
          index += 1
        End While
      End If
    Catch abort As AbortSignal
      Throw
    Catch y As Exception
      ErrorLogger.c(y)
    Finally
      If ae IsNot Nothing Then ae.Close()
    End Try

    Dim htmlNames() As String
    Dim htmlIndex As Integer
    Try
      ae = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\Html Help")
      If ae Is Nothing = False Then
        htmlNames = ae.GetValueNames()
        htmlIndex = 0
        While htmlIndex < htmlNames.Length
          ac = htmlNames(htmlIndex)
          k("Help: SOFTWARE\Microsoft\Windows\Html Help\" & ac)
          g()

          Try
            helpPath = ae.GetValue(ac, "")
            If helpPath <> "" Then
              ' The test is the reverse of the one above, but it builds the same paths.
              If helpPath.EndsWith("\") = False Then
                fullPath = helpPath & "\" & ac
              Else
                fullPath = helpPath & ac
              End If
              If FileChecker.c(fullPath) = True Then
                QueueTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\Html Help", ac, helpPath, "Invalid Help")
              End If
            Else
              QueueTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\Html Help", ac, "", "Invalid Help")
            End If
          Catch abort As AbortSignal
            Throw
          Catch y As Exception
            ErrorLogger.c(y)
          End Try
          htmlIndex += 1
        End While
      End If
    Catch abort As AbortSignal
      Throw
    Catch y As Exception
      ErrorLogger.c(y)
    End Try
  End Sub
End Class
