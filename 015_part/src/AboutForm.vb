''' <summary>
''' Builds a status form whose labels and link labels get localized text from Translations, and
''' whose link colors and some captions come from Theme. The constructor sets the label text through
''' InitStrings, wires the link click handlers, subscribes to SessionManager refresh notifications
''' and then calls RefreshStatus. RefreshStatus also runs from OnSessionRefreshed and
''' AboutForm_Load. It switches the updates labels between a registered view and an invalid-licence
''' view, falling back to the invalid-licence view if building the update text throws. Each link
''' handler passes an address to Process.Start and logs any exception through ErrorLogger instead of
''' letting it escape.
''' </summary>
Public Class AboutForm

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        ' InitStrings runs first, so the assignments below replace the text it gave the status,
        ' history and tutorials links.
        Me.InitStrings()

        ' All three link labels share this one theme color.
        Dim linkColor As Color = Theme.af
        Me._tutorialsLink.LinkColor = linkColor
        Me._statusLink.LinkColor = linkColor
        Me._historyLink.LinkColor = linkColor

        Me._statusLink.Text = String.Format("", "", Theme.ar, Theme.[as], "")
        Me._historyLink.Text = ""
        Me._tutorialsLink.Text = ""
        ' Theme.x takes precedence over Theme.w; the translated caption is used only when x is
        ' False and w is True.
        Me._caption2.Text = If(Theme.x, "", If(Theme.w, Translations.Tr("", 1360, New Object() {}), ""))

        AddHandler Me._statusLink.LinkClicked, AddressOf StatusLink_LinkClicked
        AddHandler Me._tutorialsLink.LinkClicked, AddressOf TutorialsLink_LinkClicked
        AddHandler Me._historyLink.LinkClicked, AddressOf HistoryLink_LinkClicked

        ' The subscription is made before the first RefreshStatus call, so a refresh raised later
        ' updates the labels too.
        SessionManager.AddRefreshed(AddressOf OnSessionRefreshed)

        Me.RefreshStatus()
    End Sub
#Region "Non-inline methods"

    Private Sub InitStrings()
        ' The translated title is fed back into Tr as a key, with the same id 1365.
        _titleLabel.Text = Translations.Tr(Translations.Tr("ComputerStatus", 1365, New Object() {}), 1365, New Object() {})
        _statusLink.Text = Translations.Tr("Page_StatusDiagnostic", 1366, New Object() {})
        _tutorialsLink.Text = Translations.Tr("About.FileTutorials", 1367, New Object() {})
        _contactLabel.Text = Translations.Tr("", 1367, New Object() {})
        ' The colon is appended after translation, so it is not part of the translated string.
        _historyLink.Text = Translations.Tr("License.DatabaseUpdateHistoryLink", 1368, New Object() {}) + ":"
        _websiteLabel.Text = Translations.Tr("GetHelp", 1369, New Object() {})
        _updatesLabel.Text = Translations.Tr("UpdatesUpperCase", 1361, New Object() {})
        _updatesValueLabel.Text = Translations.Tr("Copyrights", 1363, New Object() {})
        _registerLink.Text = Translations.Tr("", 1077, New Object() {})

        ' The same doubly translated title text is also handed to c.
        Me.c(Translations.Tr(Translations.Tr("ComputerStatus", 1365, New Object() {}), 1365, New Object() {}))

        ' The RestrictionsBase translation serves as a format string with one argument.
        _caption3.Text = String.Format(Translations.Tr("RestrictionsBase", 950, New Object() {}), "")
    End Sub


    ''' <summary>
    ''' Adapts the SessionManager callback shape to RefreshStatus, ignoring sender and e.
    ''' </summary>
    Private Sub OnSessionRefreshed(ByVal sender As Object, ByVal e As EventArgs)
        Me.RefreshStatus()
    End Sub

#End Region


    ''' <summary>
    ''' Shared handler that opens a web address through the shell; any exception from Process.Start
    ''' is logged and then swallowed.
    ''' </summary>
    Private Shared Sub HistoryLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            System.Diagnostics.Process.Start(String.Format("ht" + "tp://s" + "ha" + "tt" + "er" + ".ne" + "t/s" + "hat" + "te" + "r_h" + "elp_s" + "ecu" + "rity_a" + "dv", ""))
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the concatenated URI to Process.Start; failures are logged, not rethrown.
    ''' </summary>
    Private Shared Sub TutorialsLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            System.Diagnostics.Process.Start("mai" + "lt" + "o:co" + "nt" + "ac" + "t@" + "sh" + "at" + "te" + "r" + "." & _
                                          "ne" + "t")
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a fixed web page, with the same log-and-swallow handling as the other links.
    ''' </summary>
    Private Shared Sub StatusLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            System.Diagnostics.Process.Start("http://www.shatter.net/database_history")
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' Reruns the status check so the labels match the session state when the form loads.
        Me.RefreshStatus()
    End Sub

    Public Sub RefreshStatus()
        ' Skips SessionManager and Translations calls while the form is hosted in the designer.
        If Me.DesignMode Then
            Return
        End If

        ' With no open session, the value label is hidden and the updates label shows the
        ' invalid-licence text; the register link keeps its current visibility.
        If Not SessionManager.IsSessionOpen() Then
            Me._updatesValueLabel.Visible = False
            _updatesLabel.Text = Translations.Tr(Translations.Tr("InvalidLicence", 1364, New Object() {}), 1364, New Object() {})
        Else
            ' With an open session, the register link is hidden; nothing in this method makes it
            ' visible again.
            Me._registerLink.Visible = False
            Me._updatesValueLabel.Visible = True
            _updatesLabel.Text = Translations.Tr("RegisteredComputer", 1361, New Object() {})

            Try
                ' When Theme.v is True, the value is left empty; otherwise it is the result of d
                ' given the manual and outdated update strings.
                Me._updatesValueLabel.Text = If(Theme.v, "", MessageBoxHelper.d(Of String)(Translations.Tr("UpdatesManual", 1362, New Object() {}), Translations.Tr("UpdatesOutdated", 1363, New Object() {})))
            Catch
                Me._updatesValueLabel.Visible = False
                _updatesLabel.Text = Translations.Tr(Translations.Tr("InvalidLicence", 1364, New Object() {}), 1364, New Object() {})
            End Try
        End If

    End Sub

    Private Sub RegisterLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        ' Opens the password dialog through its static helper.
        PasswordDialog.ShowDialog2()
    End Sub
#End Region

End Class
