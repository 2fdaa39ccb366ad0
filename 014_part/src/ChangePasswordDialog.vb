' A modal dialog that collects the current and a new password, passes both to
' SessionManager.TryProcess and, on success, returns OK and sets SessionManager.IsActive. The
' constructor is private, so the shared Show is the only way to open it. Captions are filled from
' SG.Get in the constructor. Once the dialog is shown, a background thread toggles the help
' button's text colour, marshalling each change onto the UI thread.
Imports Localizator


Partial Public Class ChangePasswordDialog

#Region "Control initialization"

    Private Sub New()
        InitializeComponent()

        Dim TT As New ToolTip()
        TT.SetToolTip(Me.btnHelp, "")
        Me.lblCurrentPassword.Text = SG.Get(1197, "")
        Me.lblNewPassword.Text = SG.Get(1198, "")

        Me.btnOk.Text = SG.Get(1077, "")
        Me.btnCancel.Text = SG.Get(1016, "")
        Me.btnHelp.Text = SG.Get(1199, "")
        Me.Text = SG.Get(1200, "")
    End Sub

    ''' <summary>
    ''' Shadows the inherited Form.Show so callers get the modal result; each call builds a new
    ''' dialog, so nothing carries over between calls.
    ''' </summary>
    Public Shared Shadows Function Show() As DialogResult
        Return (New ChangePasswordDialog).ShowDialog()
    End Function

#End Region


#Region "Everything else"

    Private Sub lblCurrentPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Theme.d Then
                Notifier.c(SG.Get(907, ""))
            Else
                Process.Start("")
            End If

        Catch
            Notifier.b(String.Format(SG.Get(1191, ""), ""))
        End Try
    End Sub


    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Close()
    End Sub


    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Trim makes whitespace-only input count as empty, yet the untrimmed text is what reaches
        ' TryProcess.
        If Me.txtCurrentPassword.Text.Trim.Length = 0 Then
            Notifier.b(SG.Get(1192, ""))
            Return
        End If

        If Me.txtNewPassword.Text.Trim.Length = 0 Then
            Notifier.b(SG.Get(1193, ""))
            Return
        End If

        Try
            ' On a false result the dialog stays open so the user can retry.
            If Not SessionManager.TryProcess(Me.txtCurrentPassword.Text, Me.txtNewPassword.Text) Then
                Dim sMsg As String = String.Format(SG.Get(1195, ""), "", "")
                Notifier.b(SG.Get(1196, "") & sMsg)
                Return
            End If
            ' Set before Close so ShowDialog returns OK to Show's caller; closing by Cancel yields
            ' Cancel instead.
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
            Notifier.c(SG.Get(1194, "") & "")
            SessionManager.IsActive = True
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub


    Private Sub ChangePasswordDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim t As New System.Threading.Thread(AddressOf FlashHelpButton)
        ' A background thread does not keep the process alive if the application exits mid-flash.
        t.IsBackground = True
        t.Start()
    End Sub


    Private Sub FlashHelpButton()
        Try
            Dim originalColor As Color = SystemColors.ControlText

            ' Controls may only be touched on their creating thread, hence Invoke even for the
            ' read.
            Invoke(New MethodInvoker(Sub() originalColor = Me.btnHelp.ForeColor))
            ' Twenty toggles 500 ms apart give about ten seconds, ending on the original colour.
            For i As Integer = 0 To 19
                ' If the form closes between this check and Invoke, Invoke throws and the outer
                ' Catch ends the loop.
                If IsHandleCreated AndAlso Not IsDisposed Then
                    Invoke(New MethodInvoker(Sub() Me.btnHelp.ForeColor = If(Me.btnHelp.ForeColor <> Color.Red, Color.Red, originalColor)))
                End If
                If IsDisposed Then
                    Exit Sub
                End If
                System.Threading.Thread.Sleep(500)
            Next

        Catch
        End Try
    End Sub

#End Region


End Class
