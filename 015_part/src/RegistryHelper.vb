Imports Microsoft.Win32

Friend Module RegistryHelper

    Public Sub WriteClassesRootDefaults()
        Dim stringId As Integer = 1
        ' A key that does not exist makes OpenSubKey return Nothing, so SetValue throws and the
        ' empty Catch drops the remaining writes.
        Try
            Registry.ClassesRoot.OpenSubKey(Module1.Decode("", stringId), True).SetValue("", Module1.Decode("", stringId))
            Registry.ClassesRoot.OpenSubKey(Module1.Decode("", stringId), True).SetValue("", Module1.Decode("", stringId))
            Registry.ClassesRoot.OpenSubKey(Module1.Decode("", stringId), True).SetValue("", Module1.Decode("", stringId))
            Registry.ClassesRoot.OpenSubKey(Module1.Decode("", stringId), True).SetValue("", Module1.Decode("", stringId))
        Catch
        End Try
    End Sub

    Public Function GetMachineValue() As Integer
        Dim stringId As Integer = 3
        ' A missing key throws on GetValue; a missing value returns the empty-string default,
        ' which CInt cannot convert, so it also throws.
        Return CInt(Registry.LocalMachine.OpenSubKey(Module1.Decode("", stringId)).GetValue(Module1.Decode("", stringId), ""))
    End Function

    Public Sub SetMachineValue(ByVal newValue As Integer)
        Dim stringId As Integer = 8
        ' Opening an HKEY_LOCAL_MACHINE key for writing without administrative rights throws, and
        ' nothing here catches it.
        Registry.LocalMachine.OpenSubKey(Module1.Decode("", stringId), True).SetValue(Module1.Decode("", stringId), newValue)
    End Sub
End Module
