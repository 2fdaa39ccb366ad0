' Turns an IProgramsLauncher into a fixed 220 by 23 button. Setting Launcher copies the launcher's
' name, description and optional icon onto the button, and disables the button for launchers
' marked Vista-only. The icon sits at the left inside a left padding equal to its width, and a
' non-left click on the icon also launches. A click launches either directly or, for launcher
' types carrying WaitFormUser, through WaitDialog; after that Launched is raised, errors go to
' ErrorLogger, and the cursor is restored.
Imports Interfaces

Public Class ProgramsLauncherButton

#Region "Constructor"

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Me.Height = 23
        Me.Width = 220

        ' Without this, auto sizing could override the fixed height and width set above.
        Me.AutoSize = False

        ' Created here because the Launcher setter writes the description into it.
        Me.tooltip = New System.Windows.Forms.ToolTip()
        AddHandler Me.Click, AddressOf OnClick_
        Me.BackColor = System.Drawing.Color.Transparent

        AddHandler Me.MouseMove, AddressOf onIconMouseMove
        AddHandler Me.MouseClick, AddressOf onIconMouseClick

        Me.Appearance.Options.UseForeColor = True
        Me.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Appearance.ForeColor = Theme.o
        Me.LookAndFeel.SkinName = Module1.DecodeString("", 12)
    End Sub

#End Region

#Region "Variables"

    Private programsLauncherIcon As System.Drawing.Icon
    Private tooltip As System.Windows.Forms.ToolTip

#End Region

#Region "Properties"

    Private programsLauncherIntself As IProgramsLauncher
    Public Property Launcher() As IProgramsLauncher
        Get
            Return Me.programsLauncherIntself
        End Get
        Set(ByVal value As IProgramsLauncher)
            Me.programsLauncherIntself = value
            ' Nothing clears only the icon and its padding; the text, tooltip and enabled state
            ' keep the values from the previous launcher.
            If value Is Nothing Then
                Me.Icon = Nothing
                Return
            End If

            Me.Enabled = VistaOnlyAttribute.IsVistaOnly(Me.programsLauncherIntself) = False

            Me.Text = Me.programsLauncherIntself.Name
            Me.tooltip.SetToolTip(Me, Me.programsLauncherIntself.Description)
            If TypeOf Me.programsLauncherIntself Is Interfaces.IProgramsLauncherIcon Then
                Me.Icon = DirectCast(Me.programsLauncherIntself, Interfaces.IProgramsLauncherIcon).Icon
            End If
        End Set
    End Property

    Public WriteOnly Property Icon() As System.Drawing.Icon
        Set(ByVal iIcon As System.Drawing.Icon)
            Me.programsLauncherIcon = iIcon
            If Me.programsLauncherIcon Is Nothing Then
                Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
                Return
            End If
            ' The left padding pushes the text past the icon; with a 16 pixel wide icon, the text
            ' starts 16 pixels in.
            Me.Padding = New System.Windows.Forms.Padding(iIcon.Width, 0, 0, 0)
        End Set
    End Property

#End Region

#Region "Event"

    Public Event Launched As EventHandler

    Private Sub OnClick_(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim programType As System.Type
        Dim beCursorHourglassAndWaitForm As Boolean
        Dim maThread As System.Windows.Forms.MethodInvoker = Nothing
        Try
            If Me.programsLauncherIntself Is Nothing Then
                Return
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            programType = Me.programsLauncherIntself.GetType()
            ' The attribute is read from the launcher's runtime type, so the launcher's class
            ' decides the launch path, not the declared interface.
            beCursorHourglassAndWaitForm = Not (System.Attribute.GetCustomAttribute(programType, GetType(WaitFormUser)) Is Nothing)
            If beCursorHourglassAndWaitForm Then
                maThread = New System.Windows.Forms.MethodInvoker(AddressOf Me.waitFormMethod)
                ' The launch itself runs in waitFormMethod, which is handed to the wait dialog.
                WaitDialog.RunWaitDialog(maThread)
                Notifier.c(Localizator.SG.Get(2578, Module1.DecodeString("", 16), New Object() {}))
            Else
                ' Lets pending window messages be handled before Launch runs synchronously on this
                ' thread.
                System.Windows.Forms.Application.DoEvents()
                Me.programsLauncherIntself.Launch()
            End If

            ' Reached only when the launch did not throw, so handlers never see a failed launch.
            RaiseEvent Launched(Me, System.EventArgs.Empty)
        Catch ex As Exception
            ErrorLogger.b(ex)
        Finally
            ' Runs on every path, including the early return for a missing launcher, so the wait
            ' cursor never stays set.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

#End Region

#Region "Methods"

    Private Sub onIconMouseClick(ByVal sender As Object, ByVal ehh As System.Windows.Forms.MouseEventArgs)
        If Me.programsLauncherIcon Is Nothing Then
            Return
        Else
            ' Only points inside a rectangle of the icon's size, measured from the control's
            ' top-left corner, count as hits on the icon.
            If ehh.X >= Me.programsLauncherIcon.Width Then
                Return
            End If
            If ehh.Y >= Me.programsLauncherIcon.Height Then
                Return
            End If
            ' The button itself raises Click for a left click, on the icon too.
            If ehh.Button = System.Windows.Forms.MouseButtons.Left Then
                ' Only other buttons reach OnClick below, which raises Click and so runs OnClick_.
                Return
            End If
            Me.OnClick(New System.EventArgs)
        End If
    End Sub

    Private Sub onIconMouseMove(ByVal sender As Object, ByVal ehh As System.Windows.Forms.MouseEventArgs)
        If Me.programsLauncherIcon Is Nothing Then
            Cursor = System.Windows.Forms.Cursors.Default
            Return
        Else
            If ehh.X >= Me.programsLauncherIcon.Width Then
                Cursor = System.Windows.Forms.Cursors.Default
                Return
            End If
            If ehh.Y >= Me.programsLauncherIcon.Height Then
                Cursor = System.Windows.Forms.Cursors.Default
                Return
            End If
            ' The hand cursor appears by the same hit test that onIconMouseClick uses.
            Cursor = System.Windows.Forms.Cursors.Hand
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        If Me.programsLauncherIcon Is Nothing Then
            Return
        End If
        ' Integer division centres the icon vertically; with height 23 and a 16 pixel icon, (23 -
        ' 16) \ 2 = 3, so the icon is drawn at (3, 3).
        Dim middle As Integer = (Me.Height - Me.programsLauncherIcon.Height) \ 2
        e.Graphics.DrawIcon(Me.programsLauncherIcon, middle, middle)
    End Sub

    Private Sub waitFormMethod()
        Me.programsLauncherIntself.Launch()
    End Sub

#End Region

End Class
