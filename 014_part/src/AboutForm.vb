' Builds an About panel that fills its labels and links from localized texts and Theme settings,
' and shows license details that depend on whether SessionManager reports an active session. The
' constructor applies the texts, colors the links and attaches the click handlers. It also
' subscribes to SessionManager.Completed so that RefreshStatus runs again whenever a session
' completes. The link handlers start a process and log any exception through ErrorLogger.
Imports System.Windows.Forms

Partial Public Class AboutForm
    Inherits CollapsiblePanel
    ''' <summary>
    ''' InitializeComponent must run first because ApplyTexts writes to the designer-created
    ''' controls. Assignments made after ApplyTexts override the link texts it set.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.ApplyTexts()
        ' The accent color is read once and applied to all three links so they match the theme.
        Dim accentColor As System.Drawing.Color = Theme.AccentColor
        Me.websiteLink.LinkColor = accentColor
        Me.productLink.LinkColor = accentColor
        Me.supportLink.LinkColor = accentColor
        ' Fills placeholders {1} and {2} with Theme.ProductVersion and Theme.ProductBuild.
        Me.productLink.Text = String.Format("UIC {0} {1} {2}", New Object() {"", Theme.ProductVersion, Theme.ProductBuild, ""})
        Me.supportLink.Text = ""
        Me.websiteLink.Text = ""
        ' The OEM check wins over ShowEditionInfo, so text 1360 appears only on non-OEM builds
        ' with edition info enabled.
        Me.editionLabel.Text = If(Theme.IsOemBuild, "", If(Theme.ShowEditionInfo, Localizator.SG.Get(1360, ""), ""))
        AddHandler Me.productLink.LinkClicked, AddressOf AboutForm.ProductLink_LinkClicked
        AddHandler Me.websiteLink.LinkClicked, AddressOf AboutForm.WebsiteLink_LinkClicked
        AddHandler Me.supportLink.LinkClicked, AddressOf AboutForm.SupportLink_LinkClicked
        ' The shared event keeps a reference to this panel for as long as the handler stays
        ' attached.
        AddHandler SessionManager.Completed, AddressOf Me.OnSessionCompleted
        Me.RefreshStatus()

    End Sub
    ''' <summary>
    ''' The title goes to both TitleLabel and SetTitle so the label and the panel header show the
    ''' same text.
    ''' </summary>
    Private Sub ApplyTexts()
        Me.TitleLabel.Text = Localizator.SG.Get(1365, Localizator.SG.Get(1365, ""))
        Me.productLink.Text = Localizator.SG.Get(1366, "")
        Me.websiteLink.Text = Localizator.SG.Get(1367, "")
        Me.websiteLabel.Text = Localizator.SG.Get(1367, "")
        Me.supportLink.Text = Localizator.SG.Get(1368, "") & ""
        Me.supportLabel.Text = Localizator.SG.Get(1369, "")
        Me.licenseCaptionLabel.Text = Localizator.SG.Get(1361, "")
        Me.licenseLabel.Text = Localizator.SG.Get(1363, "")
        Me.changePasswordLink.Text = Localizator.SG.Get(1077, "")
        Me.SetTitle(Localizator.SG.Get(1365, Localizator.SG.Get(1365, "")))
        Me.copyrightLabel.Text = String.Format(Localizator.SG.Get(950, ""), "")
    End Sub
    Private Sub OnSessionCompleted(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.RefreshStatus()
    End Sub
    ''' <summary>
    ''' Launch failures are only logged, so clicking a link never shows an error to the user.
    ''' </summary>
    Private Shared Sub SupportLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Process.Start(String.Format("", ""))
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try

    End Sub
    Private Shared Sub WebsiteLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Process.Start("")
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try

    End Sub
    Private Shared Sub ProductLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Process.Start("")
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Refreshing on Load makes the status reflect the session state at display time, not at
    ''' construction.
    ''' </summary>
    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.RefreshStatus()
    End Sub
    Public Sub RefreshStatus()
        ' The designer has no running session, so the method returns before touching
        ' SessionManager.
        If Me.DesignMode Then
            Exit Sub
        End If
        ' With no active session, the owner label is hidden and the caption switches to text 1364.
        ' This branch leaves changePasswordLink visibility unchanged.
        If Not SessionManager.IsActive Then
            Me.licenseLabel.Visible = False
            Me.licenseCaptionLabel.Text = Localizator.SG.Get(1364, Localizator.SG.Get(1364, ""))
            Exit Sub
        End If
        Me.changePasswordLink.Visible = False
        Me.licenseLabel.Visible = True
        Me.licenseCaptionLabel.Text = Localizator.SG.Get(1361, "")
        Try
            ' When HideLicenseOwner is set, the owner label stays visible with empty text instead
            ' of being hidden.
            Me.licenseLabel.Text = If(Theme.HideLicenseOwner, "", PersistentStore.ReadValue(Of String)(Localizator.SG.Get(1362, ""), Localizator.SG.Get(1363, "")))
        Catch
            Me.licenseLabel.Visible = False
            Me.licenseCaptionLabel.Text = Localizator.SG.Get(1364, Localizator.SG.Get(1364, ""))
        End Try

    End Sub
    Private Sub ChangePasswordLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ChangePasswordDialog.Show()
    End Sub
End Class
