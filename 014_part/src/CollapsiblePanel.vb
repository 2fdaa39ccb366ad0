' A WinForms panel whose title label header animates between the panel's full size and a strip
' just tall enough for the header. CollapseAnimated and ExpandAnimated change the height step by
' step on the UI thread, pumping messages with Application.DoEvents and sleeping between frames,
' while _animating blocks re-entry. The first shrink captures the full size and location that
' later grows return to, and the SizeChanged handler keeps the saved width matched. The _expanded
' flag is set True after shrinking and False after growing; it picks which animation OnHeaderClick
' runs and whether the header gets a border. Each step raises StateChanged or Resized, and the end
' raises Collapsed or, through FinishAnimation, Settled.
Imports System.Windows.Forms
Imports Localizator
Imports System.Threading
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports Base
Imports Smart
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.Reflection

Public Class CollapsiblePanel

#Region "Events"

    Public Event StateChanged As EventHandler
    Public Event Resized As EventHandler
    Public Event Collapsed As EventHandler
    Public Event Settled As EventHandler

#End Region

#Region "Consts and config"
    Protected HeaderHeight As Integer = 18                            ' Header height
    Private _headerColor As Color = Theme.HeaderColorDefault          ' Header default color
    Private _headerHotColor As Color = Theme.HeaderColorHot
    Private _headerTextColor As Color = Theme.HeaderTextColor         ' Header text color
    Private _headerPressedColor As Color = Theme.HeaderColorPressed
    ''' <summary>
    ''' Number of extra repaints FinishAnimation makes while IsBusy is set.
    ''' </summary>
    Protected MaxFrames As Integer = 5
    Protected InnerPadding As Integer = 16
#End Region

    ''' <summary>
    ''' Fraction of the current height removed or added on each animation frame.
    ''' </summary>
    Private _maxInterval As Double = 0.3
    ''' <summary>
    ''' Target length of one animation frame, in milliseconds.
    ''' </summary>
    Private _interval As Integer = 15
    ''' <summary>
    ''' Stays True only until the first shrink, so the full size and location are saved once and
    ''' later shrinks keep the original values.
    ''' </summary>
    Private _launchAnimation As Boolean = True        ' If true, the size and position are captured on the first collapse

    ''' <summary>
    ''' When True, Top moves by each height change so the panel's bottom edge stays in place during
    ''' animation.
    ''' </summary>
    Private _moveWithBottom As Boolean
    Protected IsBusy As Boolean
    Private _fullSize As Size
    Private _expanded As Boolean
    Private _animating As Boolean
    Private _fullLocation As Point
    Private _showIcon As Boolean
    Private _allowInteraction As Boolean

    Public Sub New()

        InitializeComponent()

        SetHeaderBackColor(Theme.HeaderColorDefault)
        SetHeaderTextColor(Theme.HeaderTextColor)
        BackColor = Theme.DefaultBackColor

        DoubleBuffered = True
        SetAllowInteraction(True)

        AddHandler TitleLabel.MouseEnter, AddressOf TitleLabel_MouseEnter
        AddHandler TitleLabel.MouseLeave, AddressOf TitleLabel_MouseLeave

        AddHandler Load, AddressOf CollapsiblePanel_Load

        ' GetType returns the runtime type, so any subclass marked with NoWin7Support is disabled
        ' on Windows 7.
        If Theme.IsWin7 Then
            If Attribute.IsDefined(Me.GetType(), GetType(Interfaces.NoWin7Support)) Then
                Enabled = False
            End If
        End If

    End Sub

    Public Sub New(ByVal text As String)
        Me.New()

        SetTitle(text)

        ErrorLogger.Log(SG.Get(1188, "", New Object() {}) & text)
    End Sub

    Public Function GetShowIcon() As Boolean
        Return _showIcon
    End Function

    Public Sub SetShowIcon(ByVal value As Boolean)
        _showIcon = value
    End Sub

    Private Sub CollapsiblePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not DesignMode Then
            TitleLabel.Image = ImageLoader.GetImage(If(Theme.IsWin7, "", ""))
        End If
    End Sub

    Private Sub TitleLabel_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not DesignMode Then
            TitleLabel.Image = ImageLoader.GetImage(If(Theme.IsWin7, "", ""))
        End If
    End Sub

    Private Sub TitleLabel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TitleLabel.Image = ImageLoader.GetImage("")
    End Sub

    Public Sub SetTitle(ByVal txt As String)
        ' Change the title text
        TitleLabel.Text = txt
    End Sub

    ''' <summary>
    ''' With a padding of 0 this equals the label height, for example 18 for an 18-pixel header.
    ''' </summary>
    Public Function CalculateTotalHeight() As Integer
        ' Get the header height including the padding
        Return TitleLabel.Size.Height + GetTitlePadding() * 2
    End Function

    Private Shared Function GetTitlePadding() As Integer
        Return 0
    End Function

    Public Function IsExpanded() As Boolean
        Return _expanded
    End Function

    Public Sub SetExpanded(ByVal value As Boolean)
        _expanded = value
    End Sub

    Public Function GetAnimationDelay() As Integer
        Return _interval
    End Function

    Public Sub SetHeaderBackColor(ByVal color As Color)
        ' Change the header color
        _headerColor = color
        TitleLabel.BackColor = color
    End Sub

    Public Sub SetHeaderTextColor(ByVal color As Color)
        ' Change the header text color
        _headerTextColor = color
        TitleLabel.ForeColor = color
    End Sub

