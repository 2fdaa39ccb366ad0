' Exposes an on/off setting tied to a key under HKEY_CLASSES_ROOT. The setting counts as on only
' when the key's default value equals a specific string. Turning it on writes that string as the
' key's default value, and turning it off deletes the whole key. The name and description come
' from SG.Get.
Imports Microsoft.Win32
Imports Localizator

Public Class FileAssociationTweak
    Implements Interfaces.IBooleanTweaker

#Region "Tweaker Stuff"
    ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2304, Module1.DeString("LegacyDragNDrop", 0))
        End Get
    End Property

    ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return SG.Get(2305, Module1.DeString("LegacyDragNDropDescription", 0))
        End Get
    End Property

    Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The empty value name selects the key's unnamed default value. Convert.ToString turns
            ' whatever comes back, including Nothing, into a string before the comparison, so any
            ' other content yields False.
            If Module1.DeString("ntfs\Dmmopvs", 14) = Convert.ToString(RegistryHelper2.GetValue(Registry.ClassesRoot, Module1.DeString(".ntfs", 14), "", 0)) Then
                If Module1.DeString("ntfs\Dmmopvs", 14) = Convert.ToString(RegistryHelper2.GetValue(Registry.ClassesRoot, Module1.DeString(".ntfs", 14), "", 0)) Then Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' The string is stored as a REG_SZ in the default value, which is the exact value the
            ' getter compares against.
            If value = True Then
                RegistryHelper2.SetValue(Registry.ClassesRoot, Module1.DeString(".ntfs", 12), "", Module1.DeString("ntfs\Dmmopvs", 12), RegistryValueKind.String)
                RegistryHelper2.SetValue(Registry.ClassesRoot, Module1.DeString(".ntfs", 12), "", Module1.DeString("ntfs\Dmmopvs", 12), RegistryValueKind.String)
            Else
                ' Deleting the key rather than clearing its value removes the default value as
                ' well, so the getter then reports False.
                RegistryHelper2.DeleteKey(Registry.ClassesRoot, Module1.DeString(".ntfs", 12))
                RegistryHelper2.DeleteKey(Registry.ClassesRoot, Module1.DeString(".ntfs", 12))
            End If
        End Set
    End Property
#End Region

End Class
