Imports Microsoft.Win32

''' <summary>
''' The names and icons the user gave to shell items. An item is a registry key: a key of the user's
''' (its key) or of the machine (its path). Its name is the key's default value; its icons are the
''' values of the key's DefaultIcon key, one per kind ("" the usual one), each "file,index".
''' </summary>
Public NotInheritable Class ItemStore

    Private Const IconKey As String = "DefaultIcon"

    ''' <summary>The name the user gave the item; Nothing when it has none.</summary>
    Public Shared Function GetName(ByVal key As String) As String
        Using itemKey As RegistryKey = Registry.CurrentUser.OpenSubKey(key)
            If itemKey Is Nothing Then
                Return Nothing
            End If
            Return TryCast(itemKey.GetValue(""), String)
        End Using
    End Function

    Public Shared Sub SaveName(ByVal key As String, ByVal name As String)
        Using itemKey As RegistryKey = Registry.CurrentUser.CreateSubKey(key)
            itemKey.SetValue("", name)
        End Using
    End Sub

    Public Shared Sub ResetName(ByVal key As String)
        Using itemKey As RegistryKey = Registry.CurrentUser.OpenSubKey(key, True)
            If itemKey IsNot Nothing Then
                itemKey.DeleteValue("", False)
            End If
        End Using
    End Sub

    ''' <summary>The icon (file, index) set for that kind of the user's item; Nothing when none is set.</summary>
    Public Shared Function GetIcon(ByVal kind As String, ByVal key As String) As String()
        Return ReadIcon(Registry.CurrentUser, key, kind)
    End Function

    ''' <summary>The icon (file, index) set for the machine's item; Nothing when none is set.</summary>
    Public Shared Function GetIconFromPath(ByVal path As String) As String()
        Return ReadIcon(Registry.LocalMachine, path, "")
    End Function

    Public Shared Sub SaveIcon(ByVal name As String, ByVal key As String, ByVal path As String, ByVal kind As String, ByVal iconFile As String, ByVal iconIndex As String)
        Using icons As RegistryKey = Root(path).CreateSubKey(ItemKey(key, path) & "\" & IconKey)
            icons.SetValue(kind, iconFile & "," & iconIndex)
        End Using
    End Sub

    Public Shared Sub ResetIcon(ByVal key As String, ByVal path As String, ByVal kind As String)
        Using icons As RegistryKey = Root(path).OpenSubKey(ItemKey(key, path) & "\" & IconKey, True)
            If icons IsNot Nothing Then
                icons.DeleteValue(kind, False)
            End If
        End Using
    End Sub

    Private Shared Function Root(ByVal path As String) As RegistryKey
        Return If(path <> "", Registry.LocalMachine, Registry.CurrentUser)
    End Function

    Private Shared Function ItemKey(ByVal key As String, ByVal path As String) As String
        Return If(path <> "", path, key)
    End Function

    Private Shared Function ReadIcon(ByVal root As RegistryKey, ByVal item As String, ByVal kind As String) As String()
        Using icons As RegistryKey = root.OpenSubKey(item & "\" & IconKey)
            Dim location As String = If(icons Is Nothing, "", TryCast(icons.GetValue(kind), String))
            If String.IsNullOrEmpty(location) Then
                Return Nothing
            End If
            Return ShellIcons.ParseIconLocation(location)
        End Using
    End Function

End Class
