' Runs a WMI query built from a class name and a filter, invokes a method on each returned
' management object, and turns the integer result into localized text. QueryWmiValue picks the
' method name from the scope and an optional single argument from the result mode. It then joins
' five pieces into the query string and passes the final return code to GetResultText.
Imports System.Management
Imports Localizator

Friend NotInheritable Class WmiQuery

    Public Shared _sharedText As String = ""

    Public Enum ResultMode As Integer
        Raw = 0
        Trimmed = 1
        Quoted = 2
        Escaped = 3
        [Default] = 4
    End Enum

    Public Enum QueryScope As Integer
        Local = 0
        Remote = 1
        [Global] = 2
        Cached = 3
    End Enum

    ''' <summary>
    ''' Maps result codes 0 through 24 to localized texts by key. Any other code, including the -1
    ''' kept when the query returns no objects, gets the same text as code 8.
    ''' </summary>
    Private Shared Function GetResultText(ByVal code As Integer) As String
        Select Case code
            Case 0
                Return SG.Get(1752, "", New Object() {})
            Case 1
                Return SG.Get(1325, "", New Object() {})
            Case 2
                Return SG.Get(1753, "", New Object() {})
            Case 3
                Return SG.Get(1754, "", New Object() {})
            Case 4
                Return SG.Get(1755, "", New Object() {})
            Case 5
                Return SG.Get(1756, "", New Object() {})
            Case 6
                Return SG.Get(1757, "", New Object() {})
            Case 7
                Return SG.Get(1758, "", New Object() {})
            Case 8
                ' The lookup of the same key serves as its own fallback, so code 8 and the Case
                ' Else branch produce identical text.
                Return SG.Get(1759, SG.Get(1759, "", New Object() {}), New Object() {})
            Case 9
                Return SG.Get(1760, "", New Object() {})
            Case 10
                Return SG.Get(1761, "", New Object() {})
            Case 11
                Return SG.Get(1762, "", New Object() {})
            Case 12
                Return SG.Get(1763, "", New Object() {})
            Case 13
                Return SG.Get(1764, "", New Object() {})
            Case 14
                Return SG.Get(1765, "", New Object() {})
            Case 15
                Return SG.Get(1766, "", New Object() {})
            Case 16
                Return SG.Get(1767, "", New Object() {})
            Case 17
                Return SG.Get(1768, "", New Object() {})
            Case 18
                Return SG.Get(1769, "", New Object() {})
            Case 19
                Return SG.Get(1770, "", New Object() {})
            Case 20
                Return SG.Get(1771, "", New Object() {})
            Case 21
                Return SG.Get(1772, "", New Object() {})
            Case 22
                Return SG.Get(1773, "", New Object() {})
            Case 23
                Return SG.Get(1774, "", New Object() {})
            Case 24
                Return SG.Get(1775, "", New Object() {})
            Case Else
                Return SG.Get(1759, SG.Get(1759, "", New Object() {}), New Object() {})
        End Select
    End Function

    Public Shared Function QueryWmiValue(ByVal wmiClass As String, _
                                         ByVal filter As String, _
                                         ByVal scope As QueryScope, _
                                         ByVal mode As ResultMode) As String
        ' The -1 start value survives only when the searcher returns no objects.
        Dim result As Integer = -1
        Dim methodName As String = ""

        ' The scope only chooses the method name to invoke; a value outside the four members keeps
        ' the initial name.
        Select Case scope
            Case QueryScope.Local
                methodName = ""
            Case QueryScope.Remote
                methodName = ""
            Case QueryScope.[Global]
                methodName = ""
            Case QueryScope.Cached
                methodName = ""
        End Select

        Dim argument As String = ""
        ' Raw leaves the argument as initialized; the other modes each choose a single argument
        ' string.
        If mode <> ResultMode.Raw Then
            Select Case mode
                Case ResultMode.Trimmed
                    argument = ""
                Case ResultMode.Quoted
                    argument = ""
                Case ResultMode.Escaped
                    argument = ""
                Case ResultMode.[Default]
                    argument = ""
            End Select
        End If

        ' wmiClass sits at index 1 and filter at index 3, between fixed pieces, and both are
        ' inserted as given, so the filter must already be in valid query syntax.
        Dim parts(4) As String
        parts(0) = ""
        parts(1) = wmiClass
        parts(2) = ""
        parts(3) = filter
        parts(4) = ""
        Dim results As ManagementObjectCollection = New ManagementObjectSearcher(String.Concat(parts)).Get()

        ' result is overwritten for each object, so only the last object's return value reaches
        ' GetResultText. For example, objects returning 0, 5 and 2 yield the text for 2.
        For Each obj As ManagementObject In results
            ' A blank argument means the method is called with Nothing as its argument array;
            ' otherwise it gets a one-element array.
            If argument = "" Then
                ' The return value is converted to Integer through its string form, so a
                ' non-numeric or null return throws here.
                result = CInt(obj.InvokeMethod(methodName, Nothing).ToString())
            Else
                result = CInt(obj.InvokeMethod(methodName, New Object() {argument}).ToString())
            End If
        Next

        Return GetResultText(result)
    End Function

End Class
