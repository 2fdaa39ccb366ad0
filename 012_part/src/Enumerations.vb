#Region "Enumerations"

''' <summary>
''' The eight kinds of clusters in the defrag engine's map, numbered 0 to 7: free, file in one piece, fragmented, being moved, unmovable, system (MFT), excluded (directory), cluster.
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
''' The defrag engine's four modes, numbered 0 to 3: analyse; analyse and defragment; analyse, defragment and optimise; analyse and optimise.
''' </summary>
Public Enum SliderLevel
    Level0 = 0
    Level1 = 1
    Level2 = 2
    Level3 = 3
End Enum
#End Region
