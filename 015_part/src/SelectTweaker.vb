''' <summary>
''' Fills the ISelectTweaker contract with one option group. It gives a translated name, no
''' description, and three boolean items whose texts come from consecutive translation keys.
''' </summary>
Friend Class SelectTweaker
    Implements Interfaces.ISelectTweaker

    ''' <summary>
    ''' Built once per instance, and only the second item is passed True; Values returns this same
    ''' array rather than a copy.
    ''' </summary>
    Private _values() As Interfaces.IBooleanTweaker = {New BooleanTweakerItem(Translations.Tr("CTW_TWP", 1262, New Object() {}), Translations.Tr("CTW_TWP", 1263, New Object() {}), False),
            New BooleanTweakerItem(Translations.Tr("CTW_TWP", 1264, New Object() {}), Translations.Tr("CTW_TWP", 1265, New Object() {}), True),
            New BooleanTweakerItem(Translations.Tr("CTW_TWP", 1266, New Object() {}), Translations.Tr("CTW_TWP", 1267, New Object() {}), False)}

    Private ReadOnly Property Name1() As String Implements Interfaces.ISelectTweaker.Name
        Get
            Return Translations.Tr("CTW_TWP", 1268, New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.ISelectTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Values() As Interfaces.IBooleanTweaker() Implements Interfaces.ISelectTweaker.Values
        Get
            Return _values
        End Get
    End Property
End Class
