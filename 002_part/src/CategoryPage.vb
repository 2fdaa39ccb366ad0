Imports DevExpress.XtraBars

''' <summary>Creates an item's view when it is first shown.</summary>
Public Class ValueProvider

    Private ReadOnly m_create As Func(Of ItemStackPanel)

    Public Sub New(ByVal create As Func(Of ItemStackPanel))
        m_create = create
    End Sub

    Public Function Create() As ItemStackPanel
        Return m_create()
    End Function

End Class

''' <summary>One entry of a ribbon page: a button, its caption and the view it shows.</summary>
Public Class Item

    Private ReadOnly m_provider As ValueProvider
    Private ReadOnly m_category As String
    Private ReadOnly m_caption As String
    Private ReadOnly m_description As String
    Private m_view As ItemStackPanel

    Public Sub New(ByVal provider As ValueProvider, ByVal category As String, ByVal caption As String, ByVal description As String)
        m_provider = provider
        m_category = category
        m_caption = caption
        m_description = description
    End Sub

    Public Function GetView() As ItemStackPanel
        If m_view Is Nothing Then
            m_view = m_provider.Create()
        End If
        Return m_view
    End Function

    ''' <summary>The screen the view shows first; navigation finds items by it.</summary>
    Public Function GetViewType() As Type
        Dim viewers As CollapsiblePanel() = GetView().Items
        Return If(viewers.Length > 0, viewers(0).GetType(), GetView().GetType())
    End Function

    Public Function GetCategory() As String
        Return m_category
    End Function

    Public Function GetCaption() As String
        Return m_caption
    End Function

    Public Function GetDescription() As String
        Return m_description
    End Function

End Class

Public Class ItemSelectedEventArgs
    Inherits EventArgs

    Public ReadOnly Item As Item

    Public Sub New(ByVal item As Item)
        Me.Item = item
    End Sub

End Class

''' <summary>A ribbon page holding items, one button each.</summary>
Public Class CategoryPage
    Inherits Ribbon.RibbonPage

    Private ReadOnly m_items As New List(Of Item)
    Private ReadOnly m_group As New Ribbon.RibbonPageGroup()
    Public ReadOnly Buttons As New List(Of BarButtonItem)

    Public Event ItemSelected As EventHandler(Of ItemSelectedEventArgs)

    Public Sub New(ByVal caption As String, ByVal ParamArray items As Item())
        Text = caption
        m_group.Text = caption
        Groups.Add(m_group)
        For Each item As Item In items
            AddItem(item)
        Next
    End Sub

    Public Sub AddItem(ByVal item As Item)
        Dim button As New BarButtonItem()
        button.Caption = item.GetCaption()
        button.Hint = item.GetDescription()
        button.Tag = item
        AddHandler button.ItemClick, Sub(sender As Object, e As ItemClickEventArgs) SelectItem(item)
        m_items.Add(item)
        Buttons.Add(button)
        m_group.ItemLinks.Add(button)
    End Sub

    Public Function GetItems() As List(Of Item)
        Return m_items
    End Function

    Public Sub SelectItem(ByVal item As Item)
        RaiseEvent ItemSelected(Me, New ItemSelectedEventArgs(item))
    End Sub

    Public Sub AddItemSelectedHandler(ByVal handler As EventHandler(Of ItemSelectedEventArgs))
        AddHandler ItemSelected, handler
    End Sub

End Class
