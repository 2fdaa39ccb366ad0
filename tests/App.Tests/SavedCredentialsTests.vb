Imports Microsoft.Win32

Public Class SavedCredentialsTests

    Private Shared Function Find(Of T As Control)(ByVal parent As Control) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then Return DirectCast(child, T)
            Dim found As T = Find(Of T)(child)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Shared Function NewPanel() As RegistryCredentialPanel
        Dim item As New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {
                                 New ControlGridPanel(Def.SAVED_CREDENTIALS, New RegistryCredentialPanel())})), "System Tools", Def.SAVED_CREDENTIALS, "")
        Return Find(Of RegistryCredentialPanel)(item.GetView())
    End Function

    ''' <summary>Ticking lets the agent save its login; the login typed is kept and shown again by the next panel; unticking stops it and clears the saved password.</summary>
    <Fact>
    Public Sub TickedPanelKeepsTheLoginAndShowsItAgain()
        Dim panel As RegistryCredentialPanel = NewPanel()
        Dim check As BooleanTweakEdit = Find(Of BooleanTweakEdit)(panel)
        Dim boxes As DevExpress.XtraEditors.TextEdit() = panel.Controls.OfType(Of DevExpress.XtraEditors.TextEdit)().OrderBy(Function(box) box.Top).ToArray()
        Assert.False(boxes(0).Enabled)

        check.Checked = True
        Assert.True(boxes(0).Enabled)
        boxes(0).Text = "alice"
        boxes(1).Text = "secret"
        Using agent As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Mail.Ru\Agent")
            Assert.Equal(1, CInt(agent.GetValue("AutoSaveLogin")))
            Assert.Equal(1, CInt(agent.GetValue("AutoSavePassword")))
        End Using

        Using saved As RegistryKey = Registry.LocalMachine.OpenSubKey(RegKeys.KEY_UIN_PWD)
            Assert.NotEqual("secret", TryCast(saved.GetValue(RegKeys.KEY_UIN_PWD), String))
        End Using

        Dim reopened As RegistryCredentialPanel = NewPanel()
        Assert.True(Find(Of BooleanTweakEdit)(reopened).Checked)
        Assert.Equal({"alice", "secret"}, reopened.Controls.OfType(Of DevExpress.XtraEditors.TextEdit)().OrderBy(Function(box) box.Top).Select(Function(box) box.Text).ToArray())

        check.Checked = False
        Assert.False(boxes(0).Enabled)
        Assert.False(Find(Of BooleanTweakEdit)(NewPanel()).Checked)
        Using saved As RegistryKey = Registry.LocalMachine.OpenSubKey(RegKeys.KEY_UIN_PWD)
            Assert.Equal("", TryCast(saved.GetValue(RegKeys.KEY_UIN_PWD), String))
        End Using
    End Sub

End Class
