#Region "Enumerations"

''' <summary>
''' Eight slider positions, numbered 0 to 7.
''' </summary>
Public Enum SliderStep
    Step0 = 0
    Step1 = 1
    Step2 = 2
    Step3 = 3
    Step4 = 4
    Step5 = 5
    Step6 = 6
    Step7 = 7
End Enum

''' <summary>
''' Four levels, numbered 0 to 3.
''' </summary>
Public Enum SliderLevel
    Level0 = 0
    Level1 = 1
    Level2 = 2
    Level3 = 3
End Enum
#End Region
