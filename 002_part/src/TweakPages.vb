Imports Interfaces
Imports DesktopTweaks

''' <summary>
''' The tweak page of the ribbon: one item per group of tweaks, each showing its tweaks as check boxes,
''' option lists and sliders made by TweakControlFactory, in grids stacked in the item's view.
''' </summary>
Public Module TweakPages

    Private Const Category As String = "Tweaks"
    Private Const IntervalHeight As Integer = 60

    Public Function CreatePage() As CategoryPage
        Return New CategoryPage(Category,
            NewItem("Taskbar and tray", Function() New ItemStackPanel(
                Booleans("Taskbar", New TaskbarLockTweak(), New LockTaskbarSizeTweak(), New DisableTaskbarLockMenuTweak(), New TaskbarGroupingTweak(),
                         New IconizeTaskbarTweak(), New TaskbarThumbnailTweak(), New TaskbarToolbarsTweak(), New DisableQuickLaunchTweak()),
                Booleans("Notification area", New HideTaskbarClockTweak(), New HideBatteryIconTweak(), New NetworkIconTweak(), New TrayIconsRemovalTweak(),
                         New ShowInactiveTrayIconsTweak(), New SecondRegistryToggle()))),
            NewItem("Explorer and start menu", Function() New ItemStackPanel(
                Booleans("Restrictions", New ControlPanelDisableTweak(), New CommandPromptTweaker(), New DisableRegistryEditorTweak(), New TaskManagerTweak(),
                         New MmcSnapInTweaker(), New WinKeyTweaker(), New RestrictProfileFolderTweak(), New RemoveSecurityTabTweak(), New DisableCdBurnTweak(),
                         New DisableAutoplayTweak(), New LowDiskSpaceTweaker(), New RecentSharesTweaker(), New WindowsUpdateTweak(), New DisableErrorReportingTweak(),
                         New ThirdRegistryToggle(), New CurrentUserTweaker()),
                Booleans("Windows programs", New CalendarTweaker(), New DisableWindowsMailTweak(), New DisableMediaCenterTweak(), New DisableMobilityCenterTweak(),
                         New DisableMovieMakerTweak(), New SidebarDisableTweak(), New InternetCommunicationTweak()))),
            NewItem("Context menu and shell", Function() New ItemStackPanel(
                Booleans("Context menu and shell", New HideExplorerContextMenuTweak(), New OpenCommandWindowTweak(), New PinToStartMenuTweaker(),
                         New SearchContextMenuTweak(), New EncryptContextMenuTweak(), New TakeOwnershipTweak(), New TakeOwnershipMenuTweak(),
                         New RemoveShortcutArrowsTweak(), New ShortcutSuffixTweaker(), New ShellAutoRestartTweak(), New ClassesRootEntryTweak(),
                         New ClassesRootDefaultTweaker(), New ClassesRootAssociationTweaker2()))),
            NewItem("Visual effects", Function() New ItemStackPanel(
                Selects("Visual effects", New VisualEffectsSelector()),
                Booleans("Desktop window manager", New DisableDesktopWindowManagerTweak(), New Flip3DTweak(), New CurrentUserRegistryTweak2(), New UserDwordTweaker()))),
            NewItem("Menu speed, timeouts and shutdown", Function() New ItemStackPanel(
                Intervals("Menu speed and timeouts", New MenuSpeedSelector(), New WaitToKillAppTimeoutSetting(), New HungAppTimeoutRegistry(),
                          New HungAppTimeoutSetting(), New ServiceKillTimeoutInterval(), New ServiceKillTimeoutTweak(), New UpdateIntervalSelector()),
                Booleans("Shutdown", New AutoEndAppsTweaker(), New AutoEndAppsRegistryTweaker(), New MachineFlagPairTweak()))),
            NewItem("Services, prefetch and superfetch", Function() New ItemStackPanel(
                Booleans("Services", New PrinterSpoolerTweak(), New SuperFetchTweaker(), New TabletInputTweaker(), New DisableWindowsTimeServiceTweak(),
                         New DisableAeroUiTweak(), New PrefetcherTweak()))),
            NewItem("System, boot, file system and security", Function() New ItemStackPanel(
                Booleans("System and boot", New AutoexecTweak(), New SynchronousPolicyTweak(), New IdeAutoDetectTweak(), New LastKnownGoodTweak(),
                         New DisableCrashLoggingTweak(), New DataExecutionPreventionTweaker(), New PaeAddressingTweak(), New DisableHibernationTweak(),
                         New MachineStringFlagTweak(), New VistaRegistryFlagTweak(), New LocalMachineFlagTweak()),
                Booleans("File system", New NtfsCompressionTweaker(), New NtfsEncryptionTweak(), New NtfsAutoRepairTweak()),
                Booleans("Network and security", New RestrictAnonymousAccessTweak(), New Ntlm2SupportTweak(), New HideServerFromBrowserTweak(),
                         New DisableNetworkTweak()),
                Selects("Memory and windows", New CpuCacheSelectTweak(), New SelectRegistryTweak(), New ValueSelectTweak(), New ChoiceTweaker()),
                New InternetExplorerPanel())),
            NewItem("Desktop", Function() New ItemStackPanel(
                Booleans("Desktop", New DisablePropertiesMyComputer(), New EnableRecycleBin(), New HideAllItems(), New NoBandCustomize(),
                         New NoPropertiesMyDocuments(), New NoPropertiesRecycleBin(), New RemoveSharedDocuments(), New RestoreMyDocuments(),
                         New RestoreMyNetworkPlaces(), New ShowIEToDesktop(), New ShowMyCompOnDesktop(), New DeActivateDesktopInfoTip(),
                         New DisableDeskCleanUp(), New MoveWindowsFiled(), New NoRightClick(), New RemovePrefixToShortcut(), New Window3dEffect()))))
    End Function

    Private Function NewItem(ByVal caption As String, ByVal create As Func(Of ItemStackPanel)) As Item
        Return New Item(New ValueProvider(create), Category, caption, "")
    End Function

    Private Function Booleans(ByVal title As String, ByVal ParamArray tweaks As IBooleanTweaker()) As ControlGridPanel
        Return New ControlGridPanel(title, 2, tweaks.Select(Function(t) TweakControlFactory.CreateBooleanTweak(t)).ToArray())
    End Function

    Private Function Selects(ByVal title As String, ByVal ParamArray tweaks As ISelectTweaker()) As ControlGridPanel
        Return New ControlGridPanel(title, 2, tweaks.Select(Function(t) TweakControlFactory.CreateSelectTweak(t)).ToArray())
    End Function

    Private Function Intervals(ByVal title As String, ByVal ParamArray tweaks As IIntervalSelecter()) As ControlGridPanel
        Return New ControlGridPanel(title, 2, tweaks.Select(Function(t) TweakControlFactory.CreateIntervalTweak(t, IntervalHeight)).ToArray())
    End Function

End Module
