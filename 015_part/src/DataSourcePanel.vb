Public Class DataSourcePanel : Inherits ItemStackPanel
  Private ReadOnly _source As ItemCatalog

  Public Sub New(ByVal source As ItemCatalog, ByVal isCollapsed As Boolean)
    MyBase.New(New CollapsiblePanel() {})
    IsExpanded = Not isCollapsed
    IsUpdating = True
    Me.Title = Translations.Tr(Module1.Decode("59A975B626C2E0B6D0711C2E01BE8605DF030D641E6BA177C35C374475A6A747", 10), 1043)
    _source = source
    AddHandler Me.Load, AddressOf DataSourcePanel_Load
  End Sub

  Private Sub DataSourcePanel_Load(ByVal sender As Object, ByVal e As EventArgs)
    Try
      SetItems(New CollapsiblePanel() {New DataSourceItem(_source)})
      IsUpdating = False
    Catch ex As Exception
      ErrorLogger.b(ex)
    End Try
  End Sub
End Class
