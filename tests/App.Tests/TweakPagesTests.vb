Imports Interfaces
Imports Microsoft.Win32

<Collection("RestorableRegistry")>
Public Class TweakPagesTests

    Private Const Policies As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"

    Private Shared Function Controls(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then found.Add(DirectCast(child, T))
            found.AddRange(Controls(Of T)(child))
        Next
        Return found
    End Function

    Private Shared Function View(ByVal caption As String) As ItemStackPanel
        Return TweakPages.CreatePage().GetItems().Single(Function(i) i.GetCaption() = caption).GetView()
    End Function

    Private Shared Function Box(ByVal caption As String, ByVal text As String) As BooleanTweakEdit
        Return Controls(Of BooleanTweakEdit)(View(caption)).Single(Function(b) b.Text = text)
    End Function

    Private Shared Function Read(ByVal path As String, ByVal name As String) As Object
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(path)
            Return If(key Is Nothing, Nothing, key.GetValue(name))
        End Using
    End Function

    <Fact>
    Public Sub TickingATweakOnItsPageWritesItUndoRestoresAndReopeningShowsIt()
        RestorableRegistry.Clear()
        Dim lockAll As BooleanTweakEdit = Box("Taskbar and tray", "Lock all taskbar settings")
        Assert.False(lockAll.Checked)

        lockAll.Checked = True
        Assert.Equal(1, Read(Policies, "TaskbarLockAll"))

        RestorableRegistry.Revert()
        Assert.Null(Read(Policies, "TaskbarLockAll"))
        Assert.False(lockAll.Checked)

        lockAll.Checked = True
        RestorableRegistry.Clear()
        Assert.True(Box("Taskbar and tray", "Lock all taskbar settings").Checked)
    End Sub

    <Fact>
    Public Sub ChoosingAPresetWritesItsSettingsAndUndoKeepsThemWhenNoneWasSetBefore()
        RestorableRegistry.Clear()
        Dim presets As List(Of DevExpress.XtraEditors.CheckEdit) = Controls(Of SelectTweakerPanel)(View("Visual effects")).Single() _
            .Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of DevExpress.XtraEditors.CheckEdit)().ToList()
        Dim many As IBooleanTweaker = DirectCast(presets(3).Tag, IBooleanTweaker)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(presets(3), {EventArgs.Empty})

        Assert.Equal({False, False, False, True, False}, presets.Select(Function(p) DirectCast(p.Tag, IBooleanTweaker).Value).ToArray())
        Assert.Equal(New Byte() {144, 50, 7, 128, 16, 0, 0, 0}, Read("Control Panel\Desktop", "UserPreferencesMask"))
        Assert.Equal("2", Read("Control Panel\Desktop", "FontSmoothing"))
        Using themes As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\Themes")
            Assert.Equal(2, themes.GetValue("Start"))
        End Using

        RestorableRegistry.Revert()
        Assert.True(many.Value)
    End Sub

    <Fact>
    Public Sub ASliderWritesTheValueAtItsStepAsText()
        RestorableRegistry.Clear()
        Dim menuSpeed As IntervalTweakEdit = Controls(Of IntervalTweakEdit)(View("Menu speed, timeouts and shutdown")).First()
        Controls(Of TrackBar)(menuSpeed).Single().Value = 3

        Assert.Equal("300", Read("Control Panel\Desktop", "MenuShowDelay"))
        RestorableRegistry.Revert()
        Assert.Equal("400", Read("Control Panel\Desktop", "MenuShowDelay"))
    End Sub

    <Fact>
    Public Sub InvertingThe3DEffectSwapsTheEdgeColors()
        Dim inverse As BooleanTweakEdit = Box("Desktop", "Inverse windows 3D effect")
        inverse.Checked = True

        Assert.Equal("128 128 128", Read("Control Panel\Colors", "ButtonHilight"))
        Assert.Equal("255 255 255", Read("Control Panel\Colors", "ButtonShadow"))
        Assert.True(Box("Desktop", "Inverse windows 3D effect").Checked)
    End Sub

    ''' <summary>A choice with no value stored yet shows its zero step; a box read again shows the registry as it is now.</summary>
    <Fact>
    Public Sub TweaksReadTheRegistryAsItIsNow()
        Const IdeClass As String = "SYSTEM\CurrentControlSet\Control\Class\{4D36E96A-E325-11CE-BFC1-08002BE10318}\"
        Dim security As ItemStackPanel = View("System, boot, file system and security")
        Dim showWindow As SelectTweakerPanel = Controls(Of SelectTweakerPanel)(security)(1)
        Assert.Equal({False, False, True}, Controls(Of DevExpress.XtraEditors.CheckEdit)(showWindow).Select(Function(c) c.Checked).ToArray())

        For Each channel As String In {"0001", "0002"}
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(IdeClass & channel)
                key.SetValue("MasterDeviceType", 1) : key.SetValue("SlaveDeviceType", 1)
            End Using
        Next
        Dim ide As BooleanTweakEdit = Controls(Of BooleanTweakEdit)(security).Single(Function(b) b.Text = "Disable IDE auto-detection during startup.")
        ide.RefreshValue()
        Assert.False(ide.Checked)
        For Each channel As String In {"0001", "0002"}
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(IdeClass & channel)
                key.SetValue("MasterDeviceType", 0) : key.SetValue("UserMasterDeviceType", 3)
            End Using
        Next
        ide.RefreshValue()
        Assert.True(ide.Checked)
    End Sub

End Class
