' Collects pairs of a category and an integer amount in two parallel lists and reports the display
' color of the category with the largest amount. AddEntry creates both lists on first use;
' DominantColor scans them and maps the winning entry through CategoryColor, which throws for any
' category it has no case for.
Imports System.Drawing

Public Class CategoryTally
    ''' <summary>
    ''' Parallel to okvalueList: index i in each list belongs to the same entry.
    ''' </summary>
    Dim okAndersList As List(Of ColorCategory)
    Dim okvalueList As List(Of Integer)

    Private Sub clearSegments()
        okAndersList = New List(Of ColorCategory)
        okvalueList = New List(Of Integer)
    End Sub

    Public Sub AddEntry(ByVal OKAnders As ColorCategory, ByVal ammount As Integer)
        If okAndersList Is Nothing Then
            clearSegments()
        End If

        okAndersList.Add(OKAnders)
        okvalueList.Add(ammount)
    End Sub

    Public Function DominantColor() As Color
        ' If no entry was ever added, this returns the TestMode color instead of reading an empty
        ' list.
        If okAndersList Is Nothing Then
            Return CategoryColor(ColorCategory.TestMode)
        End If

        ' First item is set as highest
        Dim highestValue As Integer = okvalueList.Item(0)
        Dim highestVariable As Integer = 0
        Dim highestVarID As Integer = 1

        While (highestVarID < okvalueList.Count)
            Dim curValue As Integer = okvalueList.Item(highestVarID)

            ' Strict greater-than keeps the earliest entry on ties, so amounts 5, 9, 9 pick index
            ' 1.
            If curValue > highestValue Then
                highestValue = curValue
                highestVariable = highestVarID
            End If

            highestVarID += 1
        End While

        Return CategoryColor(okAndersList.Item(highestVariable))
    End Function

    Public Shared Function CategoryColor(ByVal OKAnders As ColorCategory) As Color
        Select Case OKAnders
            Case ColorCategory.TestMode
                Return Theme.BadText

            Case ColorCategory.Warning
                Return Color.Yellow

            Case ColorCategory.Critical
                Return Color.Red

            Case ColorCategory.Malicious
                Return Theme.BadText

            Case ColorCategory.Unknown
                Return Color.Gray

            Case ColorCategory.DebugMode
                Return Color.Blue

            Case ColorCategory.Trusted
                Return Color.Green

            Case ColorCategory.TrustedOk
                Return Color.YellowGreen

        End Select

        ' Reached only for a category with no matching Case above.
        Throw New Exception(Translations.Tr(Decode("<Error while coloring OKunit status>", 2), 1261, New Object() {}))
    End Function
End Class
