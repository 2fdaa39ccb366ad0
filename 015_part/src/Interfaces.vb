''' <summary>
''' Declares two integer enums, each numbered upward from zero, and three small contracts: named
''' runnable actions, toggleable items applied on demand, and activatable objects that raise
''' Changed.
''' </summary>
Public Enum Priority As Integer
    Lowest = 0
    Low = 1
    Medium = 2
    High = 3
    Highest = 4
End Enum

Public Enum Scope As Integer
    None = 0
    Local = 1
    Remote = 2
    [Global] = 3
End Enum

Public Interface INamedAction
    ReadOnly Property Label() As String
    Sub Run()
End Interface

Public Interface IToggleable
    Property Enabled() As Boolean
    Sub Apply()
End Interface

Public Interface IChangeNotifier
    Function IsActive() As Boolean
    Sub Activate()
    Event Changed As EventHandler
End Interface
