' Exposes an IBooleanTweaker toggle whose setter deletes values under the CompressedFolder class
' key in HKEY_CLASSES_ROOT through RegistryHelper.DeleteValue, while its getter reports a fixed
' state. Name and Description come from the SG localization lookup by numeric id, with a built-in
' fallback text.
Imports Microsoft.Win32
Imports Localizator

Public Class ClassesRootEntryTweak : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name_ As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2346, "Вскрытие архивов, во время просмотра его содержимого. На время отключites при редактировании реестра.")
        End Get
    End Property

    Private ReadOnly Property Description_ As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return SG.Get(2347, "Позволяет работать с архивом, даже если вы не знаете, какой программой он создан. Перед выполнением необходимо отключить арвар: Настройка->Программы->Свойства папок->Виды->Вычислять свойство дисков")
        End Get
    End Property

    Private Property Value_() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Returns False whatever the registry holds, so the toggle always shows as off.
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Both branches delete Treatment first and differ only in which iconhandler value they
            ' delete next: the GUID-named value for True, MRUList for False.
            If value Then
                RegistryHelper.DeleteValue(Registry.ClassesRoot, "CompressedFolder", "Treatment")
                RegistryHelper.DeleteValue(Registry.ClassesRoot, "CompressedFolder\shellex\iconhandler", "{00021401-0000-0000-C000-000000000046}")
                Return
            End If
            RegistryHelper.DeleteValue(Registry.ClassesRoot, "CompressedFolder", "Treatment")
            RegistryHelper.DeleteValue(Registry.ClassesRoot, "CompressedFolder\shellex\iconhandler", "MRUList")
        End Set
    End Property
End Class
