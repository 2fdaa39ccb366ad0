''' <summary>A screen that lays out or loads its items once it is shown, and says whether it has.</summary>
Public Interface IArrangeable
    Property IsArranged As Boolean
    Sub ArrangeItems()
End Interface
