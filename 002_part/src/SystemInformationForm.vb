''' <summary>The dialog that shows this computer's system information panel.</summary>
Public Class SystemInformationForm
    Inherits Form

    Public Sub New()
        Dim panel As New SystemInfoForm()
        Text = Translations.Tr("", 1481)
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(panel.Width, panel.Height)
        panel.Dock = DockStyle.Fill
        Controls.Add(panel)
    End Sub

End Class
