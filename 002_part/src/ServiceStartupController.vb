Imports Microsoft.Win32
Imports System.ServiceProcess

''' <summary>
''' A service's startup type, read and written as the Start value of its key under
''' SYSTEM\CurrentControlSet\Services; the type is named as ServiceStartMode names it ("Automatic",
''' "Manual", "Disabled", ...).
''' </summary>
Public Class ServiceStartupController
    Implements IDisposable

    Private ReadOnly m_keyPath As String

    Public Sub New(ByVal serviceName As String)
        m_keyPath = "SYSTEM\CurrentControlSet\Services\" & serviceName
    End Sub

    ''' <summary>The startup type; "" when the service has no Start value.</summary>
    Public Property StartupType() As String
        Get
            Dim start As Object = RegistryHelper.ReadValue(Registry.LocalMachine, m_keyPath, "Start", Nothing)
            If start Is Nothing Then
                Return ""
            End If
            Return CType(Convert.ToInt32(start), ServiceStartMode).ToString()
        End Get
        Set(ByVal value As String)
            Dim mode As ServiceStartMode = CType([Enum].Parse(GetType(ServiceStartMode), value), ServiceStartMode)
            RegistryHelper.WriteValue(Registry.LocalMachine, m_keyPath, "Start", CInt(mode), RegistryValueKind.DWord)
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
