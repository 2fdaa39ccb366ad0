''' <summary>
''' The space EntryDetailForm puts between the parts of a value (technology and unit, the instruction
''' sets) and where its other texts were left out.
''' </summary>
Public NotInheritable Class [Lib]

    Public Const Spacer As String = " "

End Class
