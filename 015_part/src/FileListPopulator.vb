Imports Microsoft.Win32
Imports System.ServiceProcess

Partial Public Class FileListPopulator

    Private ReadOnly _dataSource As Object
    Private _cachedItem As Object
    Private _currentRecord As Object

    Private Sub AddListItem(ByVal ListView As System.Windows.Forms.ListView, ByVal DisplayName As String, ByVal Status As String, ByVal StartType As String, ByVal ServiceName As String)
        Dim MyListViewItem As ListViewItem

        Select Case StartType
            Case Decode("", 12)
                StartType = Translations.Tr(Decode("", 12), 2569)
            Case Decode("", 12)
                StartType = Translations.Tr(Decode("", 12), 2570)
            Case Decode("", 12)
                StartType = Translations.Tr(Decode("", 12), 2568)
        End Select

        'construct the list item
        Dim ItemData As String() = New String(4) {}
        ItemData(0) = DisplayName
        ItemData(1) = Status
        ItemData(2) = StartType
        ItemData(3) = ServiceName
        MyListViewItem = New ListViewItem(ItemData)

        If Status = Translations.Tr(Decode("", 12), 1779) Then
            MyListViewItem.Checked = True
            MyListViewItem.SubItems(4).Text = Decode("", 12)
        Else
            MyListViewItem.SubItems(4).Text = Decode("", 12)
        End If

        If StartType = Decode("", 12) Then
            MyListViewItem.ForeColor = Color.Maroon
        Else
            MyListViewItem.ForeColor = Color.Navy
        End If

        ListView.Items.Add(MyListViewItem)
    End Sub

    ' Enumerates all of the services installed and their status into a listview
    Public Sub LoadServices(ByVal ListView As System.Windows.Forms.ListView, ByVal Images As System.Windows.Forms.ImageList)
        Dim ServiceInformation As ServiceController

        'sets the images imagelist to be the listview small image list
        Dim Services As ServiceController() = ServiceController.GetServices
        ListView.SmallImageList = Images

        'clear the listview
        ListView.BeginUpdate()
        ListView.Items.Clear()

        'add the service icon
        Images.Images.Add(ImageLoader.b(Decode("", 9)))

        Try

            'iterate through services and add them to the list
            For Each ServiceInformation In Services

                'adds a new item and a new subitem to the listview listing the name and status of the service
                Dim TempLVItem As ListViewItem = ListView.Items.Add(ServiceInformation.DisplayName, 0)
                TempLVItem.SubItems.Add(GetStatusText(ServiceInformation.Status))

                'retrieves the startup type of the service from the registry
                Dim StartType As String = CStr(Registry.GetValue(Decode("", 9) & ServiceInformation.ServiceName, Decode("", 9), Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", 9), 1237), 1237), 1237), 1237), 1237), 1237)))

                'adds a new item to the listview listing the start type of the service
                If Math.Abs(CDbl(StartType) - 2) < 0.01 Then
                    TempLVItem.SubItems.Add(Translations.Tr(Decode("", 9), 1777))
                ElseIf Math.Abs(CDbl(StartType) - 4) < 0.01 Then
                    TempLVItem.SubItems.Add(Translations.Tr(Decode("", 9), 1779))
                ElseIf Math.Abs(CDbl(StartType) - 3) < 0.01 Then
                    TempLVItem.SubItems.Add(Translations.Tr(Decode("", 9), 1778))
                End If

                'adds a new item to the listview listing the path to the services image
                Dim ImagePath As String = CStr(Registry.GetValue(Decode("", 9) & ServiceInformation.ServiceName, Decode("", 9), Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", 9), 1237), 1237), 1237), 1237), 1237), 1237)))
                TempLVItem.SubItems.Add(ImagePath)
                TempLVItem.SubItems.Add(GetFileDate(CommandPathResolver.ExtractExecutablePath(ImagePath)))

                'sets the item data and the image associated with that row in the listview
                FormatItem(TempLVItem, ImagePath)
                TempLVItem.SubItems.Add("")
                TempLVItem.ImageIndex = Images.Images.Count - 1
            Next

        Catch ex As Exception
            'error handling
            MessageBox.Show(Translations.Tr(Decode("", 9), 1791))
        End Try

        ListView.EndUpdate()
    End Sub

    'helper function, returns the display text of a service status
    Public Shared Function GetStatusText(ByVal astatus As ServiceControllerStatus) As String
        Select Case astatus
            Case ServiceControllerStatus.Stopped
                Return Translations.Tr(Decode("", 16), 2570)

            Case ServiceControllerStatus.StartPending
                Return Translations.Tr(Decode("", 16), 2573)

            Case ServiceControllerStatus.StopPending
                Return Translations.Tr(Decode("", 16), 2574)

            Case ServiceControllerStatus.Running
                Return Translations.Tr(Decode("", 16), 2569)

            Case ServiceControllerStatus.ContinuePending
                Return Translations.Tr(Decode("", 16), 2571)

            Case ServiceControllerStatus.PausePending
                Return Translations.Tr(Decode("", 16), 2572)

            Case ServiceControllerStatus.Paused
                Return Translations.Tr(Decode("", 16), 2568)

            Case Else
                Return ""
        End Select
    End Function

End Class
