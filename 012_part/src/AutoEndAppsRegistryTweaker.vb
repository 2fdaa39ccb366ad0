' Maps the current user's AutoEndTasks text value under Control Panel\Desktop to an on/off tweak,
' using the inherited RootKey and TextValues helpers. RootKey is shared state that the helpers
' read. Each accessor therefore sets it to the current-user hive right before its call.
Imports Microsoft.Win32

Public Class AutoEndAppsRegistryTweaker
    Inherits RegistryBase
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2395, "Auto-end unresponding programs", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2396, "Determines whether user processes end automatically when the user either logs off or shuts down", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            RootKey = Registry.CurrentUser
            Dim strTemp As String = TextValues.ReadTextValue("Control Panel\Desktop", "AutoEndTasks")
            ' An empty read counts as off, without comparing against "0".
            If String.Equals(strTemp, "") Then
                Return False
            End If
            ' Any text other than "0" counts as on, so "1" gives True and "0" gives False.
            Return (strTemp <> "0")
        End Get
        Set(ByVal value As Boolean)
            RootKey = Registry.CurrentUser
            ' Convert.ToInt32 turns True into 1 and False into 0, so the value is always stored as
            ' the text "1" or "0".
            TextValues.WriteTextValue("Control Panel\Desktop", "AutoEndTasks", Convert.ToInt32(value).ToString())
        End Set
    End Property
End Class
