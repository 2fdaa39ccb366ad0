Imports System.IO

Public Class ValidatorTests

    ''' <summary>Each validator accepts only what its rule allows; a disabled control is never held against the form.</summary>
    <Fact>
    Public Sub ValidatorsAcceptOnlyWhatTheirRuleAllows()
        Dim mail As New TextBox()
        Dim mailRule As New RegexValidator(mail, "mail")
        Dim name As New TextBox()
        Dim nameRule As New RequiredTextBoxValidator(name, "name")
        Dim file As New TextBox()
        Dim fileRule As New FileExistsValidator(file, "file")

        mail.Text = "no mail"
        name.Text = "   "
        file.Text = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Assert.False(mailRule.IsAcceptable())
        Assert.False(nameRule.IsAcceptable())
        Assert.False(fileRule.IsAcceptable())

        mail.Text = "first.last@mail.example.org"
        name.Text = "x"
        file.Text = Path.GetTempFileName()
        Assert.True(mailRule.IsAcceptable())
        Assert.True(nameRule.IsAcceptable())
        Assert.True(fileRule.IsAcceptable())

        name.Text = ""
        name.Enabled = False
        Assert.True(nameRule.IsAcceptable())
    End Sub

    ''' <summary>The group's controls are enabled only while every validator it holds accepts its control.</summary>
    <Fact>
    Public Sub ToggleGroupEnablesItsControlsWhileAllItemsAreValid()
        Dim name As New TextBox()
        Dim mail As New TextBox()
        Dim ok As New Button()
        Dim group As New ToggleGroup()
        Dim flips As Integer = 0
        AddHandler group.Changed, Sub(sender As Object, e As EventArgs) flips += 1
        group.AddItem(New RequiredTextBoxValidator(name, "name"))
        group.AddItem(New RegexValidator(mail, "mail"))
        group.AddControl(ok)
        Assert.False(ok.Enabled)

        name.Text = "x"
        Assert.False(ok.Enabled)
        mail.Text = "ann@mail.org"
        Assert.True(ok.Enabled)
        name.Text = ""
        Assert.False(ok.Enabled)
        Assert.Equal(2, flips)
    End Sub

End Class
