Imports Microsoft.Win32

''' <summary>
''' A Windows service's startup type ("Automatic", "Manual", "Disabled", ...), kept as the Start value
''' of the service's key under HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services.
''' </summary>
Public Class ServiceStartupController
    Implements IDisposable

    Private ReadOnly m_keyName As String

    Public Sub New(ByVal serviceName As String)
        m_keyName = "SYSTEM\CurrentControlSet\Services\" & serviceName
    End Sub

    Public Property StartupType() As String
        Get
            Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(m_keyName)
                If key Is Nothing Then Return ""
                Return CType(Convert.ToInt32(key.GetValue("Start", 0)), ServiceProcess.ServiceStartMode).ToString()
            End Using
        End Get
        Set(ByVal value As String)
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(m_keyName)
                key.SetValue("Start", CInt([Enum].Parse(GetType(ServiceProcess.ServiceStartMode), value)), RegistryValueKind.DWord)
            End Using
        End Set
    End Property

    Public Function a() As String
        Return StartupType
    End Function

    Public Sub a(ByVal value As String)
        StartupType = value
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class
