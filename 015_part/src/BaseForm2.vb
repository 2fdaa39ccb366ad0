' A panel with a title label that animates between its full size and a height equal to just its
' title bar. Expand shrinks the height by ScaleFactor per step down to BarHeight, and Collapse
' grows it back to the size captured on the first Expand. ShowBorder records which of the two
' states the panel is in, and OnTitleMouseDown uses it to pick the next call. FBusy rejects
' re-entry while a step loop runs, since each step pumps messages, raises Expanded or Collapsed
' and sleeps to keep steps about AnimationDelay ms apart. IsExpanded (FSmoothMode) also shifts Top
' during the animation so the bottom edge stays in place.
Partial Public Class BaseForm2

  Public Event Expanded As EventHandler
  Public Event Collapsed As EventHandler
  Public Event Shown As EventHandler
  Public Event Animated As EventHandler

  Private FSmoothMode As Boolean
  Protected _isAnimating As Boolean
  Private FExpandedSize As Size
  Protected _isHighlighted As Boolean
  Private FShowBorder As Boolean
  Private FBusy As Boolean
  Private FExpandedLocation As Point
  Private FShowImage As Boolean
  Private FIsActive As Boolean

  Public Property ShowImage() As Boolean
    Get
      Return FShowImage
    End Get
    Set(ByVal value As Boolean)
      FShowImage = value
    End Set
  End Property

  Public Sub New(ByVal Text As String)
    Me.New()
    Caption = Text

    ' The text passes through Translations.Tr and the caption is appended to the result before
    ' logging.
    ErrorLogger.LogInfoText(Translations.Tr("New Expanding panel has been created: ", 1188, New Object() {}) + Text)
  End Sub

  Protected _defaultHeight As Integer = 18
  Private FTitleBackColor As Color = Theme.APP_CONTROL_FOREGROUND
  Private FActiveBackColor As Color = Theme.APP_CONTROL_BG_HEADER_START
  Private FActiveForeColor As Color = Theme.APP_CONTROL_BG_HEADER_END
  Private FTitleForeColor As Color = Theme.APP_CONTROL_HEADER_FOREGROUND
  Protected _stepCount As Integer = 5
  Protected _defaultSpacing As Integer = 16
  ''' <summary>
  ''' Each Expand step multiplies the height by 1 - ScaleFactor, and each Collapse step by 1 +
  ''' ScaleFactor.
  ''' </summary>
  Private FScaleFactor As Double = 0.3
  Private FAnimationDelay As Integer = 15
  ''' <summary>
  ''' Cleared by the first Expand, which captures the current Size and Location as the target that
  ''' Collapse restores.
  ''' </summary>
  Private FFirstExpand As Boolean = True

  Public Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    TitleBackColor = Theme.APP_CONTROL_FOREGROUND
    ActiveForeColor = Theme.APP_CONTROL_BG_HEADER_END
    BackColor = Theme.APP_CONTROL_BACKGROUND
    DoubleBuffered = True
    IsActive = True

    AddHandler _titleLabel.MouseEnter, AddressOf HeaderPanel_MouseEnter
    AddHandler _titleLabel.MouseLeave, AddressOf HeaderPanel_MouseLeave
    AddHandler Me.Load, AddressOf _expandingPanel_load

    ' Under the WIN7ENV theme, the panel is disabled when its runtime type carries the
    ' NoWin7Support attribute.
    If Theme.WIN7ENV Then
      If Attribute.IsDefined(Me.GetType(), GetType(Interfaces.NoWin7Support)) Then
        Enabled = False
      End If
    End If
  End Sub

  Private Sub _expandingPanel_load(ByVal sender As Object, ByVal e As EventArgs)
    If Not DesignMode Then
      _titleLabel.Image = ImageLoader.GetIcon(If(Theme.WIN7ENV, "plus_16", "plus_gold_16"))
    End If
  End Sub

  Private Sub HeaderPanel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    If Not DesignMode Then
      ' Once the mouse leaves, the gold icon is shown in either environment, unlike the Load
      ' handler.
      _titleLabel.Image = ImageLoader.GetIcon(If(Theme.WIN7ENV, "plus_gold_16", "plus_gold_16"))
    End If
  End Sub

  Private Sub HeaderPanel_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
    _titleLabel.Image = ImageLoader.GetIcon("plus_green_16")
  End Sub

  Public Property Caption() As String
    Get
      Return _titleLabel.Text
    End Get
    Set(ByVal value As String)
      _titleLabel.Text = value
    End Set
  End Property

  Public WriteOnly Property HeaderHeight() As Integer
    Set(ByVal value As Integer)
      ' Only the label height changes and its width is kept, so BarHeight follows this value.
      _titleLabel.Size = New Size(_titleLabel.Width, value)
    End Set
  End Property

  Public ReadOnly Property BarHeight() As Integer
    Get
      ' PanelBorderFix is 0, so BarHeight equals the label height, e.g. 18 with no padding.
      Return _titleLabel.Size.Height + PanelBorderFix * 2
    End Get
  End Property

  Private Shared ReadOnly Property PanelBorderFix() As Integer
    Get
      Return 0
    End Get
  End Property

  Public Property ShowBorder() As Boolean
    Get
      Return FShowBorder
    End Get
    Set(ByVal value As Boolean)
      FShowBorder = value
    End Set
  End Property

  Public Property AnimationDelay() As Integer
    Get
      Return FAnimationDelay
    End Get
    Set(ByVal value As Integer)
      FAnimationDelay = value
    End Set
  End Property

  Public Property ActiveBackColor() As Color
    Get
      Return FActiveBackColor
    End Get
    Set(ByVal value As Color)
      FActiveBackColor = value
    End Set
  End Property

  Public Property TitleBackColor() As Color
    Get
      Return FTitleBackColor
    End Get
    Set(ByVal value As Color)
      FTitleBackColor = value
      _titleLabel.BackColor = value
    End Set
  End Property

  Public Property TitleForeColor() As Color
    Get
      Return FTitleForeColor
    End Get
    Set(ByVal value As Color)
      FTitleForeColor = value
      _titleLabel.ForeColor = value
    End Set
  End Property

  Public Property ActiveForeColor() As Color
    Get
      Return FActiveForeColor
    End Get
    Set(ByVal value As Color)
      FActiveForeColor = value
      _titleLabel.ForeColor = value
    End Set
  End Property

  Public Property ScaleFactor() As Double
    Get
      Return FScaleFactor
    End Get
    Set(ByVal value As Double)
      FScaleFactor = value
    End Set
  End Property

  Public ReadOnly Property ExpandedSize() As Size
    Get
      ' Reading this grows the stored size to the current Size whenever the panel is taller than
      ' the stored height.
      If FExpandedSize.Height < Height Then
        FExpandedSize = Size
      End If
      Return FExpandedSize
    End Get
  End Property

  Public Property IsExpanded() As Boolean
    Get
      Return FSmoothMode
    End Get
    Set(ByVal value As Boolean)
      FSmoothMode = value
    End Set
  End Property

