' A DevExpress button that runs an IProgramsLauncher when clicked and draws the launcher's
' optional icon at its left edge. SetLauncher copies the launcher's name, description and icon
' into the button's text, tooltip and icon. SetIcon sets the left padding to the icon width. A
' click launches the launcher, either directly or inside WaitDialog, then calls the handlers added
' through AddLaunchCompleted. The mouse handlers treat an icon-sized square at the top-left corner
' as a hot spot.
Imports Interfaces
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

<Assembly: BrateNixUpdateable("UIComponents", 1000, True)> 

Partial Public Class ProgramLauncherButton
    Inherits SimpleButton

    Private mIcon As Icon
    Private mToolTip As ToolTip
    Private mLauncher As IProgramsLauncher
    Private launchCompletedHandler As EventHandler

    Sub New()
        MyBase.New()
        InitializeComponent()
        Me.Height = 23
        Me.Width = 220
        Me.AutoSize = False
        mToolTip = New ToolTip()
        AddHandler Me.Click, AddressOf ProjectButton_Click
        Me.BackColor = Color.Transparent
        AddHandler Me.MouseMove, AddressOf ProjectButton_MouseMove
        AddHandler Me.MouseClick, AddressOf ProjectButton_MouseClick
        Me.Appearance.Options.UseForeColor = True
        Me.BorderStyle = BorderStyles.Default
        LookAndFeel.UseDefaultLookAndFeel = False
        Me.Appearance.ForeColor = Theme.ColorGrayOnBlack
        LookAndFeel.SkinName = ""
    End Sub

    Public Function GetLauncher() As IProgramsLauncher
        Return mLauncher
    End Function

    Public Sub SetLauncher(ByVal value As IProgramsLauncher)
        mLauncher = value
        If value Is Nothing Then
            SetIcon(Nothing)
        Else
            ' The button is disabled when VistaOnlyAttribute.IsVistaOnly returns true. The icon is
            ' replaced only for launchers implementing IProgramsLauncherIcon, so for other
            ' launchers any earlier icon stays.
            Enabled = Not VistaOnlyAttribute.IsVistaOnly(mLauncher)
            Text = value.Name
            mToolTip.SetToolTip(Me, value.Description)
            If TypeOf mLauncher Is IProgramsLauncherIcon Then
                SetIcon(DirectCast(mLauncher, IProgramsLauncherIcon).Icon)
            End If
        End If
    End Sub

    Public Function GetIcon() As Icon
        Return mIcon
    End Function

    Public Sub SetIcon(ByVal value As Icon)
        mIcon = value
        If mIcon Is Nothing Then
            Padding = New Padding(0, 0, 0, 0)
        Else
            ' Example: a 16-pixel-wide icon gives a left padding of 16, which shifts the text
            ' right so it clears the icon painted in OnPaint.
            Padding = New Padding(value.Width, 0, 0, 0)
        End If
    End Sub

    Public Sub AddLaunchCompleted(ByVal value As EventHandler)
        ' Combine treats a Nothing list as empty, so the first add simply stores value.
        launchCompletedHandler = DirectCast([Delegate].Combine(launchCompletedHandler, value), EventHandler)
    End Sub

    Public Sub RemoveLaunchCompleted(ByVal value As EventHandler)
        ' Removing the last handler leaves Nothing, which the click handler checks before
        ' invoking.
        launchCompletedHandler = DirectCast([Delegate].Remove(launchCompletedHandler, value), EventHandler)
    End Sub

    Private Sub ProjectButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tr As MethodInvoker = Nothing
        Try
            If mLauncher Is Nothing Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            Dim lType As Type = mLauncher.GetType
            ' Only a WaitFormUser attribute on the launcher's type sends the launch through
            ' WaitDialog by way of the Launch method.
            Dim IsWaitFormNeeded As Boolean = Attribute.GetCustomAttribute(lType, GetType(WaitFormUser)) IsNot Nothing

            If IsWaitFormNeeded Then
                If tr Is Nothing Then
                    tr = New MethodInvoker(AddressOf Launch)
                End If
                WaitDialog.ShowWaitDialog(tr)
                MessageService.ShowMessage(Localizator.Translations.Tr("", 2578, New Object() {}))
            Else
                ' Lets queued window messages be processed before the launch runs on this thread.
                Application.DoEvents()
                mLauncher.Launch()
            End If
            ' Handlers run only when the launch did not throw; an exception skips them and goes to
            ' ErrorLogger.
            If launchCompletedHandler IsNot Nothing Then
                launchCompletedHandler.Invoke(Me, EventArgs.Empty)
            End If
        Catch ex As Exception
            ErrorLogger.HandleException(ex)
        Finally
            ' Restores the cursor after an error and also on the early exit when no launcher is
            ' set.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub ProjectButton_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        If mIcon Is Nothing Then Exit Sub
        ' Only presses inside the icon-sized rectangle starting at the control's origin count.
        If e.X >= mIcon.Width Then Exit Sub
        If e.Y >= mIcon.Height Then Exit Sub
        ' The button itself raises Click for a left click, on the icon too.
        If e.Button = MouseButtons.Left Then Exit Sub
        ' Right and middle clicks on the icon therefore start the same launch as a left click.
        Me.OnClick(New EventArgs)
    End Sub

    Private Sub ProjectButton_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If mIcon IsNot Nothing AndAlso e.X < mIcon.Width AndAlso e.Y < mIcon.Height Then
            Me.Cursor = Cursors.Hand
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If mIcon Is Nothing Then Exit Sub
        ' The icon is centred vertically, and the same margin is used on the left: a 16-pixel icon
        ' on the 23-pixel button gives (23 - 16) \ 2 = 3.
        Dim TopMargin As Integer = (Me.Height - mIcon.Height) \ 2
        e.Graphics.DrawIcon(mIcon, TopMargin, TopMargin)
    End Sub

    Private Sub Launch()
        mLauncher.Launch()
    End Sub
End Class
