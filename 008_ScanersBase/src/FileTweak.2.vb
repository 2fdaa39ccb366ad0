' Represents one file or folder found by a scan, with its path, description, size, tag, category
' and two flags, enabled and visible. Each flag can be read or changed three ways: the public
' property, the IScanTarget getter and setter methods, and, for enabled, the IBooleanTweaker Value
' property. All of these lead to the same two backing fields, so a change made through one
' interface shows through the others. For IBooleanTweaker, both Name and Description report the
' path.
Partial Public Class FileTweak
    Inherits EventArgs
    Implements IScanTarget, Interfaces.IBooleanTweaker

    ''' <summary>
    ''' Public fields set by the constructor and read by the delete logic of this class.
    ''' </summary>
    Public _path As String
    Public _description As String
    Public _size As Long
    Public _tag As String

    Public _isDirectory As Boolean
    Public _category As String

    ''' <summary>
    ''' New items start enabled and visible.
    ''' </summary>
    Private _isEnabled As Boolean = True
    Private _isVisible As Boolean = True

    Public Sub New(ByVal isDirectory As Boolean, ByVal filePath As String, ByVal fileDescription As String, ByVal fileSize As Long, ByVal fileTag As String, ByVal fileCategory As String)
        _isDirectory = isDirectory
        _path = filePath
        _description = fileDescription
        _tag = fileTag
        _category = fileCategory
        _size = fileSize


    End Sub

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return _path
        End Get

    End Property

    ''' <summary>
    ''' Value maps straight onto IsEnabled, so toggling through the tweaker interface changes the
    ''' same flag as IScanTarget.SetIsEnabled.
    ''' </summary>
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return IsEnabled
        End Get

        Set(ByVal value As Boolean)
            IsEnabled = value
        End Set
    End Property

    Public Property IsEnabled() As Boolean
        Get
            Return _isEnabled
        End Get
        Set(ByVal value As Boolean)
            _isEnabled = value
        End Set
    End Property

    Private Function GetIsEnabled() As Boolean Implements IScanTarget.GetIsEnabled
        Return IsEnabled
    End Function

    Private Sub SetIsEnabled(ByVal enabled As Boolean) Implements IScanTarget.SetIsEnabled
        IsEnabled = enabled
    End Sub

    Public ReadOnly Property FileNameString() As String
        Get
            ' FileInfo only splits the path here, and the file need not exist; "C:\tmp\a.log"
            ' gives "a.log".
            Dim fileInfo As New IO.FileInfo(_path)
            Return fileInfo.Name
        End Get

    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return _path
        End Get
    End Property

    Public ReadOnly Property DisplayText() As String
        Get
            Return GetDisplayText()
        End Get
    End Property

    Private Function GetLabel() As String Implements IScanTarget.GetLabel
        ' IScanTarget callers get the same text as DisplayText.
        Return DisplayText
    End Function

    Public Property IsVisible() As Boolean
        Get
            Return _isVisible
        End Get
        Set(ByVal value As Boolean)
            _isVisible = value
        End Set
    End Property

    Private Function GetIsVisible() As Boolean Implements IScanTarget.GetIsVisible
        Return IsVisible
    End Function

    Private Sub SetIsVisible(ByVal visible As Boolean) Implements IScanTarget.SetIsVisible
        IsVisible = visible
    End Sub

    Public Overrides Function ToString() As String
        ' For example "C:\tmp\a.log - Log file".
        Return _path & " - " & _description
    End Function

End Class