#Region "Properties"

    Public Function GetAnimationRatio() As Double
        Return _maxInterval
    End Function

#End Region

    ''' <summary>
    ''' Shrinks only when no animation is running and the expanded flag is False. Each frame keeps
    ''' 70% of the height, truncated. From 200 with an 18-pixel header the heights are 140, 98, 68,
    ''' 47, 32 and 22. The next value, 15, is below 18, so the loop exits and the height is set to
    ''' exactly 18.
    ''' </summary>
    Public Overridable Sub CollapseAnimated()

        Dim t As DateTime
        Dim s As Size
        Dim dH As Integer        ' Steps in the expand/contract process
        Dim msSleeping As Integer

        If _animating Then Exit Sub
        If IsExpanded() Then Exit Sub

        ' Capture the size and position
        If _launchAnimation Then
            _launchAnimation = False
            _fullSize = Size
            _fullLocation = Location
        End If

        _animating = True

        ' Loop the animation by changing the height of the box
        Do While Size.Height > CalculateTotalHeight()
            t = DateTime.Now
            s = New Size(Size.Width, CInt(Fix(Size.Height * (1.0 - GetAnimationRatio()))))
            If s.Height < CalculateTotalHeight() Then Exit Do

            dH = Size.Height - s.Height
            Size = s
            If _moveWithBottom Then Top += dH

            RaiseStateChanged()

            If Visible Then
                Application.DoEvents()
                ' Pads each frame out to the 15 ms delay; a frame that runs more than 100 ms over
                ' ends the loop and jumps straight to the final height.
                msSleeping = GetAnimationDelay() - (DateTime.Now - t).Milliseconds
                If msSleeping > 0 Then
                    Thread.Sleep(msSleeping)
                ElseIf msSleeping < -100 Then
                    Exit Do
                End If
            End If
        Loop

        Size = New Size(Size.Width, CalculateTotalHeight())
        ' Puts the bottom edge back where the saved full bounds ended, undoing any rounding drift
        ' from the per-frame moves.
        If _moveWithBottom Then Top = _fullLocation.Y + _fullSize.Height - Height

        RaiseStateChanged()
        ' The flag becomes True only after a shrink, which is what lets ExpandAnimated run next.
        SetExpanded(True)
        _animating = False
        Refresh()
        RaiseCollapsed()

    End Sub

    ''' <summary>
    ''' Grows only when the flag is True and never past the size saved on the first shrink. Each
    ''' frame multiplies the height by 1.3, truncated. From 18 toward 200 the heights are 23, 29,
    ''' 37, 48, 62, 80, 104, 135 and 175. The next value, 227, exceeds 200, so the loop exits and
    ''' the saved size is restored.
    ''' </summary>
    Public Overridable Sub ExpandAnimated()

        Dim t As DateTime
        Dim s As Size
        Dim dH As Integer        ' Steps in the expand/contract process
        Dim msSleeping As Integer

        If _animating Then Exit Sub
        If Not IsExpanded() Then Exit Sub

        _animating = True

        SetExpanded(False)

        ' Loop the animation by changing the height of the box
        Do While Size.Height < _fullSize.Height
            t = DateTime.Now
            s = New Size(Size.Width, CInt(Fix(Size.Height * (1.0 + GetAnimationRatio()))))
            If s.Height > _fullSize.Height Then Exit Do

            ' Negative while growing, so Top moves up by the growth and the bottom edge stays
            ' fixed.
            dH = Size.Height - s.Height
            If _moveWithBottom Then Top += dH

            Size = s
            RaiseResized()

            If Visible Then
                Refresh()
                Application.DoEvents()
                msSleeping = GetAnimationDelay() - (DateTime.Now - t).Milliseconds
                If msSleeping > 0 Then
                    Thread.Sleep(msSleeping)
                ElseIf msSleeping < -200 Then
                    Exit Do
                End If
            End If
        Loop

        ' Resume in normal size
        Size = _fullSize
        RaiseResized()
        Refresh()
        SetExpanded(False)
        _animating = False
        FinishAnimation()
    End Sub

    Protected Sub RaiseStateChanged()
        RaiseEvent StateChanged(Me, EventArgs.Empty)
    End Sub

    Protected Sub RaiseResized()
        RaiseEvent Resized(Me, EventArgs.Empty)
    End Sub

    Protected Sub RaiseCollapsed()
        ' Removes the panel border once it has shrunk to the header.
        BorderStyle = System.Windows.Forms.BorderStyle.None
        RaiseEvent Collapsed(Me, EventArgs.Empty)
    End Sub

    Protected Sub FinishAnimation()
        Dim i As Integer

        ' While busy, repaints up to five times at about 10 ms apart (roughly 50 ms) before
        ' Settled is raised.
        If IsBusy Then
            Application.DoEvents()
            i = 1
            Do While i <= MaxFrames
                If Visible Then
                    Refresh()
                    Thread.Sleep(10)
                End If
                i += 1
            Loop
        End If

        RaiseEvent Settled(Me, EventArgs.Empty)
    End Sub

    Private Sub CollapsiblePanel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Reposition the header and resize
        TitleLabel.Location = New Point(GetTitlePadding(), GetTitlePadding())
        ' Stretches the header across the current width, minus the padding on both sides.
        TitleLabel.Size = New Size(Width - GetTitlePadding() * 2, TitleLabel.Height)

        ' Keep the full size in line with the new width
        If _fullSize.Width <> Size.Width Then
            _fullSize = New Size(Size.Width, _fullSize.Height)
        End If

        Invalidate(False)
    End Sub

    Protected Sub OnHeaderClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' The flag is False after a grow, so a click shrinks; when it is True, a click grows back.
        If Not IsExpanded() Then
            Call CollapseAnimated()
            Exit Sub
        End If

        Call ExpandAnimated()
    End Sub

