''' <summary>
''' Offers a single choice among the drive letters that no logical drive currently uses. Values
''' builds the list lazily through LoadDrives, which wraps each free letter in a nested tweaker. All
''' those tweakers share one array, and setting any one's Value clears every other, so at most one
''' letter stays selected.
''' </summary>
Public Class DriveSelectTweaker
    Implements Interfaces.ISelectTweaker
    Dim _items() As Interfaces.IBooleanTweaker
    Private Class DriveLetterTweaker
        Implements Interfaces.IBooleanTweaker
        ''' <summary>
        ''' This is the same array the outer class holds, so tweakers stored after this one is built
        ''' are still reached by the setter.
        ''' </summary>
        Private _parent_items() As DriveLetterTweaker
        Private _value As Boolean
        Private driveLetter As Char
        Public Sub New(ByVal driveLetter As Char, ByVal parent_items() As DriveLetterTweaker)
            Me.driveLetter = driveLetter
            Me._parent_items = parent_items
        End Sub

        Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
            Get
                Return driveLetter.ToString
            End Get
        End Property

        Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
            Get
                Return Translations.Tr("Выбор диска", 1832, New Object() {})
            End Get
        End Property

        Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
            Get
                Return _value
            End Get
            Set(ByVal value As Boolean)
                ' Clearing every entry first, this one included, makes the choice exclusive;
                ' setting False therefore leaves nothing selected.
                For Each i As DriveLetterTweaker In _parent_items
                    i._value = False
                Next
                _value = value
            End Set
        End Property

    End Class

    Public Sub LoadDrives()
        Dim drives As String() = DosDevices.Kernel32.GetLogicalDriveStrings()
        Dim driveLetters As New List(Of Char)
        Dim driveLetter As Char = "A"c
        ' Each letter is added, then removed again if some drive string starts with it, compared
        ' in upper case; with C:\ and D:\ present the list holds A, B and E through Z.
        While driveLetter <= "Z"c
            driveLetters.Add(driveLetter)
            For Each drive As String In drives
                If (drive(0).ToString.ToUpper = driveLetter.ToString.ToUpper) Then
                    driveLetters.Remove(driveLetter)
                    Exit For
                End If
            Next
            driveLetter = ChrW(AscW(driveLetter) + 1)
        End While
        ' If every letter is in use the count is zero and the upper bound is -1, which gives an
        ' empty array.
        _items = New DriveLetterTweaker(driveLetters.Count - 1) {}
        Dim index As Integer = 0
        For Each letter As Char In driveLetters
            ' _items was created as a DriveLetterTweaker array, so the cast succeeds and every
            ' tweaker receives that same array.
            _items(index) = New DriveLetterTweaker(letter, DirectCast(_items, DriveLetterTweaker()))
            index += 1
        Next

    End Sub

    Private ReadOnly Property Name() As String Implements Interfaces.ISelectTweaker.Name
        Get
            Return Translations.Tr("Диск для изоляции", 1831, New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.ISelectTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Values() As Interfaces.IBooleanTweaker() Implements Interfaces.ISelectTweaker.Values
        Get
            If (_items Is Nothing) Then LoadDrives()
            Return _items
        End Get
    End Property

End Class
