' Shows an about dialog: the constructor turns a list of strings into a two-column label and value
' table, then sets the logo image and the title. A click handler closes the form.
Imports DevExpress.XtraGrid.Views.Base
Imports Localizator

Public Class AboutForm3

    Private mModuleName As String

    Sub New(ByVal tableValues As Generic.List(Of String), ByVal moduleImage As Drawing.Image, ByVal moduleName As String)

        mModuleName = moduleName
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Dim dt As New DataTable("")
        ' The first column has an empty name and holds the row labels. Each label is what SG.Get
        ' returns for a number and an English text.
        dt.Columns.Add("", GetType(String))
        dt.Columns.Add(SG.Get(1223, "Value"), GetType(String))
        ' tableValues needs at least 13 items. Indexes 1 to 12 fill the rows in this order, so
        ' item 5 appears under Licensed Number. A shorter list makes Item throw
        ' ArgumentOutOfRangeException.
        dt.Rows.Add(New Object() {SG.Get(1224, "Product"), tableValues.Item(1)})
        dt.Rows.Add(New Object() {SG.Get(1225, "Version"), tableValues.Item(2)})
        dt.Rows.Add(New Object() {SG.Get(1226, "Release date"), tableValues.Item(3)})
        dt.Rows.Add(New Object() {SG.Get(1227, "Copyright"), tableValues.Item(4)})
        dt.Rows.Add(New Object() {SG.Get(1228, "Licensed Number"), tableValues.Item(5)})
        dt.Rows.Add(New Object() {SG.Get(1229, "Registered Company"), tableValues.Item(6)})
        dt.Rows.Add(New Object() {SG.Get(1230, "Registration Email"), tableValues.Item(7)})
        dt.Rows.Add(New Object() {SG.Get(1231, "Technical Support"), tableValues.Item(8)})
        dt.Rows.Add(New Object() {SG.Get(1232, "Technical Support Email"), tableValues.Item(9)})
        dt.Rows.Add(New Object() {SG.Get(1233, "Documentation"), tableValues.Item(10)})
        dt.Rows.Add(New Object() {SG.Get(1234, "Website"), tableValues.Item(11)})
        dt.Rows.Add(New Object() {SG.Get(1235, "Module"), tableValues.Item(12)})

        gc.DataSource = dt
        ModuleLogo.BackgroundImage = moduleImage
        ' Item 0 becomes the title and is not part of the table.
        ModuleTitle.Text = tableValues.Item(0)
    End Sub

    ''' <summary>
    ''' Closing the form is the whole response to the click.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub
End Class
