' Reads, writes and clears the registered owner and organization under the Windows NT
' CurrentVersion key, along with the OEM support details (logo, model, support phone, support
' hours) that Windows shows in System Properties. ReadRegistryImage fills six strings and then
' tries to load the logo file as an Image. SaveRegistryValues stores the same six values as
' strings and then calls ShellNotifier once. All paths are under HKEY_LOCAL_MACHINE, which Windows
' normally lets only elevated processes change.
Imports Microsoft.Win32
Imports System.Drawing

''' <summary>
''' Аккуратней тут! Важные ключи в реестре
''' </summary>
Public Class ProfileRegistryStore
    Public Sub ReadRegistryImage(<System.Runtime.InteropServices.Out()> ByRef UserName As String, <System.Runtime.InteropServices.Out()> ByRef CompanyName As String, <System.Runtime.InteropServices.Out()> ByRef LogoPicturePath As String, <System.Runtime.InteropServices.Out()> ByRef ModelName As String, <System.Runtime.InteropServices.Out()> ByRef SupportPhones As String, <System.Runtime.InteropServices.Out()> ByRef SupportHours As String,
        <System.Runtime.InteropServices.Out()> ByRef Logo As Image)
        ' DirectCast lets Nothing through unchanged, but any result that is not a String throws
        ' InvalidCastException.
        UserName = DirectCast(RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows NT\CurrentVersion", "RegisteredOwner", Nothing), String)
        CompanyName = DirectCast(RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows NT\CurrentVersion", "RegisteredOrganization", Nothing), String)
        LogoPicturePath = DirectCast(RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Logo", Nothing), String)
        ModelName = DirectCast(RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Model", Nothing), String)
        SupportPhones = DirectCast(RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportPhone", Nothing), String)
        SupportHours = DirectCast(RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportHours", Nothing), String)
        Try
            ' возможен эксепшен если с картинкой проблемы или не существует
            If Not String.IsNullOrEmpty(LogoPicturePath) Then
                ' Image.FromFile keeps the file locked until the Image is disposed, so the caller
                ' owns Logo and should dispose it.
                Logo = Image.FromFile(LogoPicturePath)
                Return
            End If
        Catch ex As ArgumentException
        Catch ex As IO.FileNotFoundException
        Catch ex As OutOfMemoryException
        Catch ex As Exception
            ErrorLog.b(ex)
            Throw
        End Try
        Logo = Nothing
    End Sub

    ''' <summary>
    ''' Задаёт вид окна своства системы в Explorer <por name="o">Owner</por> компания <por name="c">Company</por> Лого <por name="l">Logo</por> модель <por name="m">Mode</por>, телефоны техподдержки<por name="p">Phone</por>, часы звонка <por name="h">Hours</por> 
    ''' </summary>
    Public Sub SaveRegistryValues(userName As String, companyName As String, logoPicturePath As String, modelName As String, supportPhones As String, supportHours As String)
        RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows NT\CurrentVersion", "RegisteredOwner", userName, RegistryValueKind.String)
        RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows NT\CurrentVersion", "RegisteredOrganization", companyName, RegistryValueKind.String)

        ' вид
        RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Logo", logoPicturePath, RegistryValueKind.String)
        RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Model", modelName, RegistryValueKind.String)
        RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportPhone", supportPhones, RegistryValueKind.String)
        RegistryHelper2.a(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportHours", supportHours, RegistryValueKind.String)

        ' This is called once, after all six writes, so the notification follows the complete
        ' update.
        ShellNotifier.NotifyAssociationChanged()
    End Sub

    ''' <summary>
    ''' Очистка от информации
    ''' </summary>
    Public Sub ClearRegistryEntries()
        ' Only the OEMInformation path is passed, so the owner and organization values under the
        ' Windows NT key are not touched here.
        RegistryHelper2.b("SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation")
    End Sub

    Public Sub New()
    End Sub
End Class
