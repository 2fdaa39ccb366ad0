' Shows a modal dialog that sets a password and offers a donate button with a flashing effect.
' ShowDialog2 is the only way to open it, and it returns OK only after credentials are saved.
' Saving goes through SessionManager, which then marks the session open. The flashing runs on a
' background thread, and every color change is marshalled to the UI thread through Invoke.
Imports System.Threading
Imports Localizator

Public Class PasswordDialog

#Region "Constructors"

    ''' <summary>
    ''' Private so that callers cannot build the dialog directly and must open it modally through
    ''' ShowDialog2.
    ''' </summary>
    Private Sub New()
        InitializeComponent()

        Dim sb As New ToolTip()
        sb.SetToolTip(DonateButton, "")

        FacebookLabel.Text = Translations.Tr("", 1197)
        VersionLabel.Text = Translations.Tr("", 1198)
        SetPasswordButton.Text = Translations.Tr("", 1077)
        OKButton.Text = Translations.Tr("", 1016)
        DonateButton.Text = Translations.Tr("", 1199)
        Text = Translations.Tr("", 1200)
    End Sub

    Public Shared Function ShowDialog2() As DialogResult
        Return (New PasswordDialog()).ShowDialog()
    End Function

#End Region

#Region "EventHandlers"

    Private Sub FacebookLabel_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' When SuppressDonation is set, an information message is shown instead of opening the page.
    ''' If the page cannot be started, the catch shows an error that includes the address.
    ''' </summary>
    Private Sub DonateButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Theme.SuppressDonation Then
                MessageService.ShowInformation(Translations.Tr("", 907))
            Else
                System.Diagnostics.Process.Start("https://donate.example/")
            End If
        Catch
            MessageService.ShowError(String.Format(Translations.Tr("", 1191), "https://donate.example/"))
        End Try
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

    Private Sub SetPasswordButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim newPassword As String = PasswordTextBox.Text, confirmPassword As String = ConfirmTextBox.Text
        ' Trim makes input that is only whitespace count as empty. The handler returns before any
        ' save is attempted.
        If newPassword.Trim().Length = 0 Then
            MessageService.ShowError(Translations.Tr("", 1192))
            Return
        End If
        If confirmPassword.Trim().Length = 0 Then
            MessageService.ShowError(Translations.Tr("", 1193))
            Return
        End If

        Try
            ' Both strings are passed unchanged, so any check that they match is left to
            ' TrySaveCredentials.
            If SessionManager.TrySaveCredentials(newPassword, confirmPassword) Then
                ' DialogResult is set before Close so that ShowDialog2 returns OK to its caller.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Close()
                MessageService.ShowInformation(Translations.Tr("", 1194) & " ")
                SessionManager.SetSessionOpen(True)
            Else
                Dim errorMessage As String = String.Format(Translations.Tr("", 1195), "", "")
                MessageService.ShowError(Translations.Tr("", 1196) & errorMessage)
            End If
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

#End Region

#Region "Button Flashing"

    Private Sub BeginButtonFlashing(ByVal sender As Object, ByVal e As EventArgs)
        Dim t As New Thread(AddressOf FlashDonateButton)
        ' As a background thread, it does not keep the process alive after the UI exits.
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub FlashDonateButton()
        Try
            Dim toggleColor As MethodInvoker = Nothing, defaultColor As Color = SystemColors.ControlText

            ' The starting color is captured on the UI thread so that the toggle can restore it.
            Invoke(CType(Sub()
                             defaultColor = DonateButton.ForeColor
                         End Sub, MethodInvoker))

            Dim i As Integer = 0
            ' The loop toggles 20 times with 500 ms between each, about 10 seconds. Starting from
            ' a non-red color, the even count ends back on the original color.
            While i < 20
                If IsHandleCreated Then
                    If Not IsDisposed Then
                        If toggleColor Is Nothing Then
                            toggleColor = CType(Sub()
                                                    DonateButton.ForeColor = If((DonateButton.ForeColor = Color.Red), defaultColor, Color.Red)
                                                End Sub, MethodInvoker)
                        End If

                        Invoke(toggleColor)
                    End If
                End If

                ' Leaves the loop once the form is disposed. The empty Catch absorbs an Invoke
                ' failure if the form closes between the checks.
                If IsDisposed Then
                    Exit While
                End If

                Thread.Sleep(500)
                i += 1
            End While
        Catch
        End Try
    End Sub

#End Region

End Class
