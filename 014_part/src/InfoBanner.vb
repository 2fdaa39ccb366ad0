' Shows a banner's caption and message from a BannerModel and exposes two events, Dismissed and
' ActionRequested. The constructor sets localized default texts first and then applies the model.
' The Model setter overwrites the caption and the command text, so this order matters.
' btnExpand_Click raises Dismissed. btn1_Click may raise ActionRequested and then runs the model's
' async action, or else its sync action with its parameter. A shared hint flag is cleared by a
' click or a mouse move over the control.
#Region "Imports Directives"
Imports DevExpress.XtraEditors
Imports Localizator

#End Region

Partial Public Class InfoBanner
    Inherits UserControl

    ''' &lt;summary>
    ''' Occurs, when expand button is clicked.
    ''' &lt;/summary>
    Public Event Dismissed As EventHandler

    ''' &lt;summary>
    ''' Occurs, when cmd is clicked
    ''' &lt;/summary>
    Public Event ActionRequested As EventHandler

    ''' &lt;summary>
    ''' Creates new instance
    ''' &lt;/summary>
    Public Sub New(ByVal ci As BannerModel)
        InitializeComponent()
        ' InitText must run before the model is applied, because the Model setter replaces gr.Text
        ' and btn1.Text. In the other order, these defaults would overwrite the model's caption
        ' and command text.
        InitText()
        Me.Model = ci
        ' Runs resize handling once with the model's content in place, without waiting for a real
        ' size change.
        OnResize(EventArgs.Empty)
    End Sub

    Private Sub InitText()
        ' Each text is looked up by numeric key with an inline fallback. The gr and btn1 texts set
        ' here only last until Model is assigned.
        btnExpand.ToolTip = SG.Get(1011, "Показать детали", New Object() {})
        btn1.Text = SG.Get(1851, "btn1:TODO", New Object() {})
        gr.Text = SG.Get(1852, "Donate", New Object() {})
    End Sub

    ''' &lt;summary>
    ''' Gets or sets all data
    ''' &lt;/summary>
    Public Property Model() As BannerModel

        Get
            Return m_ci
        End Get
        Set(ByVal value As BannerModel)
            ' Expects a non-null model, since every following line reads its members.
            m_ci = value
            gr.Text = m_ci.Caption
            lblText.Text = m_ci.Message
            btnExpand.Visible = m_ci.ExpandBtnVisible

            ' With the expand button hidden, btn1 takes its place, aligned to its right edge and
            ' top. For example, if btnExpand.Right is 300 and btn1.Width is 80, btn1.Left becomes
            ' 220.
            If Not m_ci.ExpandBtnVisible Then
                btn1.Location = New Point(btnExpand.Right - btn1.Width, btnExpand.Top)
            End If
            btn1.Text = m_ci.CmdText

            ' With neither action set there is nothing to run, so the command button is hidden and
            ' the expand button is shown even when ExpandBtnVisible is false.
            If m_ci.ActionAsync Is Nothing AndAlso m_ci.ActionSync Is Nothing Then
                btn1.Visible = False
                btnExpand.Visible = True
            End If
            gr.AppearanceCaption.ForeColor = CaptionColor()
        End Set
    End Property
    Private m_ci As BannerModel

    ''' <summary>
    ''' Information and MessageEx share Navy, and any unlisted level falls back to the control's
    ''' BackColor, which blends the caption into the background.
    ''' </summary>
    Private Function CaptionColor() As Color
        Select Case m_ci.AlertType
            Case NotificationLevel.Warning
                Return Color.Maroon

            Case NotificationLevel.Information
                Return Color.Navy

            Case NotificationLevel.Error
                Return Color.Red

            Case NotificationLevel.Message
                Return Color.LightBlue

            Case NotificationLevel.MessageEx
                Return Color.Navy

            Case Else
                Return BackColor
        End Select
    End Function

    Private Sub btnExpand_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent Dismissed(Me, EventArgs.Empty)
    End Sub

    ''' &lt;summary>
    ''' Invokes action task
    ''' &lt;/summary>
    Private Sub btn1_Click(ByVal sender As Object, ByVal e As EventArgs)
        If m_ci Is Nothing Then
            Exit Sub
        End If

        ' This event is raised before any action runs, whether or not an action is set.
        If m_ci.RaiseClickEvent Then
            RaiseEvent ActionRequested(Me, EventArgs.Empty)
        End If

        ' ActionAsync takes precedence; when both actions are set, only ActionAsync runs and
        ' ActionSync is skipped.
        If m_ci.ActionAsync IsNot Nothing Then
            m_ci.ActionAsync.Invoke()
            Exit Sub
        End If

        m_ci.ActionSync.Invoke(m_ci.ActionParam)
    End Sub

    ''' <summary>
    ''' Shared by every instance, so a click or mouse move on one banner clears it for all of them,
    ''' and nothing here sets it back to True.
    ''' </summary>
    Public Shared _showHint As Boolean = True

    Private Sub InfoBanner_Click(ByVal sender As Object, ByVal e As EventArgs)
        _showHint = False
    End Sub

    Private Sub InfoBanner_MouseMove(ByVal sender As Object, _
                                     ByVal e As MouseEventArgs)
        _showHint = False
    End Sub

End Class
