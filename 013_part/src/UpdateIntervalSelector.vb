' Exposes an IIntervalSelecter for the MessageDuration text value under Control Panel\Access in
' HKEY_CURRENT_USER, read and written through the TextValues helpers of RegistryBase. The
' selector's range runs from 2000 to 20000 in steps of 2000, which gives ten positions.
Imports Microsoft.Win32
Imports Localizator

Public Class UpdateIntervalSelector : Inherits RegistryBase : Implements Interfaces.IIntervalSelecter
    Private ReadOnly Property Name_ As String Implements Interfaces.IIntervalSelecter.Name
        Get
            Return SG.Get(2397, "Время чтения сообщения")
        End Get
    End Property

    Private ReadOnly Property Description_ As String Implements Interfaces.IIntervalSelecter.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value_() As Integer Implements Interfaces.IIntervalSelecter.Value
        Get
            RootKey = Registry.CurrentUser
            Dim s As String = TextValues.ReadTextValue("Control Panel\Access", "MessageDuration")
            ' An empty string yields 20000, the top of the range; any other text must parse as an
            ' integer, or Convert.ToInt32 throws.
            If String.Equals(s, String.Empty) Then Return 20000
            Return Convert.ToInt32(s)
        End Get

        Set(ByVal value As Integer)
            RootKey = Registry.CurrentUser
            ' Stored as decimal text with no range check, so 6000 becomes "6000".
            TextValues.WriteTextValue("Control Panel\Access", "MessageDuration", value.ToString)
        End Set
    End Property

    Private ReadOnly Property MaxVal_ As Integer Implements Interfaces.IIntervalSelecter.MaxVal
        Get
            Return 20000
        End Get
    End Property

    Private ReadOnly Property MinVal_ As Integer Implements Interfaces.IIntervalSelecter.MinVal
        Get
            Return 2000
        End Get
    End Property

    Private ReadOnly Property Step_ As Integer Implements Interfaces.IIntervalSelecter.Step
        Get
            Return 2000
        End Get
    End Property
End Class
