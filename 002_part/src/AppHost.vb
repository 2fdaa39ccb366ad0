''' <summary>
''' What the screens' jobs ask of the program around them: the disk cleaner's switches, lists and size
''' text, and the views to refresh once a job has ended, so that every screen shows what the job changed.
''' </summary>
Public Module AppHost

    Public ReadOnly CleanerOptions As New CleanerSettings()
    Private ReadOnly s_refreshers As New List(Of MethodInvoker)

    ''' <summary>Keeps a view's refresh; it is run each time a job ends.</summary>
    Public Sub Invoke(ByVal refresh As MethodInvoker)
        s_refreshers.Add(refresh)
    End Sub

    ''' <summary>A job has ended: the kept refreshes run.</summary>
    Public Sub EndProgress()
        For Each refresh As MethodInvoker In s_refreshers
            refresh()
        Next
    End Sub

    ''' <summary>Bytes as megabytes with two decimals: 1572864 gives "1.50".</summary>
    Public Function ToMegabytes(ByVal bytes As Long) As String
        Return (bytes / 1048576).ToString("0.00")
    End Function

End Module

''' <summary>TempCleaner's switches and lists, by the names it reads them with.</summary>
Public Class CleanerSettings

    ''' <summary>File-name masks (Like patterns) the walk lists.</summary>
    Public e As New ArrayList()
    ''' <summary>Folders the walk leaves out: any folder whose path contains one.</summary>
    Public p As New ArrayList()
    ''' <summary>No walk of the drive: only the temp locations are read.</summary>
    Public k As Boolean
    ''' <summary>The walk lists shortcuts whose target is missing (read through the shell's COM object).</summary>
    Public g As Boolean
    ''' <summary>The walk lists 0-byte files.</summary>
    Public n As Boolean
    ''' <summary>The walk lists empty folders.</summary>
    Public i As Boolean
    ''' <summary>The walk lists folders named like junk ("~*", "FOUND.00?").</summary>
    Public m As Boolean
    ''' <summary>The walk leaves out the temp folders.</summary>
    Public l As Boolean
    ''' <summary>The walk takes only files that are not hidden (r), not encrypted (q), or neither (both).</summary>
    Public r As Boolean
    Public q As Boolean
    ''' <summary>Switches that let the walk start without a check of their own.</summary>
    Public h As Boolean
    Public j As Boolean

End Class
