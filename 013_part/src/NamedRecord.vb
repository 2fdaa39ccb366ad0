' Five integers followed by text marshalled inline as a fixed buffer of 128 characters, which
' holds at most 127 characters plus the terminator.
Imports System.Runtime.InteropServices

Public Structure NamedRecord
    Public FirstValue As Integer
    Public SecondValue As Integer
    Public ThirdValue As Integer
    Public FourthValue As Integer
    Public FifthValue As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)>
    Public Text As String
End Structure
