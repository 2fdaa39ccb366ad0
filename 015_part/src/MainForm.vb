''' <summary>
''' Shows a source's size in KB and the share a backup saves. MemoryUsageUpdater writes the source
''' size once when constructed. Refresh backs up only when ReduceCheck is checked, then updates the
''' percent and size labels. Restore undoes the backup only if that percent was positive.
''' StartupTaskEntry supplies translated title and label text for INamedAction and forwards Run and
''' Stop to one he instance.
''' </summary>
Public Class MemoryUsageUpdater
    Private ReadOnly _assignBit As Label
    Private ReadOnly DownBit As Label
    Public ReduceCheck As CaptionCheckBox
    Private _ppm As Long
    Public MemoryStatus As RegistryHiveBackup

    Public Sub New(parent As CaptionCheckBox, sizeLabel As Label, label3 As Label, label4 As Label, status As RegistryHiveBackup)
        Me.ReduceCheck = parent
        _assignBit = label3
        DownBit = label4
        Me.MemoryStatus = status
        sizeLabel.Text = FormatNumber(Me.MemoryStatus.SourceLength / 1024.0F, 2)
    End Sub

    Public Function Refresh() As Boolean
        Dim ClearPumps As Int32 = 7

        ' The checkbox is disabled before the Checked test, so it ends up disabled on both return
        ' paths.
        ReduceCheck.Enabled = False
        If Not ReduceCheck.Checked Then Return False
        Me.MemoryStatus.CreateBackup()
        ' Percent saved, truncated toward zero: a source of 2000 and a backup of 1500 give 100 -
        ' 75 = 25.
        Me._ppm = CLng(Fix(100 - (CDbl(Me.MemoryStatus.BackupLength) / CDbl(Me.MemoryStatus.SourceLength)) * 100))
        DownBit.Text = String.Format(Module1.Decode("", ClearPumps), Me._ppm)
        _assignBit.Text = FormatNumber(Me.MemoryStatus.BackupLength / 1024.0F, 2)
        Return Me._ppm > 0
    End Function

    Public Sub Restore()
        ' _ppm stays 0 until a Refresh computes a positive value, so calling Restore before then
        ' does nothing.
        If Me._ppm > 0 Then
            Me.MemoryStatus.RestoreBackup()
        End If
    End Sub
End Class

Friend Class StartupTaskEntry
    Implements INamedAction

    Private ReadOnly _helpWidget As he

    Public Sub New()
        _helpWidget = New he()
    End Sub

    Public ReadOnly Property Title As String
        Get
            Dim funName As Int32 = 11

            Return Translations.Tr(Module1.Decode("", funName), 1884, New Object() {})
        End Get
    End Property

    Private Function GetTitle() As String Implements INamedAction.a
        Return Me.Title
    End Function

    Public ReadOnly Property Label As String Implements INamedAction.Label
        Get
            Dim create As Int32 = 14

            Return Translations.Tr(Module1.Decode("", create), 1885, New Object() {})
        End Get
    End Property

    Public Sub Run() Implements INamedAction.Run
        CType(_helpWidget, i5(Of s)).a(True)
    End Sub

    Public Sub [Stop]()
        CType(_helpWidget, i5(Of s)).j()
    End Sub
End Class
