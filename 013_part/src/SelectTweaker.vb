Imports INT
Imports Localizator

Partial Public Class SelectTweaker
    Inherits TweakBase
    Implements Interfaces.ISelectTweaker

    Private Class PlainSelection
        Inherits SelectionBase

        Protected Overrides ReadOnly Property Data As Byte()
            Get
                Return New Byte() {&H90, &H12, &H1, &H80, &H10, &H0, &H0, &H0}
            End Get
        End Property

        Protected Overrides ReadOnly Property IsEnabled As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsVisible As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowsMultiple As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowsRange As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsHidden As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsRequired As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayName As String
            Get
                Return Localizator.SG.Tr(NN.NN, 1792)
            End Get
        End Property

        Public Overrides ReadOnly Property Tooltip As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    Private Class ToggleSelection
        Inherits SelectionBase

        Protected Overrides ReadOnly Property Data As Byte()
            Get
                Return New Byte() {&H90, &H12, &H1, &H80, &H10, &H0, &H0, &H0}
            End Get
        End Property

        Protected Overrides ReadOnly Property IsEnabled As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsVisible As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowsMultiple As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowsRange As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsHidden As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsRequired As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayName As String
            Get
                Return Localizator.SG.Tr(NN.NN, 2386)
            End Get
        End Property

        Public Overrides ReadOnly Property Tooltip As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    Private Class ToggleSelectionEx
        Inherits SelectionBase

        Protected Overrides ReadOnly Property Data As Byte()
            Get
                Return New Byte() {&H90, &H12, &H3, &H80, &H10, &H0, &H0, &H0}
            End Get
        End Property

        Protected Overrides ReadOnly Property IsEnabled As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsVisible As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowsMultiple As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowsRange As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsHidden As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsRequired As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayName As String
            Get
                Return Localizator.SG.Tr(NN.NN, 2387)
            End Get
        End Property

        Public Overrides ReadOnly Property Tooltip As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    Private Class RangeSelection
        Inherits SelectionBase

        Protected Overrides ReadOnly Property Data As Byte()
            Get
                Return New Byte() {&H90, &H32, &H7, &H80, &H10, &H0, &H0, &H0}
            End Get
        End Property

        Protected Overrides ReadOnly Property IsEnabled As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsVisible As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowsMultiple As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowsRange As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsHidden As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsRequired As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayName As String
            Get
                Return Localizator.SG.Tr(NN.NN, 2388)
            End Get
        End Property

        Public Overrides ReadOnly Property Tooltip As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    Private Class FullSelection
        Inherits SelectionBase

        Protected Overrides ReadOnly Property Data As Byte()
            Get
                Return New Byte() {&H90, &H3E, &H7, &H80, &H10, &H0, &H0, &H0}
            End Get
        End Property

        Protected Overrides ReadOnly Property IsEnabled As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsVisible As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowsMultiple As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowsRange As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsHidden As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsRequired As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayName As String
            Get
                Return Localizator.SG.Tr(NN.NN, 2389)
            End Get
        End Property

        Public Overrides ReadOnly Property Tooltip As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

End Class
