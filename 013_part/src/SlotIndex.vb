''' <summary>
''' Eight integer slots numbered 0 to 7, where each value matches the number in its name.
''' </summary>
Public Enum SlotIndex As Integer
    Slot0 = 0
    Slot1 = 1
    Slot2 = 2
    Slot3 = 3
    Slot4 = 4
    Slot5 = 5
    Slot6 = 6
    Slot7 = 7
End Enum
