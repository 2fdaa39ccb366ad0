' Defines the five fixed levels a TweakSelector can offer, each as a private TweakLevel subclass:
' None, Few, Medium, Many and All. Each level answers the base class's boolean queries with
' constants and returns a label and an eight-byte payload. The flags form a cumulative ladder:
' each level sets every flag the level below it sets, plus more, so a check such as IsMediumOrMore
' is true for Medium, Many and All. The payloads share their first byte and their last five bytes
' and differ only in the second and third bytes. Every level's Description returns Nothing.
Partial Public Class TweakSelector
    Inherits TweakSelectorBase
    Implements Interfaces.ISelectTweaker

    ''' <summary>
    ''' Bottom rung of the ladder, where every boolean override returns False. Any flag check made
    ''' on the base class fails for this level.
    ''' </summary>
    Private Class NoneLevel
        Inherits TweakLevel

        Public Sub New()
            MyBase.New()
        End Sub

        Protected Overrides ReadOnly Property HasSelection() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property HasItems() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property HasTweaks() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsManyOrMore() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsLarge() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsMaximal() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsComplete() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsMediumOrMore() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property GetPayload() As Byte()
            Get
                ' Same bytes as FewLevel's payload, so these two levels are told apart only by
                ' their flags and label. A new array is built on each read, so a caller that
                ' changes the returned bytes does not change what the next read returns.
                Return New Byte() {&H90, &H12, &H1, &H80, &H10, &H0, &H0, &H0}
            End Get
        End Property

        Public Overrides ReadOnly Property Label() As String
            Get
                Return "None"
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                ' Returns Nothing rather than an empty string, as all five levels do.
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' First rung where HasSelection, HasItems and HasTweaks are True, while every size flag stays
    ''' False.
    ''' </summary>
    Private Class FewLevel
        Inherits TweakLevel

        Protected Overrides ReadOnly Property GetPayload() As Byte()
            Get
                ' Identical to NoneLevel's payload. When a payload is changed here, check whether
                ' None should change with it, because no shared constant links the two.
                Return New Byte() {&H90, &H12, &H1, &H80, &H10, &H0, &H0, &H0}
            End Get
        End Property

        Public Overrides ReadOnly Property Label() As String
            Get
                Return "Few"
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property

        Protected Overrides ReadOnly Property IsManyOrMore() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsLarge() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsMaximal() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsComplete() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Overrides in this class are listed in a different order than in NoneLevel. Order has no
        ''' effect on overriding, but every level must still override each flag it needs.
        ''' </summary>
        Protected Overrides ReadOnly Property IsMediumOrMore() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Sub New()
            MyBase.New()
        End Sub

        Protected Overrides ReadOnly Property HasSelection() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property HasItems() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property HasTweaks() As Boolean
            Get
                Return True
            End Get
        End Property

    End Class

    ''' <summary>
    ''' FewLevel's flags plus IsMediumOrMore; this is the lowest level where that flag is True.
    ''' </summary>
    Private Class MediumLevel
        Inherits TweakLevel

        Protected Overrides ReadOnly Property GetPayload() As Byte()
            Get
                ' Differs from FewLevel's payload only in the third byte, which is &H3 here and
                ' &H1 there.
                Return New Byte() {&H90, &H12, &H3, &H80, &H10, &H0, &H0, &H0}
            End Get
        End Property

        Public Overrides ReadOnly Property Label() As String
            Get
                Return "Medium"
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property

        Protected Overrides ReadOnly Property IsManyOrMore() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsLarge() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsMaximal() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsComplete() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The first True value for IsMediumOrMore on the ladder. Many and All also return True,
        ''' which keeps the "or more" meaning of the name consistent with the code.
        ''' </summary>
        Protected Overrides ReadOnly Property IsMediumOrMore() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Sub New()
            MyBase.New()
        End Sub

        Protected Overrides ReadOnly Property HasSelection() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property HasItems() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property HasTweaks() As Boolean
            Get
                Return True
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Adds IsManyOrMore and IsLarge to MediumLevel's flags. These two become True together here
    ''' and stay True in AllLevel, so no level has one without the other.
    ''' </summary>
    Private Class ManyLevel
        Inherits TweakLevel

        Protected Overrides ReadOnly Property GetPayload() As Byte()
            Get
                ' Compared with MediumLevel, the second byte moves from &H12 to &H32 and the third
                ' from &H3 to &H7.
                Return New Byte() {&H90, &H32, &H7, &H80, &H10, &H0, &H0, &H0}
            End Get
        End Property

        Public Overrides ReadOnly Property Label() As String
            Get
                Return "Many"
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property

        Public Sub New()
            MyBase.New()
        End Sub

        Protected Overrides ReadOnly Property HasSelection() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property HasItems() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property HasTweaks() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsManyOrMore() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsLarge() As Boolean
            Get
                ' IsLarge is True while IsMaximal below stays False, so Many counts as large but
                ' not maximal.
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsMaximal() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsComplete() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property IsMediumOrMore() As Boolean
            Get
                Return True
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Top rung, where every boolean override returns True. A new flag added to TweakLevel should
    ''' be True here if the ladder is to stay cumulative.
    ''' </summary>
    Private Class AllLevel
        Inherits TweakLevel

        Protected Overrides ReadOnly Property GetPayload() As Byte()
            Get
                ' Differs from ManyLevel's payload only in the second byte, which is &H3E here and
                ' &H32 there. The third byte stays &H7, matching Many.
                Return New Byte() {&H90, &H3E, &H7, &H80, &H10, &H0, &H0, &H0}
            End Get
        End Property

        Public Overrides ReadOnly Property Label() As String
            Get
                ' The only label of more than one word, so it does not follow the single-word
                ' pattern of the other four.
                Return "All themes"
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property

        Public Sub New()
            MyBase.New()
        End Sub

        Protected Overrides ReadOnly Property HasSelection() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property HasItems() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property HasTweaks() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsManyOrMore() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsLarge() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsMaximal() As Boolean
            Get
                ' IsMaximal and IsComplete below become True only at this level, so any check on
                ' either one picks out All alone.
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsComplete() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property IsMediumOrMore() As Boolean
            Get
                ' Kept True so that All stays a superset of Medium's flags. If this were set to
                ' False, All would fail IsMediumOrMore checks that Medium and Many pass.
                Return True
            End Get
        End Property

    End Class

End Class
