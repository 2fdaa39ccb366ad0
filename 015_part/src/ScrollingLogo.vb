Imports System.Threading

''' <summary> 
''' A control that scrolls an animated image across its area and shows the current percentage.
''' </summary>
Public Class ScrollingLogo
    Inherits UserControl

    ' Bar parameters:

    ''' <summary> 
    ''' The scrolling step in pixels.
    ''' </summary>
    Private Const cnNumberOfBars As Integer = 3

    ''' <summary> 
    ''' Indexing variable.
    ''' </summary>
    Private _index As Integer

    ''' <summary> 
    ''' The thread that runs the animation.
    ''' </summary>
    Private _thread As Thread

    ''' <summary> 
    ''' Running flag.
    ''' </summary>
    Private _running As Boolean

    ''' <summary> 
    ''' Determines whether the image follows the current value (True) or scrolls continuously (False).
    ''' </summary>
    Private ReadOnly _carefree As Boolean

    ''' <summary> 
    ''' Whether the image moves forward (True) or backward (False).
    ''' </summary>
    Private ReadOnly _forward As Boolean = True

    ''' <summary> 
    ''' Thread synchronization object.
    ''' </summary>
    Private ReadOnly changeLocker As New Object()

    ''' <summary> 
    ''' The width of the image.
    ''' </summary>
    Private ReadOnly _elementWidth As Integer = 50

    ''' <summary> 
    ''' Current value.
    ''' </summary>
    Private _currentValue As Integer

    ''' <summary> 
    ''' Bar image.
    ''' </summary>
    Private ReadOnly barImage As Image

    ''' <summary> 
    ''' Initializes a new instance of the <see cref="ScrollingLogo"/> class.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()

        ' Get the picture from the resources if available:
        Dim fileName As String
        If Theme.UseBraille Then
            fileName = "Braille.gif"
        Else
            fileName = "Wheel.gif"
        End If

        barImage = ImageLoader.Load(fileName)
        barImage = DirectCast(barImage.Clone(), Image)

        _elementWidth = barImage.Width
        _carefree = False
    End Sub

    ''' <summary> 
    ''' Starts the <see cref="ScrollingLogo"/>.
    ''' </summary>
    Public Sub StartScroll()
        Const CThread As String = "Wheel progressing thread"

        ' Run on thread
        Dim worked As New Thread(AddressOf ProcessWheel)
        worked.Priority = ThreadPriority.Highest
        worked.Name = CThread
        _thread = worked

        _running = True
        _thread.Start()
    End Sub

    ''' <summary> 
    ''' Stops the <see cref="ScrollingLogo"/>.
    ''' </summary>
    Public Sub StopScroll()
        Try
            SyncLock changeLocker
                _running = False
            End SyncLock

            ' Wait while thread finishes
            If Not _thread.IsAlive Then
                Return
            End If

            If Thread.CurrentThread.ManagedThreadId = _thread.ManagedThreadId Then
                Return
            End If

            _thread.Join()
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary> 
    ''' Gets or sets the progressed value of the <see cref="ScrollingLogo"/>.
    ''' </summary>
    Public Property ScrollPercent() As Integer
        Get
            Return _currentValue * 100 \ Me.Width
        End Get

        Set(ByVal value As Integer)
            Me._currentValue = value * Me.Width \ 100
        End Set
    End Property

    ''' <summary> 
    ''' Paints the <see cref="ScrollingLogo"/> on the form.
    ''' </summary>
    ''' <param name="e"> 
    ''' The <see cref="PaintEventArgs"/> instance containing the event data.
    ''' </param>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        SyncLock changeLocker

            Dim gx As Graphics = e.Graphics
            MyBase.OnPaint(e)

            Dim textPen As New Pen(Theme.BorderColor)
            Dim textBrush As Brush = textPen.Brush
            Dim xIndex As Integer = Width * _index \ Width

            gx.DrawImage(barImage, xIndex - _elementWidth \ 2, 1)

            Dim border As Pen = New Pen(Theme.BorderColor)
            Dim rectf As New Rectangle(0, 0, Width - 1, Height - 1)
            gx.DrawRectangle(border, rectf)

            If _currentValue > 0 Then
                ' Draw value as well:
                gx.DrawString((_currentValue * 100 \ Width) & "%", Font, textBrush, Width \ 2 - 10, 1)
            End If
        End SyncLock
    End Sub

    ''' <summary> 
    ''' Processes the animation in the separate thread.
    ''' </summary>
    Private Sub ProcessWheel()
        Dim action As MethodInvoker = Nothing

        If Me.DesignMode Then
            Return
        End If

        Dim imageWidth As Integer
        imageWidth = barImage.Width

        Do
            If Not _running OrElse IsDisposed Then
                Return
            End If

            If _carefree Then
                ' Follow the current value:
                If _index < _currentValue Then
                    _index += 1
                End If
            Else
                If _forward Then
                    _index += cnNumberOfBars
                Else
                    _index -= cnNumberOfBars
                End If

                If _index > Me.Width + imageWidth Then
                    _index = -imageWidth
                End If
            End If

            Try
                ' Asynchronously run animation:
                If Not IsDisposed AndAlso Me.IsHandleCreated Then
                    If Not _running Then
                        Return
                    End If

                    If action Is Nothing Then
                        action = AddressOf Me.PerformProgress
                    End If

                    Me.BeginInvoke(action)
                End If
            Catch
                Return
            End Try

            ' Retry delay:
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary> 
    ''' Repaints the control while running.
    ''' </summary>
    Private Sub PerformProgress()
        If Not _running Then
            Return
        End If
        Me.Refresh()
    End Sub
End Class
