Imports Microsoft.Win32

''' <summary>
''' The program's settings, kept as values of its key under HKEY_CURRENT_USER\Software.
''' </summary>
Public Module ComRegistration

    Private ReadOnly s_keyName As String = "Software\" & Application.ProductName

    Public Function GetValue(Of T)(ByVal name As String, ByVal defaultValue As T) As T
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(s_keyName)
            Dim stored As Object = If(key Is Nothing, Nothing, key.GetValue(name))
            If stored Is Nothing Then Return defaultValue
            Try
                If GetType(T).IsEnum Then Return CType([Enum].Parse(GetType(T), stored.ToString()), T)
                Return CType(Convert.ChangeType(stored, GetType(T), Globalization.CultureInfo.InvariantCulture), T)
            Catch ex As FormatException
                Return defaultValue
            End Try
        End Using
    End Function

    Public Sub SetValue(Of T)(ByVal name As String, ByVal value As T)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(s_keyName)
            key.SetValue(name, Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
        End Using
    End Sub

    ''' <summary>Writes the settings through to the store.</summary>
    Public Sub Save()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(s_keyName)
            key.Flush()
        End Using
    End Sub

End Module

''' <summary>The spellings the screens use for the program's settings.</summary>
Public Module PersistentStore

    Public Function d(Of T)(ByVal name As String, ByVal defaultValue As T) As T
        Return ComRegistration.GetValue(name, defaultValue)
    End Function

    Public Sub c(Of T)(ByVal name As String, ByVal value As T)
        ComRegistration.SetValue(name, value)
    End Sub

    Public Function ReadValue(Of T)(ByVal name As String, ByVal defaultValue As T) As T
        Return ComRegistration.GetValue(name, defaultValue)
    End Function

    Public Sub SetValue(Of T)(ByVal name As String, ByVal value As T)
        ComRegistration.SetValue(name, value)
    End Sub

End Module
