''' <summary>
''' The registry cleaner: one check group per scanner; Start runs the ticked ones side by side, their
''' findings fill the list, Apply fixes the ticked findings. Unticked findings are remembered and the
''' scanners leave out the keys on the ignore list.
''' </summary>
Public Class RegistryCleanupPage
    Inherits CheckableListBase(Of RegistryEntry)

    Public Sub New()
        InitializeComponent()
        Scaners.Base.ConfigStore.Load(AppInfo.GetDataFile())
        BindControls()
        CheckGroup(Of RegistryEntry).Place(Entries, _groupsPanel)
        AddHandler _list.MouseUp, AddressOf CheckGroup(Of RegistryEntry).List_MouseUp
    End Sub

    Protected Overrides Function LoadGroups() As List(Of CheckGroup(Of RegistryEntry))
        Return New List(Of CheckGroup(Of RegistryEntry)) From {
            New CheckGroup(Of RegistryEntry)("Application paths", Function() New AppPathScanner()),
            New CheckGroup(Of RegistryEntry)("COM and ActiveX", Function() New ClassRegistryChecker()),
            New CheckGroup(Of RegistryEntry)("File associations", Function() New FileAssociationValidator()),
            New CheckGroup(Of RegistryEntry)("Help files", Function() New HelpRegistryScanner()),
            New CheckGroup(Of RegistryEntry)("Fonts", Function() New FontScanner()),
            New CheckGroup(Of RegistryEntry)("Shared DLLs", Function() New SharedDllScanner()),
            New CheckGroup(Of RegistryEntry)("Empty software keys", Function() New RegistrySoftwareScanner())}
    End Function

    Protected Overrides Function GetTitle() As String
        Return "RegistryCleanupPage"
    End Function

    Protected Overrides Function CreateApplyButton() As DevExpress.XtraEditors.SimpleButton
        Return _applyButton
    End Function

    Protected Overrides Function CreateToggleButton() As DevExpress.XtraEditors.SimpleButton
        Return _scanButton
    End Function

    ''' <summary>The scanners run side by side, each on its own thread.</summary>
    Protected Overrides Function CanRun() As Boolean
        Return True
    End Function

    ''' <summary>The last-run date CacheMaintenance's registry reminder reads (its name is a hidden string).</summary>
    Protected Overrides Function GetPaths() As String()
        Return New String() {Module1.DecodeString("", 15)}
    End Function

    Protected Overrides Function SetHeaderBackColor(ByVal info As RegistryEntry) As String
        Return info.FullPath()
    End Function

    Protected Overrides Function SetHeaderTextColor(ByVal info As RegistryEntry) As ListViewItem
        Dim item As New ListViewItem(New String() {info.Label(), info.FullPath()})
        item.Name = info.FullPath()
        item.Tag = info
        item.Checked = info.IsEnabled()
        Return item
    End Function

    Protected Overrides Function CreateResultList() As EmbeddedControlListView
        Return _list
    End Function

    Protected Overrides Function GetSettingsControl() As ProgramsLauncherButton
        Return _showAllButton
    End Function

    ''' <summary>"Delete (n)" for the findings listed.</summary>
    Protected Overrides ReadOnly Property ButtonCaption() As String
        Get
            Dim found As New List(Of IRegistryItem)
            For Each group As CheckGroup(Of RegistryEntry) In Entries
                SyncLock group.Items
                    found.AddRange(group.Items)
                End SyncLock
            Next
            If found.Count = 0 Then Return MyBase.ButtonCaption
            Return DirectCast(found(0), RegistryEntry).GetDeleteText(found.ToArray())
        End Get
    End Property

End Class
