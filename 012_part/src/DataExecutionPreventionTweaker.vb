''' <summary>
''' Offers turning off Data Execution Prevention as an on/off tweak that runs bcdedit instead of
''' editing the registry. Setting True sets nx to AlwaysOff for the current boot entry, and setting
''' False sets it to OptIn. The getter does not inspect the system and always returns False, so the
''' option always appears off. Its description is a fixed English string that is not localized.
''' </summary>
Public Class DataExecutionPreventionTweaker
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2323, "Turn off Data Execution Prevention (DEP)", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return "DEP is a security feature of Windows Vista that is intended to prevent an " & vbCrLf & "application or service from executing code from a non-executable memory " & vbCrLf & "region. If you are facing some problem in execution of applications, you " & vbCrLf & "may disable it."
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.RunCommand("bcdedit.exe /set {current} nx AlwaysOff")
            Else
                RegistryHelper.RunCommand("bcdedit.exe /set {current} nx OptIn")
            End If
        End Set
    End Property
End Class
