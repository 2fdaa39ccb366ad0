''' <summary>The English words in the disks' names that SummaryPanel replaces with their translations.</summary>
Public Module TD
    Public Const tdr As String = "Read"
    Public Const tds As String = "Speed"
    Public Const tdh As String = "Disk"
End Module
