''' <summary>
''' Posts the program's notices to the progress panel the main window attaches, and takes them back.
''' </summary>
Public Module ConfigStore

    Private s_queue As IItemQueue

    Public Sub Attach(ByVal queue As IItemQueue)
        s_queue = queue
    End Sub

    ''' <summary>Shows a notice, replacing any earlier one of the same hash.</summary>
    Public Sub a(ByVal notice As BannerModel)
        If s_queue IsNot Nothing Then s_queue.AddPendingItem(notice)
    End Sub

    ''' <summary>Takes back the notices of the given hash.</summary>
    Public Sub a(ByVal hash As String)
        If s_queue IsNot Nothing Then s_queue.AddName(hash)
    End Sub

End Module
