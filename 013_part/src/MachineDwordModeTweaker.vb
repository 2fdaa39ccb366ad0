''' <summary>
''' Toggles a LocalMachine registry mode stored as a DWord, mapping on to 4 and off to 2.
''' </summary>
<Interfaces.VistaOnly()>
Public Class MachineDwordModeTweaker
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2338, "")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2339, "")
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Dim res = Convert.ToInt32(RegistryHelper2.a(Microsoft.Win32.Registry.LocalMachine, "", "", 0))

            ' Only 4 reads as on; 2 and any other number, such as 0 or 3, read as off, and the
            ' stored number stays as it is until the setter runs.
            Select Case res
                Case 4
                    Return True

                Case 2
                    Return False

                Case Else
                    Return False
            End Select
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper2.a(Microsoft.Win32.Registry.LocalMachine, "", "", 4, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                ' Off writes 2 rather than clearing, so setting False and then reading gives False
                ' through the 2 case.
                RegistryHelper2.a(Microsoft.Win32.Registry.LocalMachine, "", "", 2, Microsoft.Win32.RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
