''' <summary>
''' Shows a panel whose title, about text, caption and link text come from decoded, translated
''' strings. The constructor builds the controls, wires the link click, then fills the texts through
''' RefreshText, which can run again to reapply translations. A link click formats a decoded
''' template with theme values and the OS version, passes the result to Process.Start and logs any
''' exception instead of throwing.
''' </summary>
Public Class InfoPanel

    Public Sub New()
        Dim FileName As Int32 = 17

        InitializeComponent()

        'init about link
        LinkLabel1.Text = Module1.Decode("", FileName)
        LinkLabel1.LinkColor = Theme.af
        AddHandler LinkLabel1.LinkClicked, AddressOf LinkLabel1_LinkClicked
        RefreshText()
    End Sub

    Public Sub RefreshText()
        Dim UpdateRed As Int32 = 2

        ' The title and Caption go through translation id 1370 twice, while label_about goes
        ' through id 1371 once.
        _titleLabel.Text = Translations.Tr(Translations.Tr(Module1.Decode("", UpdateRed), 1370, New Object() {}), 1370, New Object() {})
        label_about.Text = Translations.Tr(Module1.Decode("", UpdateRed), 1371, New Object() {})
        Caption = Translations.Tr(Translations.Tr(Module1.Decode("", UpdateRed), 1370, New Object() {}), 1370, New Object() {})
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim TabMath As Int32 = 17

        Try
            Dim WorkDirectory As String = Module1.Decode("", TabMath)

            Dim args As Object() = New Object(6) {}
            args(0) = Module1.Decode("", TabMath)
            args(1) = Module1.Decode("", TabMath)
            args(2) = Theme.ar
            args(3) = Theme.[as]
            args(4) = Module1.Decode("", TabMath)
            args(5) = Module1.Decode("", TabMath)
            args(6) = Environment.OSVersion
            Process.Start(String.Format(WorkDirectory, args))
        Catch nm As Exception
            ErrorLogger.b(nm)
        End Try
    End Sub
End Class
