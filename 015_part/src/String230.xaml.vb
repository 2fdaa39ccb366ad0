''' <summary>
''' Maps a path onto the Source root when it matches a stored prefix. The constructor lowercases the
''' prefix and cuts it at the first NUL, so every match is case-insensitive. Rewrite first tries a
''' plain prefix match and swaps the prefix for Source. Failing that, it parses a number from the
''' fifth separator-split field of both the path and the prefix, and when the two numbers are equal
''' it joins Source with the path's fields from the sixth onward. Any mismatch or exception gives an
''' empty string.
''' </summary>
Public Class PathRewriter


    Public ReadOnly Source As String, _prefix As String

    Public Sub New(ByVal sourceRoot As String, ByVal prefixText As String)
        Source = sourceRoot
        _prefix = prefixText.ToLower
        Dim i As Integer = 0
        ' Finds the first NUL, so "ab" & NullChar & "cd" leaves i = 2 and keeps "ab", while a
        ' leading NUL or an empty string gives "".
        Do While (i < _prefix.Length)
            If _prefix.Substring(i, 1)(0) = ControlChars.NullChar Then
                Exit Do
            End If
            i += 1
        Loop
        If (i > 0) Then
            Dim str As String = _prefix.Substring(0, i)
            _prefix = str
        Else
            _prefix = ""
        End If
    End Sub

    Public Function Rewrite(ByVal path As String) As String
        Dim str As String = path.ToLower
        ' The path must be strictly longer than the prefix, so a path equal to the prefix falls
        ' through to the numbered-field check.
        If (str.Length > _prefix.Length) Then
            If _prefix = str.Substring(0, _prefix.Length) Then
                ' Skips the prefix plus one more character, so with a 4-character prefix and a
                ' 6-character path only the path's last character follows Source and the joining
                ' text.
                Return Source & Decode("", 3) & path.Substring(_prefix.Length + 1, path.Length - (_prefix.Length + 1))
            End If
        End If
        If str.Length < Decode("", 3).Length Then
            Return ""
        End If
        If _prefix.Length < Decode("", 3).Length Then
            Return ""
        End If
        If Not str.Substring(0, Decode("", 3).Length) = Decode("", 3) Then
            Return ""
        End If
        If Not str.Substring(0, Decode("", 3).Length) = Decode("", 3) Then
            Return ""
        End If
        Try
            Dim separators As Char() = Decode("", 3).ToCharArray()
            Dim myText As String = str.Split(separators)(4)
            If Not myText.Substring(0, 11) = Decode("", 3) Then
                Return ""
            End If
            ' Digits after the first 11 characters of the path's field; a non-numeric rest throws
            ' and ends in "".
            Dim pathNumber As Integer = Integer.Parse(myText.Substring(11, myText.Length - 11))
            myText = _prefix.Split(separators)(4).ToLower
            If Not myText.Substring(0, 6) = Decode("", 3) Then
                Return ""
            End If
            ' The prefix field uses a 6-character lead before its number, which must equal the
            ' path's number.
            Dim prefixNumber As Integer = Integer.Parse(myText.Substring(6, myText.Length - 6))
            If Not pathNumber = prefixNumber Then
                Return ""
            End If
            Dim myArray As String() = path.Split(separators)
            Dim pac As String = Source
            ' Field indexes 5 and up keep their original case, because they come from path rather
            ' than the lowercased copy.
            For i As Integer = 5 To (myArray.Length - 1)
                pac = pac & Decode("", 3) & myArray(i)
            Next
            Return pac
        Catch ex As System.Exception
            ErrorLogger.c(ex)
            Return ""
        End Try
    End Function

End Class
