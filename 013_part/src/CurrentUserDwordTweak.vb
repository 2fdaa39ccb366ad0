' Exposes one on/off setting under HKEY_CURRENT_USER through the IBooleanTweaker interface, with a
' localized name and description. Both reading and writing go through RegistryTexts as text, after
' the shared RegistryHelper.BaseKey is pointed at the current-user hive.
Imports Microsoft.Win32

''' <summary>
''' Файлы удаляются в обход корзины
''' </summary>
Public Class CurrentUserDwordTweak
    Inherits RegistryHelper
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2395, "ForbidRecycleBinDeleteOn", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2396, "ForbidRecycleBinDeleteOnDesc", New Object() {})
        End Get
    End Property

    Public Sub New()
    End Sub

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Dim text As String
            ' BaseKey is shared, so it is set again on every access rather than once.
            RegistryHelper.BaseKey = Registry.CurrentUser
            text = RegistryTexts.ReadText("", "")
            ' Empty text means off, and any non-empty text means on.
            If text = "" Then
                Return False
            End If
            Return text <> ""
        End Get
        Set(value As Boolean)
            Dim flag As Integer
            RegistryHelper.BaseKey = Registry.CurrentUser
            Dim keyPath As String = ""
            Dim valueName As String = ""
            ' Convert.ToInt32 turns True into 1 and False into 0, which is stored as the text "1"
            ' or "0".
            flag = Convert.ToInt32(value)
            RegistryTexts.WriteText(keyPath, valueName, flag.ToString())
        End Set
    End Property
End Class
