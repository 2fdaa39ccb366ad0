''' <summary>
''' Shows a modal progress dialog while a supplied MethodInvoker runs, and closes it when the work
''' ends. ShowWaitDialog and its two wrappers create the dialog, store the method and the optional
''' parent, and block in ShowDialog. The load handler starts the progress indicator and a background
''' thread that runs _Method. That thread runs the method itself or, when a parent is given,
''' marshals it onto the parent's UI thread, then stops the indicator and closes the dialog through
''' Invoke. Failures are reported through the shared MainForm, which must be set first.
''' </summary>
Public Class WaitDialog

    ''' <summary>
    ''' Serves as the parent in RunWaitDialogOnMain and as the UI thread for error reporting in
    ''' _Method.
    ''' </summary>
    Public Shared MainForm As System.Windows.Forms.Form

    Private m_method As System.Windows.Forms.MethodInvoker
    Private m_parent As System.Windows.Forms.Form
    Private m_thread As System.Threading.Thread

#Region " Constructor "

    ''' <summary>
    ''' Create new instance of the wait dialog
    ''' </summary>
    Private Sub New()
        Me.InitializeComponent()
        m_gcMain.LookAndFeel.SkinName = "Black"
        m_gcMain.BackColor = Theme.BackgroundColor
    End Sub

#End Region

#Region " Functions "

    ''' <summary>
    ''' Display the wait dialog in dialog mode with specified parameters
    ''' </summary>
    ''' <param name="parent">Parent window</param>
    ''' <param name="text">Text to display</param>
    ''' <param name="method">Method to call in the thread</param>
    Public Shared Sub ShowWaitDialog(ByVal parent As Form, ByVal text As String, ByVal method As System.Windows.Forms.MethodInvoker)
        ' A null method is thrown and caught here, so it reaches only ErrorLogger.b and the caller
        ' sees no exception.
        Try
            If method Is Nothing Then
                Throw New ArgumentException("watcher")
            End If
            Dim progress As New WaitDialog
            progress.m_method = method

            ' The parent is used only as the Invoke target in _Method, not as the owner of the
            ' dialog.
            progress.m_parent = parent
            progress.findTextLbl.Text = text
            ' Blocks until _Method closes the dialog.
            progress.ShowDialog()
        Catch ex As System.Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Display the wait dialog in dialog mode with specified parameters
    ''' </summary>
    ''' <param name="method">Method dor running in the thread</param>
    Public Shared Sub RunWaitDialog(ByVal method As System.Windows.Forms.MethodInvoker)
        Try
            ' A Nothing parent makes _Method call the method directly on the background thread.
            ShowWaitDialog(Nothing, Localizator.SG.Get(1886, "", New Object() {}), method)
        Catch ex As System.Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Public Shared Sub RunWaitDialogOnMain(ByVal text As String, ByVal method As System.Windows.Forms.MethodInvoker)
        Try
            ' With MainForm as parent, the method runs on the main form's UI thread while the
            ' background thread waits for it.
            ShowWaitDialog(MainForm, text, method)
        Catch ex As System.Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Start thread
    ''' </summary>
    Private Sub _MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            m_progress.Start()
            Me.m_thread = New System.Threading.Thread(New System.Threading.ParameterizedThreadStart(AddressOf _Method))
            Me.m_thread.Priority = System.Threading.ThreadPriority.Normal
            ' A background thread does not keep the process alive if the application exits while
            ' it runs.
            Me.m_thread.IsBackground = True
            m_thread.Start()
        Catch ex As System.Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

#End Region

#Region " ThreadWorker "

    ''' <summary>
    ''' The method that will be called when the thread is started.
    ''' </summary>
    Private Sub _Method(ByVal arg As Object)
        Try
            Try
                If Me.m_parent Is Nothing Then
                    Me.m_method.Invoke()
                Else
                    ' Invoke blocks the worker until the method finishes on the parent's UI
                    ' thread, so the dialog closes only after that.
                    Me.m_parent.Invoke(Me.m_method)
                End If
            Catch thread As System.Threading.ThreadAbortException
                ' An aborted worker only shows a localized notice; the Finally block still stops
                ' the indicator and closes the dialog.
                Notifier.b(Localizator.SG.Get(1887, "", New Object() {}))
                Return
            Catch ex As System.Exception
                Dim exceptionToPassInCtx As System.Exception = ex

                ' The dialog closes before the error is reported on the main form's thread.
                Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Close))
                ' The match is case-sensitive and depends on the message text. Matching errors get
                ' a localized notice and are logged with ErrorLogger.c instead of ErrorLogger.b.
                If exceptionToPassInCtx.Message.Contains("access is denied") Then
                    MainForm.Invoke(New System.Windows.Forms.MethodInvoker(Sub() Notifier.b(Localizator.SG.Get(1888, "", New Object() {}))))
                    ErrorLogger.c(exceptionToPassInCtx)
                    Return
                End If
                MainForm.Invoke(New System.Windows.Forms.MethodInvoker(Sub() ErrorLogger.b(exceptionToPassInCtx)))
                Return
            End Try
        Finally
            ' Runs after every path, including the Returns above, so Close is invoked a second
            ' time after an error. Any exception here is logged through ErrorLogger.a.
            Try
                m_progress.Stop()
                Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Close))
            Catch ex As System.Exception
                ErrorLogger.a(ex)
            End Try
        End Try
    End Sub

#End Region

End Class
