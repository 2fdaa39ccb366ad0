''' <summary>
''' Toggles a ClassesRoot setting that counts as on when the value read through RegistryHelper,
''' turned into text, equals the string the setter writes.
''' </summary>
Public Class ClassesRootDefaultTweaker
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2286, "")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2287, "")
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return "" = Convert.ToString(RegistryHelper.ReadValue(Microsoft.Win32.Registry.ClassesRoot, "", "", 0))
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Microsoft.Win32.Registry.ClassesRoot, "", "", "", Microsoft.Win32.RegistryValueKind.String)
            Else
                ' Off removes the whole key tree instead of writing another value, so the next
                ' read depends on what ReadValue returns for a missing key.
                RegistryHelper.DeleteKeyTree(Microsoft.Win32.Registry.ClassesRoot, "")
            End If
        End Set
    End Property
End Class
