' Maps a boolean tweak onto the WallPaperStyle string under Control Panel\Desktop for the current
' user, using the StringValues helpers of the inherited RegistryBase.
Imports Microsoft.Win32
Imports Localizator

Public Class CurrentUserRegistryTweak2 : Inherits RegistryBase : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name_ As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2411, "Бегущая строка")
        End Get
    End Property

    Private ReadOnly Property Description_ As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value_() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' RootKey is inherited state, so both the getter and the setter set it to CurrentUser
            ' before every StringValues call.
            RootKey = Registry.CurrentUser
            Return StringValues.ReadStringMatches("Control Panel\Desktop", "WallPaperStyle", "1")
        End Get
        Set(ByVal value As Boolean)
            RootKey = Registry.CurrentUser
            ' Passes the same "1" that the getter compares against, together with the requested
            ' boolean.
            StringValues.WriteStringValue("Control Panel\Desktop", "WallPaperStyle", "1", value)
        End Set
    End Property
End Class
