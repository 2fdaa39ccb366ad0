Public Class ClassesRootAssociationTweaker2 : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2294, "", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2295, "", New Object() {})
        End Get
    End Property
    Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return """@shell32.dll,-37219""" = Convert.ToString(RegistryHelper.ReadValue(Microsoft.Win32.Registry.ClassesRoot, """@shell32.dll,-37218""", "", 0))
        End Get
        Set(ByVal v As Boolean)
            If v Then
                RegistryHelper.WriteValue(Microsoft.Win32.Registry.ClassesRoot, """@shell32.dll,-37218""", "", """@shell32.dll,-37219""", Microsoft.Win32.RegistryValueKind.String)
            Else
                RegistryHelper.DeleteKeyTree(Microsoft.Win32.Registry.ClassesRoot, """@shell32.dll,-37218""")
            End If
        End Set
    End Property
End Class
