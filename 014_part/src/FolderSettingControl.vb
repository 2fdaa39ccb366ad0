' Shows one folder setting as a title and a link label, backed by an IFolderTweaker that supplies
' the name, current folder and description. Assigning Tweaker fills the display and records the
' starting folder. Clicking the link opens a folder browser, writes the accepted path to the
' tweaker and marks the control modified. The constructor registers the control with
' RestorableRegistry, through which Restore writes the recorded folder back and RefreshValue
' re-reads the tweaker.
Imports Interfaces
Imports Localizator

Public Class FolderSettingControl
    Implements IRestorable

    Private _currentValue As String
    Private _originalValue As String
    Private _modified As Boolean
    Private _toolTip As ToolTip
    Private _tweaker As IFolderTweaker

    Sub New()
        Me.InitializeComponent()
        _toolTip = New ToolTip()
        RestorableRegistry.Register(Me)

        Me.lblTitle.ForeColor = Theme.LabelForeground
        Me.lnkFolder.LinkColor = Theme.TypeLink
    End Sub

    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property

    Public Property CurrentValue() As String
        Get
            Return _currentValue
        End Get
        Set(ByVal value As String)
            _currentValue = value
            ' A Nothing, empty or whitespace-only value such as "   " shows the localized
            ' placeholder, while _currentValue still keeps the raw value.
            If Not _currentValue Is Nothing AndAlso _currentValue.Trim().Length <> 0 Then
                lnkFolder.Text = value
            Else
                lnkFolder.Text = SG.Get(1177, "<click to change folder>")
            End If
        End Set
    End Property

    Public WriteOnly Property Tweaker() As IFolderTweaker
        Set(ByVal value As IFolderTweaker)
            _tweaker = value
            If value Is Nothing Then Return
            ' A Vista-only tweaker disables the control, but its title, folder and tooltip are
            ' still loaded below.
            If VistaOnlyAttribute.IsVistaOnly(_tweaker) Then
                Me.Enabled = False
            Else
                Me.Enabled = True
            End If
            ' If reading the tweaker throws, the error is logged and the fields not yet reached,
            ' including _originalValue, keep their earlier values.
            Try
                Title = _tweaker.Name
                Dim folder As String = _tweaker.Value
                CurrentValue = folder
                _originalValue = folder
                _toolTip.SetToolTip(Me, _tweaker.Description)
            Catch ex As Exception
                ErrorLogger.Report(ex)
            End Try
        End Set
    End Property

    Public Function IsModified() As Boolean Implements IRestorable.IsModified
        Return _modified
    End Function

    Public Sub Restore() Implements IRestorable.Restore
        ' Only the tweaker is reset here; the link text keeps the last chosen folder until
        ' RefreshValue re-reads it.
        _tweaker.Value = _originalValue
        _modified = False
    End Sub

    Public Sub RefreshValue() Implements IRestorable.RefreshValue
        If _tweaker Is Nothing Then Return
        CurrentValue = _tweaker.Value
    End Sub

    Private Sub lnkFolder_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            Dim dialog As New FolderBrowserDialog()
            dialog.SelectedPath = CurrentValue
            dialog.ShowNewFolderButton = True
            dialog.Description = Title

            If dialog.ShowDialog() <> DialogResult.OK Then
                Return
            End If
            ' A cancelled dialog returns above, so only an accepted choice sets the flag, even
            ' when the same folder is picked again.
            Me._modified = True
            If Not _tweaker Is Nothing Then
                _tweaker.Value = dialog.SelectedPath
            End If
            CurrentValue = dialog.SelectedPath
        Catch ex As Exception
            ErrorLogger.Report(ex)
        End Try
    End Sub

End Class