#Region "Properties"

  Public Overridable Sub Expand()
    ' Ignored while a loop is running or when the panel is already at its header-only height.
    If FBusy Then Return
    If ShowBorder Then Return

    Dim sw As DateTime
    Dim sd As Size
    Dim timeElapsed As TimeSpan
    Dim timeSleep As Integer
    'How many pixels we move control down or up
    Dim changeTopInPixels As Integer

    ' Example with ScaleFactor 0.5, height 200 and BarHeight 18: the loop goes 200, 100, 50, 25,
    ' then 12 is under 18, so it exits and the height is snapped to 18.
    If FFirstExpand Then
      FFirstExpand = False
      FExpandedSize = Size
      FExpandedLocation = Location
    End If
    FBusy = True

    Do
      If Not (Size.Height > BarHeight) Then Exit Do

      sw = DateTime.Now
      sd = New Size(Size.Width, CInt(Fix(Size.Height * (1.0 - ScaleFactor))))
      ' Stops before overshooting; the final snap below sets the exact bar height.
      If sd.Height < BarHeight Then Exit Do

      ' Positive while shrinking, so Top moves down by the same amount and the bottom edge stays
      ' where it was.
      changeTopInPixels = Size.Height - sd.Height
      'Выполняем ресайз бара
      Me.Size = sd

      'Move form after size modification to let user see the nice size modification of panel.
      If FSmoothMode Then
        Me.Top += changeTopInPixels
      End If

      RaiseExpanded()

      ' When the panel is hidden, the loop runs without pausing or pumping messages.
      If Visible Then
        ' DoEvents repaints the panel and handles input mid-animation, which is why FBusy must
        ' already be set.
        Application.DoEvents()

        timeElapsed = DateTime.Now - sw
        ' Milliseconds is the 0 to 999 component of the span. With a 15 ms delay, a 4 ms step
        ' sleeps 11 ms, while a 120 ms step gives -105 and ends the animation early.
        timeSleep = AnimationDelay - timeElapsed.Milliseconds

        If timeSleep > 0 Then
          System.Threading.Thread.Sleep(timeSleep)
        ElseIf timeSleep < -100 Then
          Exit Do
        End If
      End If
    Loop

    Me.Size = New Size(Size.Width, BarHeight)
    If FSmoothMode Then
      ' Puts the header where the bottom edge was: Y 50, height 200 and bar 18 give Top 232.
      Me.Top = FExpandedLocation.Y + FExpandedSize.Height - Height
    End If

    RaiseExpanded()
    ' Marks the header-only state, which Collapse requires and HeaderPanel_Paint uses to draw the
    ' label border.
    ShowBorder = True
    FBusy = False
    Refresh()
    RaiseShown()
  End Sub

  Public Overridable Sub Collapse()
    If FBusy Then Return

    Dim sw As DateTime
    Dim sd As Size
    Dim timeElapsed As TimeSpan
    Dim timeSleep As Integer
    'How many pixels we move control down or up
    Dim changeTopInPixels As Integer

    ' Collapse only runs from the header-only state that Expand leaves behind.
    If Not ShowBorder Then Return
    FBusy = True
    ShowBorder = False

    Do
      If Not (Size.Height < FExpandedSize.Height) Then Exit Do

      sw = DateTime.Now
      ' Example with ScaleFactor 0.5, bar 18 and stored height 200: 18, 27, 40, 60, 90, 135, then
      ' 202 exceeds 200, so the loop exits and the height is snapped to 200.
      sd = New Size(Size.Width, CInt(Fix(Size.Height * (1.0 + ScaleFactor))))
      If sd.Height > FExpandedSize.Height Then Exit Do

      ' Negative while growing, so Top moves up and the bottom edge stays fixed.
      changeTopInPixels = Size.Height - sd.Height
      If FSmoothMode Then
        Top += changeTopInPixels
      End If

      Size = sd
      RaiseCollapsed()

      If Visible Then
        Refresh()
        Application.DoEvents()

        timeElapsed = DateTime.Now - sw
        timeSleep = AnimationDelay - timeElapsed.Milliseconds

        If timeSleep > 0 Then
          System.Threading.Thread.Sleep(timeSleep)
        ElseIf timeSleep < -200 Then
          Exit Do
        End If
      End If
    Loop

    ' Snaps to the exact captured size, since the loop stops short of it.
    Size = FExpandedSize
    RaiseCollapsed()

    Refresh()
    ShowBorder = False
    FBusy = False
    ' Runs the trailing refresh steps and raises Animated after the panel is fully restored.
    RunAnimation()
  End Sub

  Protected Sub RaiseExpanded()
    RaiseEvent Expanded(Me, EventArgs.Empty)
  End Sub

  Protected Sub RaiseCollapsed()
    Dim currentStyle As System.Windows.Forms.BorderStyle = BorderStyle
    RaiseEvent Collapsed(Me, EventArgs.Empty)
  End Sub

  Protected Sub RaiseShown()
    ' Each completed Expand sets BorderStyle to None before Shown is raised.
    BorderStyle = System.Windows.Forms.BorderStyle.None
    RaiseEvent Shown(Me, EventArgs.Empty)
  End Sub

