Public Class ProgressIndicator

#Region " Fields "
    Private x As Integer          ' current position of the image

    Private timer As System.Threading.Thread
    Private running As Boolean    ' true while the animation runs
    Private ReadOnly followProgress As Boolean ' grow up to the progress instead of sweeping

    Private greenLength As Integer     ' width of the progress part
    Private ReadOnly stepImage As Image      ' image used to show the current state
    Private ReadOnly imageWidth As Integer = 50
    Private ReadOnly moveForward As Boolean = True
    Private ReadOnly SyncRoot As New Object
#End Region

    Sub New()
        InitializeComponent()

        Dim path As String = If(Theme.IS_64_BIT_OS, "Resources\big.png", "Resources\small.png")
        stepImage = ImageLoader.Load(path)

        ' keep a copy of its own
        stepImage = CType(stepImage.Clone(), Image)
        Me.imageWidth = stepImage.Width

        Me.followProgress = False
    End Sub

    Public Sub Start()
        Me.timer = New Threading.Thread(AddressOf Work)
        Me.timer.Priority = Threading.ThreadPriority.Highest
        Me.timer.Name = "stepper"

        ' start the thread
        Me.running = True
        Me.timer.Start()
    End Sub

    Public Sub [Stop]()
        Try
            SyncLock SyncRoot
                ' set the flag to stopped state
                Me.running = False
            End SyncLock

            ' wait for the thread to finish
            If Me.timer.IsAlive Then
                Select Case System.Threading.Thread.CurrentThread.ManagedThreadId
                    Case Me.timer.ManagedThreadId
                        Return
                    Case Else
                        Me.timer.Join()
                End Select
            End If
        Catch ex As Exception
            ErrorLogger.Catch(ex)
        End Try
    End Sub

    Public Sub SetProgress(ByVal value As Integer)
        Me.greenLength = value * Me.Width \ 100
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        SyncLock SyncRoot
            With e.Graphics
                MyBase.OnPaint(e)

                Dim pen As New Pen(Theme.LightGrayDark)
                Dim fill = pen.Brush
                Dim imgX = Me.Width * Me.x \ Me.Width

                ' draw the image
                .DrawImage(Me.stepImage, imgX - Me.imageWidth \ 2, 1)

                ' now paint the rectangle again to hide the ends
                ' of image that could have been drawn out of bounds
                Dim pnt As New Pen(Theme.LightGrayDark)
                Dim rect As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
                .DrawRectangle(pnt, rect)

                If Me.greenLength > 0 Then
                    .DrawString(String.Concat(Me.greenLength * 100 \ Me.Width, "") _
                    , Me.Font, fill, Me.Width \ 2 - 10, 1)
                End If
            End With
        End SyncLock
    End Sub


    Private Sub Work()
        Dim k As Integer
        Dim d As Windows.Forms.MethodInvoker = Nothing

        If Me.DesignMode Then
            Return
        End If
        k = Me.stepImage.Width

        While Me.running
            If Me.IsDisposed Then
                Return
            End If

            If Me.followProgress Then
                ' grow up to the progress
                If x < Me.greenLength Then
                    x += 1
                End If
            Else
                If Me.moveForward Then
                    x += 3
                Else
                    x -= 3
                End If

                ' start again once the image has left the control
                If x > Me.Width + k Then
                    x = -k
                End If
            End If

            Try
                If Not Me.IsDisposed Then
                    If Me.IsHandleCreated Then
                        If Not Me.running Then
                            Return
                        End If

                        ' set the delegate once and reuse it
                        If d Is Nothing Then
                            d = New MethodInvoker(AddressOf timer_Elapsed)
                        End If
                        Me.BeginInvoke(d)
                    End If
                End If
            Catch
                Return
            End Try

            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Sub timer_Elapsed()
        If Not Me.running Then
            Return
        End If
        Me.Refresh()
    End Sub

End Class
