' Wires eleven buttons each to its own RecentCleaner launcher and gives cleanAllButton a launcher
' built from those same buttons. Setup runs in order: designer controls, then individual
' launchers, then the combined launcher, then one skin on the eleven buttons but not on
' cleanAllButton.
Partial Public Class CleanerPanel
    Inherits CollapsiblePanel

    Public Sub New()
        MyBase.New()

        ' Must run first, because the button fields are created here and are Nothing before it.
        Me.InitializeComponent()

        ' These are assigned before the combined launcher is built, so every button passed to it
        ' already carries its cleaner.
        Me.realPlayerFileMenuButton.Launcher = New RecentCleaner.CleanRealPlayerFileMenu()
        Me.recentDocumentListButton.Launcher = New RecentCleaner.CleanRecentDocumentList()
        Me.tempFileMenuButton.Launcher = New RecentCleaner.CleanTempFileMenu()
        Me.winZipFileMenuButton.Launcher = New RecentCleaner.CleanWinZipFileMenu()
        Me.recycleBinButton.Launcher = New RecentCleaner.CleanRecycleBin()
        Me.daFileMenuButton.Launcher = New RecentCleaner.CleanDAFileMenu()
        Me.ieWebAddressesButton.Launcher = New RecentCleaner.CleanIEWebAddresses()
        Me.mpFileMenuButton.Launcher = New RecentCleaner.CleanMPFileMenu()
        Me.runMenuItemsButton.Launcher = New RecentCleaner.CleanRunMenuItems()
        Me.winZipSendToButton.Launcher = New RecentCleaner.CleanWinZipSendTo()
        Me.wordPadFileMenuButton.Launcher = New RecentCleaner.CleanWordPadFileMenu()

        ' This takes the buttons themselves, not their launchers, so a new button is left out
        ' unless it is also listed here.
        Me.cleanAllButton.Launcher = New ProgramsLauncher(New ProgramsLauncherButton() { _
            Me.realPlayerFileMenuButton, _
            Me.recentDocumentListButton, _
            Me.tempFileMenuButton, _
            Me.winZipFileMenuButton, _
            Me.recycleBinButton, _
            Me.daFileMenuButton, _
            Me.ieWebAddressesButton, _
            Me.mpFileMenuButton, _
            Me.runMenuItemsButton, _
            Me.winZipSendToButton, _
            Me.wordPadFileMenuButton _
        })

        'Apply skins to controls
        Me.realPlayerFileMenuButton.LookAndFeel.SkinName = "Art,40"
        ' Each button gets the skin string on its own line, so a new button needs one too.
        Me.recentDocumentListButton.LookAndFeel.SkinName = "Art,40"
        Me.tempFileMenuButton.LookAndFeel.SkinName = "Art,40"
        Me.winZipFileMenuButton.LookAndFeel.SkinName = "Art,40"
        Me.recycleBinButton.LookAndFeel.SkinName = "Art,40"
        Me.daFileMenuButton.LookAndFeel.SkinName = "Art,40"
        Me.ieWebAddressesButton.LookAndFeel.SkinName = "Art,40"
        Me.mpFileMenuButton.LookAndFeel.SkinName = "Art,40"
        Me.runMenuItemsButton.LookAndFeel.SkinName = "Art,40"
        Me.winZipSendToButton.LookAndFeel.SkinName = "Art,40"
        Me.wordPadFileMenuButton.LookAndFeel.SkinName = "Art,40"
    End Sub
End Class
