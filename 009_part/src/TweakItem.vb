' Holds one registry entry (path, value name, description, tooltip, caption and optional footer)
' and presents it to a list view through IItemInfo and IBooleanTweaker. The constructors store the
' strings by position, and the setters replace single fields. Text for display and for the launch
' action is built by joining fields with separators from Module1.a. Apply hands the path and value
' name to TweakUtil.a and then pauses. IBooleanTweaker.Value and IsEnabled/SetIsEnabled read and
' write the same _enabled flag.
Imports System.Windows.Forms
Imports Interfaces

Public Class TweakItem
    Inherits EventArgs
    Implements IItemInfo, IBooleanTweaker

#Region "Branch properties"

    ''' <summary>
    ''' New items start enabled and visible.
    ''' </summary>
    Private _enabled As Boolean = True
    Private _visible As Boolean = True
    Private _registryPath As String
    Private _valueName As String
    Private _description As String
    Private _tooltip As String
    Private _caption As String
    Private _footer As String

    ''' <summary>
    ''' Set to True by TweakBase just before it adds the item to its list.
    ''' </summary>
    Public Queued As Boolean

#End Region

    ''' <summary>
    ''' Only the array length is used, and it fills the placeholder of the translated format string;
    ''' an array of three items passes 3.
    ''' </summary>
    Public Function FormatCount(ByVal d As IItemInfo()) As String
        Return String.Format(Localizator.SG.Tr(Module1.a("", 11), 1106, New Object() {}) + Module1.a("", 11), d.Length)
    End Function

#Region "Methods definitions namespace"

    ''' <summary>
    ''' Handler for the only context-menu entry; it passes path and value name joined by separator
    ''' 17 together with the description, and logs failures so they do not escape the click event.
    ''' </summary>
    Private Sub OnLaunchClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            TweakLauncher.a(_registryPath + Module1.a("", 17) + _valueName, _description)
        Catch exc As Exception
            ErrorLogger.c(exc)
        End Try
    End Sub

    ''' <summary>
    ''' Parameter names differ from the fields: sFileName becomes the value name, sParams the
    ''' description, sName the tooltip, sShadowName the caption and sDescr the footer.
    ''' </summary>
    Public Sub New(ByVal sPath As String, ByVal sFileName As String, ByVal sParams As String, ByVal sName As String, ByVal sShadowName As String, ByVal sDescr As String)
        _registryPath = sPath
        _valueName = sFileName
        _description = sParams
        _tooltip = sName
        _caption = sShadowName
        _footer = sDescr
    End Sub

    ''' <summary>
    ''' Leaves _footer as Nothing.
    ''' </summary>
    Public Sub New(ByVal sPath As String, ByVal sFileName As String, ByVal sParams As String, ByVal sName As String, ByVal sShadowName As String)
        _registryPath = sPath
        _valueName = sFileName
        _description = sParams
        _tooltip = sName
        _caption = sShadowName
    End Sub

    Public Function GetCaption() As String
        Return _caption
    End Function

    Public Sub SetCaption(ByVal pa As String)
        _caption = pa
    End Sub

    Public Function GetRegistryPath() As String
        Return _registryPath
    End Function

    Public Sub SetRegistryPath(ByVal pa As String)
        _registryPath = pa
    End Sub

    Public Function GetValueName() As String
        Return _valueName
    End Function

    Public Sub SetValueName(ByVal pa As String)
        _valueName = pa
    End Sub

    Public Function GetTooltip() As String
        Return _tooltip
    End Function

    Public Sub SetTooltip(ByVal pa As String)
        _tooltip = pa
    End Sub

    Public Function GetDescription() As String
        Return _description
    End Function

    Public Sub SetDescription(ByVal pa As String)
        _description = pa
    End Sub

    Public Function GetFooter() As String
        Return _footer
    End Function

    Public Sub SetFooter(ByVal pa As String)
        _footer = pa
    End Sub

    Public Function DisplayLabel() As String
        Return ComposeLabel()
    End Function

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            ' Always returns an empty name.
            Return ""
        End Get
    End Property

    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            Return IsEnabled()
        End Get
        Set(ByVal newValue As Boolean)
            SetIsEnabled(newValue)
        End Set
    End Property

    Public Sub Apply() Implements IItemInfo.h
        GetRegistryPath()
        GetValueName()
        GetDescription()
        ' The call uses the fields directly, so the preceding getter results are not used.
        TweakUtil.a(_registryPath, _valueName)
        ' Each apply waits 50 ms, so applying 20 items takes at least one second.
        System.Threading.Thread.Sleep(50)
    End Sub

    Public Function IsEnabled() As Boolean Implements IItemInfo.a
        Return _enabled
    End Function

    Public Sub SetIsEnabled(ByVal pa As Boolean) Implements IItemInfo.a
        _enabled = pa
    End Sub

    Public Function ComposeLabel() As String Implements IItemInfo.b
        ' The label contains the caption and value name but not the registry path.
        Return _caption + Module1.a("", 13) + _valueName
    End Function

    Public Function BuildFullText() As String
        ' Uses the same separator as OnLaunchClick; caption and footer are left out.
        Return _registryPath + Module1.a("", 17) + _valueName + Module1.a("", 17) + _description + Module1.a("", 17) + _tooltip
    End Function

    Public Function ToText() As String Implements IItemInfo.d
        Return BuildFullText()
    End Function

    ''' <summary>
    ''' A new menu is built on each call, with its single click bound to this item's OnLaunchClick.
    ''' </summary>
    Public Function CreateContextMenu() As ContextMenu Implements IItemInfo.e
        Return New ContextMenu(New MenuItem() {
                                    New MenuItem(Localizator.SG.Tr(Module1.a("", 2), 1143, New Object() {}), New EventHandler(AddressOf Me.OnLaunchClick))})
    End Function

    Public Function IsHidden() As Boolean Implements IItemInfo.f
        Return False
    End Function

    Public Function IsVisible() As Boolean Implements IItemInfo.g
        Return _visible
    End Function

    Public Sub SetVisible(ByVal pa As Boolean) Implements IItemInfo.b
        _visible = pa
    End Sub

    Public Function GetDetails() As String() Implements IItemInfo.i
        ' Returns three entries, the same number as the columns from CreateColumns.
        Return {BuildFullText(), _caption, GetRegistryPath()}
    End Function

    Public Function CreateColumns() As ColumnHeader() Implements IItemInfo.j
        ' New headers are created on every call; widths are 370, 150 and 170 pixels, 690 in total,
        ' and only the second column is centered.
        Dim columnHeader1 As New ColumnHeader
        columnHeader1.Text = Localizator.SG.Tr(Module1.a("", 10), 1118, New Object() {})
        columnHeader1.Width = 370
        Dim columnHeader2 As New ColumnHeader
        columnHeader2.Text = Localizator.SG.Tr(Module1.a("", 10), 1120, New Object() {})
        columnHeader2.Width = 150
        columnHeader2.TextAlign = HorizontalAlignment.Center
        Dim columnHeader3 As New ColumnHeader
        columnHeader3.Text = Localizator.SG.Tr(Module1.a("", 10), 1147, New Object() {})
        columnHeader3.Width = 170

        Return New ColumnHeader() {
            columnHeader1, columnHeader2, columnHeader3
        }
    End Function

#End Region
End Class
