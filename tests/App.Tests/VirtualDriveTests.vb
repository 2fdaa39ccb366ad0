Imports System.IO
Imports Microsoft.Win32
Imports DevExpress.XtraEditors

Public Class VirtualDriveTests

    Private Const DosDevices As String = "SYSTEM\CurrentControlSet\Control\Session Manager\DOS Devices"

    Private Shared Function Checks(ByVal panel As Control) As IEnumerable(Of CheckEdit)
        Return panel.Controls.OfType(Of SelectTweakerPanel)().Single().Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of CheckEdit)()
    End Function

    Private Shared Function Letters(ByVal panel As Control) As String()
        Return Checks(panel).Select(Function(c) c.Text).ToArray()
    End Function

    Private Shared Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Chooses the letter, ticks "permanent" or not and presses OK, as a user does.</summary>
    Private Shared Sub Run(ByVal panel As Control, ByVal letter As String, ByVal permanent As Boolean)
        Click(Checks(panel).Single(Function(c) c.Text = letter))
        panel.Controls.OfType(Of BooleanTweakEdit)().Single().Checked = permanent
        Click(panel.Controls.OfType(Of SimpleButton)().Single())
    End Sub

    <Fact>
    Public Sub PermanentAndTemporaryDrivesAreListedUntilRemoved()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim view As ItemStackPanel = New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New CreateVirtualDiskPanel(), New RemoveVirtualDiskPanel()})), "Tools", "", "").GetView()
        Dim create As CollapsiblePanel = view.Items(0), remove As CollapsiblePanel = view.Items(1)
        create.Controls.OfType(Of FolderSettingControl)().Single().CurrentValue = folder

        Run(create, "P", True)
        Run(create, "T", False)
        Assert.Equal({"P", "T"}, Letters(remove))
        Assert.DoesNotContain("P", Letters(create))
        Assert.Equal("\??\" & folder, Registry.LocalMachine.OpenSubKey(DosDevices).GetValue("P:"))
        Assert.Null(Registry.LocalMachine.OpenSubKey(DosDevices).GetValue("T:"))

        Run(remove, "P", True)
        Run(remove, "T", False)
        Assert.Empty(Letters(remove))
        Assert.Null(Registry.LocalMachine.OpenSubKey(DosDevices).GetValue("P:"))
    End Sub

End Class
