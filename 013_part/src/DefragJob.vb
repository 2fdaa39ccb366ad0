''' <summary>
''' Defragmenting job
''' </summary>
Public Class DefragJob

    ''' <summary>
    ''' Size
    ''' </summary>
    Public Size As Double

    ''' <summary>
    ''' Run mode
    ''' </summary>
    Public Strategy As RunMode

    ''' <summary>
    ''' Path to defragment
    ''' </summary>
    Public Path As String

    ''' <summary>
    ''' Priority
    ''' </summary>
    Public Priority As Integer = 100

    Public Sub New(ByVal path As String, ByVal strategy As RunMode, ByVal size As Double)
        Me.Path = path
        Me.Strategy = strategy
        Me.Size = size
    End Sub

    Public Sub New(ByVal path As String, ByVal strategy As RunMode, ByVal size As Double, ByVal priority As Integer)
        Me.Path = path
        Me.Strategy = strategy
        Me.Size = size
        Me.Priority = priority
    End Sub

End Class
