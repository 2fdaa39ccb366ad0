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
