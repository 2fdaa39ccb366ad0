Imports System.Reflection

Public Class NoticeTests

    Private Shared Function Find(Of T As Control)(ByVal parent As Control) As T
        For Each child As Control In parent.Controls
            Dim found As T = If(TryCast(child, T), Find(Of T)(child))
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(20)
        While Not condition() AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    <Fact>
    Public Sub DueChecksPostNoticesAndNavigationOpensAndStartsThePage()
        ComRegistration.SetValue("", True)
        ComRegistration.SetValue("FirstRun", Date.Now)
        Dim form As New MainForm(Program.CreatePages(), New StartupContext())
        Try
            form.Show()
            Dim notices As ItemQueuePanel = DirectCast(GetType(MainForm).GetField("m_progressTabControl", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), ItemQueuePanel)
            WaitFor(Function() Find(Of InfoBanner)(notices) IsNot Nothing)
            Assert.NotNull(Find(Of InfoBanner)(notices))

            CacheMaintenance.RaiseRefreshed(GetType(RegistryCleanupPage))
            Dim page As RegistryCleanupPage = Find(Of RegistryCleanupPage)(form)
            Assert.NotNull(page)
            Dim running As FieldInfo = GetType(CheckableListBase(Of RegistryEntry)).GetField("_running", BindingFlags.Instance Or BindingFlags.NonPublic)
            Assert.True(CBool(running.GetValue(page)))
            WaitFor(Function() Not CBool(running.GetValue(page)))
        Finally
            CacheMaintenance.Running = False
            form.Dispose()
        End Try
    End Sub

End Class

Public Class DismissedNoticeTests

    <Fact>
    Public Sub ADismissedNoticeStaysAwayAfterARestart()
        Dim file As String = IO.Path.GetTempFileName()
        Dim panel As New ItemQueuePanel()
        panel.EnsureHandle()
        ConfigStore.Attach(panel)
        ConfigStore.a(New BannerModel("defrag", NotificationLevel.Default, "Defragment", "Due", "Open", Sub() Return))
        Application.DoEvents()
        Assert.Equal(1, panel.ItemCount)

        Dim banner As InfoBanner = panel.Controls.OfType(Of InfoBanner)().Single()
        Dim dismiss As Button = FindButtons(banner).First(Function(b) b.Text <> "Open")
        dismiss.PerformClick()
        Assert.Equal(0, panel.ItemCount)
        panel.SaveEntries(file)

        Dim restarted As New ItemQueuePanel()
        restarted.EnsureHandle()
        restarted.LoadEntries(file)
        ConfigStore.Attach(restarted)
        ConfigStore.a(New BannerModel("defrag", NotificationLevel.Default, "Defragment", "Due", "Open", Sub() Return))
        ConfigStore.a(New BannerModel("registry", NotificationLevel.Default, "Registry", "Due", "Open", Sub() Return))
        Application.DoEvents()
        Assert.Equal(1, restarted.ItemCount)
    End Sub

    Private Shared Function FindButtons(ByVal parent As Control) As IEnumerable(Of Button)
        Return parent.Controls.OfType(Of Button)().Concat(parent.Controls.Cast(Of Control)().SelectMany(Function(c) FindButtons(c)))
    End Function

End Class
