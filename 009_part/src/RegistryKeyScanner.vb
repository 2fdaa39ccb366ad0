' Walks every subkey of one key under HKEY_LOCAL_MACHINE and then under HKEY_CURRENT_USER,
' descending each subkey's whole tree and folding a HasDefaultValue check on every key into the
' shared flag bc. ScanRegistryHives drives the walk; CheckKey tests one key and ScanSubKeys
' recurses depth-first. When a top-level subkey's tree passes every check, Notify is called for
' it, and bc is then reset to True before the next one. RetryableException is always rethrown,
' while any other exception is logged and swallowed, so one unreadable key does not end the scan.
Imports Microsoft.Win32

Public Class RegistryKeyScanner
    Inherits RegistryProbeBase

    ' Methods
    Private Sub CheckKey(ByVal root As RegistryKey, ByVal path As String)
        Dim num As Integer = 0
        Try
            MyBase.k()
            MyBase.q(Module1.a("", num) & path)
            ' And-ing means a single failing key keeps bc False for the rest of the tree: results
            ' True, True, False give False no matter what follows.
            Me.bc = Me.bc And MyBase.HasDefaultValue(root, path)
        Catch exception1 As RetryableException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    Private Sub ScanSubKeys(ByVal root As RegistryKey, ByVal path As String)
        Dim key As RegistryKey = Nothing
        Dim str As String = Nothing
        Dim strArray As String() = Nothing
        Dim num As Integer = 0
        Dim num3 As Integer = 7
        Try
            ' Recursion is skipped when path equals the same string later used to join path and
            ' child name.
            If path <> Module1.a("", num3) Then
                ' OpenSubKey returns Nothing for a missing key, which simply ends this branch.
                key = root.OpenSubKey(path)
                If key IsNot Nothing Then
                    strArray = key.GetSubKeyNames()
                    num = 0
                    Do While num < strArray.Length
                        str = strArray(num)
                        ' A per-child Try lets the remaining siblings be scanned after one child
                        ' fails.
                        Try
                            MyBase.k()
                            MyBase.q(Module1.a("", num3) & path & Module1.a("", num3) & str)
                            ' The child is checked before its own subtree, giving a pre-order walk
                            ' in which every descendant's result reaches bc.
                            Me.CheckKey(root, path & Module1.a("", num3) & str)
                            Me.ScanSubKeys(root, path & Module1.a("", num3) & str)
                        Catch exception1 As RetryableException
                            Throw
                        Catch exception2 As Exception
                            ErrorLogger.c(exception2)
                        End Try
                        num += 1
                    Loop
                End If
            End If
        Catch exception3 As RetryableException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    Protected Overrides Sub RunScan()
        Me.ScanRegistryHives()
    End Sub

    Public Sub ScanRegistryHives()
        Dim names As String() = Nothing
        Dim index As Integer = 0
        Dim userNames As String() = Nothing
        Dim userIndex As Integer = 0
        Dim num As Integer = 9
        MyBase.q(Module1.a("", num))
        MyBase.k()
        Try
            Me.ah = Registry.LocalMachine.OpenSubKey(Module1.a("", num))
            If Me.ah Is Nothing Then
                ' Returning here also skips the whole HKEY_CURRENT_USER pass below.
                Exit Sub
            End If
            names = Me.ah.GetSubKeyNames()
            index = 0
            Do While index < names.Length
                Me.af = names(index)
                MyBase.q(Module1.a("", num) & Me.af)
                MyBase.k()
                ' The lowercased name is compared case-insensitively against excluded entries; an
                ' excluded subkey is neither scanned nor reported and leaves bc untouched.
                If Not (Me.af.ToLower() = Module1.a("", num) OrElse Me.af.ToLower() = Module1.a("", num) OrElse Me.af.ToLower() = Module1.a("", num) OrElse Me.af.ToLower() = Module1.a("", num)) Then
                    Me.CheckKey(Registry.LocalMachine, Module1.a("", num) & Me.af)
                    Me.ScanSubKeys(Registry.LocalMachine, Module1.a("", num) & Me.af)
                    If Me.bc Then
                        MyBase.Notify(Module1.a("", num), Module1.a("", num) & Me.af, "", "", Module1.a("", num))
                    End If
                    ' The reset gives the next top-level subkey a fresh result; without it, one
                    ' failure would suppress every later report.
                    Me.bc = True
                End If
                index += 1
            Loop
        Catch exception1 As RetryableException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
        ' A separate Try lets the HKEY_CURRENT_USER pass run even after the first loop logged an
        ' exception.
        Try
            Me.ah = Registry.CurrentUser.OpenSubKey(Module1.a("", num))
            If Me.ah Is Nothing Then
                Exit Sub
            End If
            userNames = Me.ah.GetSubKeyNames()
            userIndex = 0
            Do While userIndex < userNames.Length
                Me.af = userNames(userIndex)
                MyBase.q(Module1.a("", num) & Me.af)
                MyBase.k()
                If Not (Me.af.ToLower() = Module1.a("", num) OrElse Me.af.ToLower() = Module1.a("", num) OrElse Me.af.ToLower() = Module1.a("", num) OrElse Me.af.ToLower() = Module1.a("", num)) Then
                    Me.CheckKey(Registry.CurrentUser, Module1.a("", num) & Me.af)
                    Me.ScanSubKeys(Registry.CurrentUser, Module1.a("", num) & Me.af)
                    If Me.bc Then
                        MyBase.Notify(Module1.a("", num), Module1.a("", num) & Me.af, "", "", Module1.a("", num))
                    End If
                    Me.bc = True
                End If
                userIndex += 1
            Loop
        Catch exception2 As RetryableException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

End Class
