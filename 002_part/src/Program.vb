Imports Localizator

''' <summary>The start: language, splash, the ribbon's pages, the main window; on exit its state is saved.</summary>
Public Module Program

    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        SG.InitFromFile(Localizator.Localizator.GetLanguageFile())

        Dim context As New StartupContext()
        context.Show()
        Application.DoEvents()

        Dim form As New MainForm(CreatePages(), context)
        WaitDialog.MainForm = form
        Application.Run(form)

        Dim saveable As Interfaces.ISaveable = form
        saveable.Save()
    End Sub

    ''' <summary>The ribbon's pages with their items; the hardware items are added by the main window.</summary>
    Public Function CreatePages() As CategoryPage()
        Return New CategoryPage() {
            New CategoryPage("Tools",
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New AboutForm(), New SupportInfoPanel(), New SupportNoticePanel()})),
                         "Tools", SG.Get(1365, "About"), ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New ProcessTreeForm()})),
                         "Tools", SG.Get(2171, "Task Manager"), SG.Get(2436, "Shows you the programs, processes, and services that are currently running on" & vbNewLine & "your computer.")))
        }
    End Function

End Module
