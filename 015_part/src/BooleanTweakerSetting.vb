' Exposes one on/off setting through the IBooleanTweaker interface, storing its value in
' PersistentStore under a key fixed in the constructor.
Imports DevExpress.XtraEditors

Public Class BooleanTweakerSetting
    Implements Interfaces.IBooleanTweaker

    Private _settingName As String

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Translations.Tr(Module1.Decode("", 5), 1374, New Object() {})
        End Get

    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get

            ' Falls back to False when the store holds no entry for the key, and each read and
            ' write goes straight to the store with no local copy.
            Return PersistentStore.d(Of Boolean)(_settingName, False)

        End Get
        Set(ByVal value As Boolean)

            PersistentStore.c(Of Boolean)(_settingName, value)

        End Set
    End Property

    Public Sub New()
        _settingName = Module1.Decode("", 14)
    End Sub

End Class
