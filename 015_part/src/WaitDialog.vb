' Shows a modal wait dialog with a scrolling progress bar while a delegate runs on a background
' thread. Every ShowWaitDialog overload ends in the three-argument one, which stores the delegate,
' owner and label text on a new dialog and blocks in ShowDialog. WaitDialog_Shown starts the
' thread, and RunFunction calls the delegate, reports failures and closes the dialog in its
' Finally block.
Imports System.Threading

Public Class WaitDialog


    ''' <summary>
    ''' Простой коструктор обуектов данного класса
    ''' </summary>
    Private Sub New()
        InitializeComponent()
        GroupControl1.LookAndFeel.SkinName = "HV"
        GroupControl1.BackColor = Theme.ag
        RefreshTexts()
    End Sub

    ''' <summary>
    ''' Добавление на лету языковой поддержки
    ''' </summary>
    Public Sub RefreshTexts()
        GroupControl1.Text = Translations.Tr("Отмена", 1176, New Object() {})
        Me.Text = Translations.Tr("Пожалуйста, подождите ...", 1889, New Object() {})
    End Sub


#Region "Вывод диалога - hi-level"
    ''' <summary>
    ''' Очевидно основная функция отображения
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <param name="text"></param>
    ''' <param name="function_"></param>
    ''' <remarks></remarks>
    Public Shared Sub ShowWaitDialog(ByVal owner As Form, ByVal text As String, ByVal function_ As MethodInvoker)
        Try
            ' The check sits inside Try, so a missing delegate is logged rather than thrown to the
            ' caller.
            If (function_ Is Nothing) Then Throw (New ArgumentException("function_"))
            Dim p As New WaitDialog()
            p.function_ = function_
            p._owner = owner
            p._textLabel.Text = text
            p.ShowDialog()
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Private Shared Sub ShowCancelledMessage()
        MessageService.b(Translations.Tr("Пожалуйста, подождите ...", 1888, New Object() {}))
    End Sub
    Public Shared Sub ShowWaitDialog(ByVal function_ As MethodInvoker)
        Try
            ' A Nothing owner makes RunFunction call the delegate directly on the background
            ' thread.
            ShowWaitDialog(Nothing, Translations.Tr("Нет", 1886, New Object() {}), function_)
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Owner used by the text-only overload, and the form on whose thread RunFunction reports
    ''' errors.
    ''' </summary>
    Public Shared _ownerForm As Form

    Private Shared _cancelledMessage As MethodInvoker
#End Region


    ''' <summary>
    ''' Отображение объекта класса WaitDialog
    ''' </summary>
    ''' <param name="text">Текст над полосой - строка состояния исполняемой задачи</param>
    ''' <param name="function_">Рабочая функция</param>
    Public Shared Sub ShowWaitDialog(ByVal text As String,
                                      ByVal function_ As MethodInvoker)
        Try
            ShowWaitDialog(_ownerForm, text, function_)
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    'Associate the control with a thread
    Dim thread_ As Thread


    'И непосредственно исполняемая функция
    Dim function_ As MethodInvoker

    'Форма, в потоке которой выполняется функция
    Dim _owner As Form

    Private Sub WaitDialog_Shown(ByVal sender As Object, ByVal e As EventArgs)
        Try
            progressBar.StartScroll()
            ' RunFunction takes an Object, so this is a parameterized start and Start() passes
            ' Nothing; as a background thread it won't keep the process alive.
            Dim th As New Thread(AddressOf RunFunction)
            th.Priority() = ThreadPriority.Normal
            th.IsBackground = True
            thread_ = th
            th.Start()                                                      ' командуем потоку начать выполнение
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Seems to be a thread instruction
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RunFunction(ByVal obj As Object)
        Try
            If (_owner Is Nothing) Then
                function_()
            Else
                ' With an owner the delegate runs on the owner's UI thread, and this thread waits
                ' until it finishes.
                _owner.Invoke(function_)
            End If
        Catch ex As ThreadAbortException
            MessageService.b(Translations.Tr("[Операция отменена или прервана]", 1887, New Object() {}))
        Catch ex As Exception
            Dim holder As New ExceptionHolder
            holder.Error = ex
            Me.Invoke(New MethodInvoker(AddressOf Me.Close))
            ' A case-sensitive substring test on the message picks the cancellation path, which
            ' shows a message instead of logging through LogError.
            If (holder.Error.Message.Contains("Canceled")) Then
                If (_cancelledMessage Is Nothing) Then _cancelledMessage = New MethodInvoker(AddressOf ShowCancelledMessage)
                _ownerForm.Invoke(_cancelledMessage)
                ErrorLogger.c(holder.Error)
            Else
                _ownerForm.Invoke(New MethodInvoker(AddressOf holder.LogError))
            End If
        Finally
            Try
                'And leave the thread not to speculate in one plase
                progressBar.StopScroll()
                ' This runs on every path so ShowDialog can return; Close goes through Invoke so
                ' it runs on the dialog's own thread.
                Me.Invoke(New MethodInvoker(AddressOf Me.Close))
            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Carries the caught exception so that LogError can be invoked on the owner form's thread as a
    ''' parameterless delegate.
    ''' </summary>
    Private NotInheritable Class ExceptionHolder
        Public [Error] As Exception

        Public Sub LogError()
            ErrorLogger.b(Me.Error)
        End Sub
    End Class

End Class
