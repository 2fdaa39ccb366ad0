Public Class StartAndLicenceTests

    <Fact>
    Public Sub TheStartsPagesHoldItemsThatOpenTheirViews()
        Dim pages As CategoryPage() = Program.CreatePages()
        Assert.NotEmpty(pages)
        For Each page As CategoryPage In pages
            Assert.Equal(page.GetItems().Count, page.Buttons.Count)
            For Each item As Item In page.GetItems()
                Dim view As ItemStackPanel = item.GetView()
                Assert.Same(view, item.GetView())
                Assert.NotEmpty(view.Items)
                view.Dispose()
            Next
        Next
    End Sub

    <Fact>
    Public Sub TheTrialCountsFromTheFirstRunAndNoKeyRegisters()
        ComRegistration.SetValue("FirstRun", Date.Now.AddDays(-10))
        Assert.Equal(License.TrialDays - 10, License.DaysLeft())
        ComRegistration.SetValue("FirstRun", Date.Now.AddDays(-License.TrialDays - 5))
        Assert.Equal(0, License.DaysLeft())

        Assert.False(SessionManager.TryProcess("User", "AAAA-BBBB-CCCC-DDDD"))
        Assert.False(License.IsActivated())
    End Sub

End Class
