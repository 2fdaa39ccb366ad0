''' <summary>
''' Sets the colours of the problem label and both buttons from Theme, and gives each button a
''' launcher. One launcher is a FeedbackReport built from a formatted string; the other is created
''' from a path under the system directory. If creating the second one throws, that button is
''' hidden.
''' </summary>
Public Class LauncherPanel

    Public Sub New()

        InitializeComponent()
        lbProblem.ForeColor = Theme.o

        Dim Blue As Color = Theme.j

        btnEnableRecoveryFromDisk.ForeColor = Blue
        btnEnableRecovery.ForeColor = Blue

        btnEnableRecovery.Launcher = New FeedbackReport(String.Format(DecodeString("ÆƆƆśŜŞşŞřŜƒśŜŜŞŞš", 12), DecodeString("śŜŞşŞƎ", 12), Theme.y, Theme.z))

        Try
            btnEnableRecoveryFromDisk.Launcher = SystemToolLauncherIcon.CreateIfExists(Environment.SystemDirectory & DecodeString("ÆƆƆśŜŞşŞřŜƒśŜŜŞŞš", 12), Localizator.SG.Get(1375, DecodeString("ÆŝÖƆŒŜśŞŞ", 12), New Object() {}), "", Localizator.SG.Get(1376, DecodeString("ÆŝÖƆŒŜśŞŞ", 12), New Object() {}), False)
        Catch
            btnEnableRecoveryFromDisk.Visible = False
        End Try

    End Sub
End Class
