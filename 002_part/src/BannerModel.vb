Public Enum NotificationLevel
    [Default]
    Notification
    Message
    MessageEx
    Information
    Warning
    [Error]
End Enum

''' <summary>
''' One notice for the progress panel: who posted it (its hash), how grave it is, its texts and the
''' action its button runs.
''' </summary>
Public Class BannerModel

    Public ReadOnly Hash As String
    Public ReadOnly AlertType As NotificationLevel
    Public ReadOnly Caption As String
    Public ReadOnly Message As String
    Public ReadOnly CmdText As String
    Public ReadOnly ActionAsync As MethodInvoker
    Public ActionSync As Action(Of Object)
    Public ActionParam As Object
    Public ExpandBtnVisible As Boolean = True
    Public RaiseClickEvent As Boolean = True
    ''' <summary>Once dismissed, the notice stays away (the panel's ignore list).</summary>
    Public m_bOneShot As Boolean = True
    Public ExpiryTime As DateTime = DateTime.MaxValue

    Public Sub New(ByVal hash As String, ByVal level As NotificationLevel, ByVal caption As String, ByVal message As String)
        Me.New(hash, level, caption, message, Nothing, Nothing)
    End Sub

    Public Sub New(ByVal hash As String, ByVal level As NotificationLevel, ByVal caption As String, ByVal message As String, ByVal cmdText As String, ByVal action As MethodInvoker)
        Me.Hash = hash
        Me.AlertType = level
        Me.Caption = caption
        Me.Message = message
        Me.CmdText = cmdText
        Me.ActionAsync = action
    End Sub

End Class

''' <summary>Orders notices with the gravest first.</summary>
Public Class QueueItemComparer
    Implements IComparer(Of BannerModel)

    Public Function Compare(ByVal x As BannerModel, ByVal y As BannerModel) As Integer Implements IComparer(Of BannerModel).Compare
        Return y.AlertType.CompareTo(x.AlertType)
    End Function

End Class

''' <summary>Where notices are posted and taken back.</summary>
Public Interface IItemQueue
    Sub AddPendingItem(ByVal na As BannerModel)
    Sub AddName(ByVal hash As String)
End Interface
