''' <summary>
''' Four named integer modes numbered 0 to 3, where each value matches the number in its name.
''' </summary>
Public Enum RunMode As Integer
    Option0 = 0
    Option1 = 1
    Option2 = 2
    Option3 = 3
End Enum
