' Holds two on/off taskbar settings built on RegistryBase and its DwordValues helper, both working
' in the current-user hive. TaskbarLockTweak reads and writes the TaskbarLockAll flag under the
' Explorer policies key. TaskbarGroupingTweak works with the TaskbarGlomming value under
' Explorer\Advanced. Each getter and setter assigns RootKey before its DwordValues call.
Imports Microsoft.Win32

Public Class TaskbarLockTweak
    Inherits RegistryBase
    Implements Interfaces.IBooleanTweaker

#Region "Implementation of Interfaces.IBooleanTweaker"
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2257, "Lock all taskbar settings")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' RootKey is assigned on every read and every write rather than once in a constructor,
            ' so it is already in place whenever a DwordValues call runs.
            RootKey = Registry.CurrentUser
            Return DwordValues.ReadDwordFlag(_Registry_CurrentUser_Section, "TaskbarLockAll")
        End Get

        Set(ByVal value As Boolean)
            RootKey = Registry.CurrentUser
            ' The Boolean is passed straight through, so storing it as a DWORD is left to
            ' WriteDwordFlag.
            DwordValues.WriteDwordFlag(_Registry_CurrentUser_Section, "TaskbarLockAll", value)
        End Set
    End Property
#End Region

    Private Const _Registry_CurrentUser_Section As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"
End Class

''' <summary>
''' Group similar taskbar buttons
''' </summary>
''' <remarks></remarks>
Public Class TaskbarGroupingTweak
    Inherits RegistryBase
    Implements Interfaces.IBooleanTweaker

#Region "Implementation of Interfaces.IBooleanTweaker"
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2576, "Don't group similar taskbar buttons")
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            RootKey = Registry.CurrentUser
            ' Unlike TaskbarLockTweak's flag read, this getter uses ContainsValueName, and the
            ' setter uses ApplyDwordFlag with the same leading True. The getter and setter must
            ' therefore be changed as a pair.
            Return DwordValues.ContainsValueName(True, _Registry_CurrentUser_Section, "TaskbarGlomming")
        End Get

        Set(ByVal value As Boolean)
            RootKey = Registry.CurrentUser
            DwordValues.ApplyDwordFlag(True, _Registry_CurrentUser_Section, "TaskbarGlomming", value)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' This key is different from the policies key that TaskbarLockTweak uses.
    ''' </summary>
    Private Const _Registry_CurrentUser_Section As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced"
End Class