#End Region

  Protected Sub RunAnimation()
    Dim st As Integer
    ' When _isAnimating is set, the panel repaints _stepCount times, 10 ms apart, which is about
    ' 50 ms with the default of 5. Animated is raised either way.
    If _isAnimating Then
      Application.DoEvents()
      st = 1
      Do While st <= _stepCount
        If Visible Then
          Refresh()
          System.Threading.Thread.Sleep(10)
        End If
        st += 1
      Loop
    End If
    RaiseEvent Animated(Me, EventArgs.Empty)
  End Sub


  Private Sub ExpandingPanel_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
    ' Keeps the label at the top-left, spanning the full width.
    _titleLabel.Location = New Point(PanelBorderFix, PanelBorderFix)
    _titleLabel.Size = New Size(Width - PanelBorderFix * 2, _titleLabel.Height)

    ' Syncs the stored width so that Collapse does not undo a width change made after the size was
    ' captured.
    If FExpandedSize.Width <> Size.Width Then
      FExpandedSize = New Size(Size.Width, FExpandedSize.Height)
    End If

    Invalidate(False)

  End Sub

  Protected Sub OnTitleMouseDown(ByVal sender As Object, _
               ByVal e As System.Windows.Forms.MouseEventArgs)
    ' The click toggles: from full size it shrinks to the bar, and from the bar it restores.
    If Not ShowBorder Then
      Expand()
    Else
      Collapse()
    End If
  End Sub


  Private Sub HeaderPanel_Paint(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.PaintEventArgs)
    If Not FShowBorder Then Return
    Dim c As Color = Color.Black
    ' Draws a one-pixel black border on all four sides, using the label's client rectangle in the
    ' painted control's coordinates.
    ControlPaint.DrawBorder(e.Graphics, _
                New Rectangle(_titleLabel.ClientRectangle.X, _titleLabel.ClientRectangle.Y, _titleLabel.ClientRectangle.Width, _titleLabel.ClientRectangle.Height), _
                c, 1, ButtonBorderStyle.Solid, _
                c, 1, ButtonBorderStyle.Solid, _
                c, 1, ButtonBorderStyle.Solid, _
                c, 1, ButtonBorderStyle.Solid)

  End Sub

  Public Property IsActive() As Boolean
    Get
      Return FIsActive
    End Get
    Set(ByVal value As Boolean)
      FIsActive = value
    End Set
  End Property

  Public Sub RefreshTitle()
    _titleLabel.Refresh()
  End Sub

  Private Sub ExpandingPanel_Paint(ByVal sender As Object, _
                  ByVal e As System.Windows.Forms.PaintEventArgs)
    If ShowImage Then
      Dim img As Image = ImageLoader.GetIcon("scrollLock_disable_16")
      ' Places the icon flush with the bottom-right corner.
      e.Graphics.DrawImage(img, Width - img.Width, Height - img.Height)
    End If
  End Sub
End Class
