''' <summary>
''' SmartScreen
''' </summary>
Public Class FileExistenceTweak
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            ' The name and description are looked up by number and key, with an empty argument
            ' array.
            Return Localizator.SG.Get(2290, "SmartScreenDisable", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2291, "SmartScreenDisableDesc", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Expanding "%temp%\..\" gives the temp path followed by "\..\", which is its parent
            ' folder, so the setting reads as on while no Smartscreen.exe exists there.
            Return Not IO.File.Exists(Environment.ExpandEnvironmentVariables("%temp%\..\") & "Smartscreen.exe")
        End Get
        Set(value As Boolean)
            If value Then
                RegistryHelper2.b("")
                ' Returning here means True makes only the first call, and only False reaches the
                ' second.
                Return
            End If
            RegistryHelper2.b("")
        End Set
    End Property

    Public Sub New()
    End Sub

End Class