#Region "Header Painting"

    Private Sub TitleLabel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim col As Color
        ' The rectangle to draw the border
        Dim r As Rectangle

        ' A black one-pixel border is drawn around the header only while the flag is True, meaning
        ' after a shrink.
        If _expanded Then
            col = Color.Black

            ' Get the header bounding box
            r = New Rectangle(TitleLabel.ClientRectangle.X, TitleLabel.ClientRectangle.Y, TitleLabel.ClientRectangle.Width, TitleLabel.ClientRectangle.Height)

            ' Draw the border
            ControlPaint.DrawBorder(e.Graphics, r, col, 1, ButtonBorderStyle.Solid, col, 1, ButtonBorderStyle.Solid, col, 1, ButtonBorderStyle.Solid, col, 1, ButtonBorderStyle.Solid)
        End If
    End Sub
#End Region

    Public Function GetAllowInteraction() As Boolean
        Return _allowInteraction
    End Function

    Public Sub SetAllowInteraction(ByVal value As Boolean)
        _allowInteraction = value
    End Sub

    Public Sub RefreshTitle()
        ' Repaint the header
        TitleLabel.Refresh()
    End Sub

    Private Sub CollapsiblePanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim img As Image

        If GetShowIcon() Then
            img = ImageLoader.GetImage("")
            ' Draws the icon in the panel's bottom-right corner.
            e.Graphics.DrawImage(img, Width - img.Width, Height - img.Height)
        End If
    End Sub

End Class
