' A Windows Forms control that shows a caption and a clickable folder path and keeps them in step
' with an IFolderTweaker. Assigning Tweaker copies the tweaker's name, value and description into
' the control and remembers the value as the original. Clicking the link opens a folder browser,
' and on OK the chosen path goes to the tweaker and the display and the control is marked
' modified. Restore writes the remembered original back to the tweaker and clears that mark, while
' RefreshValue only re-reads the display from the tweaker.
Imports Interfaces

Public Class FolderPathControl
    Implements Interfaces.IRestorable

    Private _value As String
    ''' <summary>
    ''' Captured only when Tweaker is assigned a non-Nothing value, so later RefreshValue or dialog
    ''' changes never move the point Restore returns to.
    ''' </summary>
    Private _originalValue As String
    ''' <summary>
    ''' Becomes True only after an OK in the folder dialog and goes back to False only in Restore.
    ''' </summary>
    Private _modified As Boolean
    Private _toolTip As System.Windows.Forms.ToolTip
    Private _tweaker As IFolderTweaker

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        _toolTip = New System.Windows.Forms.ToolTip
        RestorableRegistry.a(Me)
        Label1.ForeColor = Theme.aj
        LinkLabel1.LinkColor = Theme.af
    End Sub

    Public Property Caption() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            Label1.Text = Value
        End Set
    End Property


    Public Property Value() As String
        Get
            Return _value
        End Get
        Set(ByVal Value As String)
            _value = Value
            ' Nothing or a whitespace-only value shows translated placeholder text in the link,
            ' but _value still keeps the raw input, so the Value getter returns it unchanged.
            If _value Is Nothing OrElse _value.Trim.Length = 0 Then
                LinkLabel1.Text = Translations.Tr(Decode("", 4), 1177)
            Else
                LinkLabel1.Text = Value
            End If
        End Set
    End Property

    Public Property Tweaker() As IFolderTweaker
        Get
            Return _tweaker
        End Get
        Set(ByVal Value As IFolderTweaker)
            _tweaker = Value
            If Not Value Is Nothing Then
                ' Enabled is set before the Try, so it still applies when reading the tweaker's
                ' members throws.
                Me.Enabled = Not VistaOnlyAttribute.IsVistaOnly(_tweaker)
                Try
                    Me.Caption = _tweaker.Name
                    Dim v As String = _tweaker.Value
                    Me.Value = v
                    ' Taken from the same read as the display value, so the shown path and the
                    ' restore point match at assignment time.
                    _originalValue = v
                    _toolTip.SetToolTip(Me, _tweaker.Description)
                Catch ex As System.Exception
                    ' The exception is handed to ErrorLogger.b and not rethrown, so a faulty
                    ' tweaker leaves the control partly filled instead of failing the assignment.
                    ErrorLogger.b(ex)
                End Try
            End If
        End Set
    End Property
    Public Function IsModified() As Boolean
        Return _modified
    End Function

    Public Sub Restore() Implements Interfaces.IRestorable.Restore
        _tweaker.Value = _originalValue
        _modified = False
    End Sub

    Public Sub RefreshValue() Implements Interfaces.IRestorable.RefreshValue
        If _tweaker Is Nothing Then
            Exit Sub
        End If

        ' Leaves _originalValue and _modified alone, so a later Restore still returns to the value
        ' read at assignment.
        Me.Value = _tweaker.Value
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim dialog As New FolderBrowserDialog
            ' The dialog opens at the current path, and cancelling changes nothing.
            dialog.SelectedPath = Me.Value
            dialog.ShowNewFolderButton = True
            dialog.Description = Me.Caption
            If (dialog.ShowDialog = DialogResult.OK) Then
                _modified = True
                If (Not _tweaker Is Nothing) Then
                    ' The tweaker is written before the display, and with no tweaker only the
                    ' display and the modified flag change.
                    _tweaker.Value = dialog.SelectedPath
                End If
                Me.Value = dialog.SelectedPath
            End If
        Catch ex As System.Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

End Class
