''' <summary>
''' Counts a combo box as valid only when it has a selected item, and hooks its selection-change
''' event so the base validator refreshes its error icon and raises Changed.
''' </summary>
Friend Class ComboSelectionValidator
    Inherits ControlValidator

    Public Sub New(ByVal control__ As ComboBox, ByVal text As String)
        MyBase.New(control__, text)
    End Sub

    Public Overloads Overrides Function Activate() As Boolean
        Return (CType(_control, ComboBox).SelectedItem IsNot Nothing)
    End Function

    Public Overloads Overrides Sub IsActive()
        ' Revalidate whenever the selection changes.
        AddHandler CType(_control, ComboBox).SelectedValueChanged, AddressOf OnStateChanged
    End Sub
End Class
