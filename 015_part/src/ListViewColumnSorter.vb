''' <summary>This class is an implementation of the 'IComparer' interface.</summary>
Public Class ColumnSorter
	Implements IComparer

	''' <summary>Shared instance used for column header clicks</summary>
	Private Shared Singleton As ColumnSorter

	''' <summary>Instance used by SortByColumn</summary>
	Private Sorter As ColumnSorter

	''' <summary>When True, a text comparison is refused</summary>
	''' <remarks>Default = True</remarks>
	Protected SortEnabledFlag As Boolean = True

	''' <summary>Specifies which LISTVIEW column is to be sorted</summary>
	''' <remarks>Default = -1</remarks>
	Protected SortColumnIndex As Integer = -1

	''' <summary>Specifies which type of values are sorted: Text, Numeric or Date</summary>
	''' <remarks>Default = Text</remarks>
	Protected DataType As SortDataType2 = SortDataType2.Text

	''' <summary>Specifies the Compare method Text or Binary</summary>
	Protected CompareModeValue As CompareMethod = CompareMethod.Text

	''' <summary>Specifies the Result that a sort yields: -1 ascending, 1 descending</summary>
	''' <remarks>Default = 1</remarks>
	Protected DirectionValue As Integer = 1

	''' <summary>Specifies the culture info set for the class and Subclasses</summary>
	Protected Culture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture

	''' <summary>Specifies which type of values are sorted</summary>
	Public Enum SortDataType2 As Integer
		[Date] = 3
		Numeric = 2
		Text = 1
	End Enum

	''' <summary>Result of a string comparison</summary>
	Public Enum CompareResult As Integer
		Greater = 1
		Equal = 0
		Less = -1
	End Enum

	''' <summary>Specifies which LISTVIEW column is to be sorted</summary>
	Public Overridable Property SortColumn As Integer
		Get
			Return SortColumnIndex
		End Get
		Set(value As Integer)
			SortColumnIndex = value
		End Set
	End Property

	''' <summary>Specifies which type of values are sorted: Text, Numeric or Date</summary>
	Public Overridable Property SortDataType As SortDataType2
		Get
			Return DataType
		End Get
		Set(value As SortDataType2)
			DataType = value
		End Set
	End Property

	''' <summary>Specifies whether a text comparison is refused</summary>
	Public Overridable Property SortEnabled As Boolean
		Get
			Return SortEnabledFlag
		End Get
		Set(value As Boolean)
			SortEnabledFlag = value
		End Set
	End Property

	''' <summary>Specifies the Compare method Text or Binary</summary>
	Public Overridable Property CompareMode As CompareMethod
		Get
			Return CompareModeValue
		End Get
		Set(value As CompareMethod)
			CompareModeValue = value
		End Set
	End Property

	''' <summary>Specifies the Culture Sort method; an empty name loads the current culture</summary>
	Public Overridable Property CultureName As String
		Get
			Return Culture.Name
		End Get

		Set(value As String)
			Select Case LCase(value)
				Case ""
					Culture = System.Globalization.CultureInfo.CurrentCulture        'loads default
				Case Module1.Decode("", 6)
					Culture = System.Globalization.CultureInfo.InvariantCulture      'loads invariant
				Case Else
					Culture = System.Globalization.CultureInfo.CreateSpecificCulture(value)
			End Select
		End Set

	End Property

	''' <summary>Specifies the Sort method: Ascending or Descending</summary>
	Public Overridable Property SortDirection As SortOrder
		Get
			Select Case DirectionValue
				Case -1
					Return SortOrder.Ascending
				Case 1
					Return SortOrder.Descending
				Case Else
					Return SortOrder.None
			End Select
		End Get

		Set(value As SortOrder)
			Select Case value
				Case SortOrder.Ascending
					DirectionValue = -1         'sets ascending sort
				Case SortOrder.Descending
					DirectionValue = 1          'sets descending sort
			End Select
		End Set

	End Property

	''' <summary>Compare the two list items using the sort criteria currently set</summary>
	''' <param name='x'>First ListViewItem to compare</param>
	''' <param name='y'>Second ListViewItem to compare</param>
	''' <returns>The comparison result signed by the sort direction, 0 if the items cannot be compared</returns>
	Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare

		Dim BookMark, CurrentRow As ListViewItem
		Dim BookMarkValueString As String = ""
		Dim CurrentRowValueString As String = ""
		Dim Compare1 As Double
		Dim Compare2 As Double
		Dim dateTime1, dateTime2 As Date

		' Cast the objects to be compared to 'ListViewItem' Instances ..
		Try
			BookMark = CType(x, ListViewItem)
			CurrentRow = CType(y, ListViewItem)
		Catch
			Return 0
		End Try

		If SortColumnIndex < 0 Then Return 0

		If SortColumnIndex < BookMark.SubItems.Count Then BookMarkValueString = BookMark.SubItems(SortColumnIndex).Text

		If SortColumnIndex < CurrentRow.SubItems.Count Then _
			CurrentRowValueString = CurrentRow.SubItems(SortColumnIndex).Text

		' Empty values are placed apart from the filled ones
		If Len(BookMarkValueString) = 0 Then
			If Len(CurrentRowValueString) <> 0 Then Return DirectionValue
			Return 0
		End If

		If Len(CurrentRowValueString) = 0 Then Return -DirectionValue

		Select Case DataType
			Case SortDataType2.Text
				If SortEnabledFlag Then Throw New Exception(Module1.Decode("", 17))
				' Compare The two items
				Return -DirectionValue * String.Compare(BookMarkValueString, CurrentRowValueString, CompareModeValue = CompareMethod.Text, Culture)
			Case SortDataType2.Numeric
				Try
					Compare1 = CDbl(BookMarkValueString)
					Compare1 = Double.Parse(BookMarkValueString, Culture.NumberFormat)
				Catch
					' Parse could not be performed so List Original order
					Return 0
				End Try

				Try
					Compare2 = Double.Parse(CurrentRowValueString, Culture.NumberFormat)
				Catch
					' Parse could not be performed so List Original order
					Return 0
				End Try

				' now Evaluate the comparison and return
				If Compare1 < Compare2 Then Return DirectionValue
				If Compare1 > Compare2 Then Return -DirectionValue
				Return 0
			Case SortDataType2.Date
				Try
					dateTime1 = DateTime.Parse(BookMarkValueString, Culture.DateTimeFormat)
				Catch
					' Parse could not be performed so List Original order
					Return 0
				End Try

				Try
					dateTime2 = DateTime.Parse(CurrentRowValueString, Culture.DateTimeFormat)
				Catch
					' Parse could not be performed so List Original order
					Return 0
				End Try

				' now Evaluate the comparison and return
				Return -DirectionValue * DateTime.Compare(dateTime1, dateTime2)
		End Select

		Return 0
	End Function

	''' <summary>Finds the type of the values in a column of the ListView</summary>
	''' <param name='listView'>The ListView to get the column values from (Passed By Reference)</param>
	''' <param name='column'>The column to examine</param>
	''' <returns>Date or Numeric if every filled value parses so, else Text</returns>
	Public Overridable Function DetectColumnType(ByRef listView As ListView, column As Integer) As SortDataType2

		Dim ColumnValueString As String
		Dim CompareNumber As Integer
		Dim CompareDate As Integer

		If listView Is Nothing Then Return SortDataType2.Text       ' exit if no listview is given

		If column < 0 Then Return SortDataType2.Text

		Try
			CompareDate = 0
			CompareNumber = 0
			' Set the wait cursor
			listView.Cursor = Cursors.WaitCursor

			For Each item As ListViewItem In listView.Items
				If column < item.SubItems.Count Then
					ColumnValueString = item.SubItems(column).Text

					If Len(ColumnValueString) > 0 Then
						If CompareNumber > 0 Then
							' Is Number
							Try
								Double.Parse(ColumnValueString, Culture.NumberFormat)
							Catch
								Return SortDataType2.Text
							End Try
						ElseIf CompareDate > 0 Then
							' Is date and time
							Try
								DateTime.Parse(ColumnValueString, Culture.DateTimeFormat)
							Catch
								Return SortDataType2.Text
							End Try
						Else
							' first value decides between number and date
							Try
								Double.Parse(ColumnValueString, Culture.NumberFormat)
								CompareNumber += 1
							Catch
								Try
									DateTime.Parse(ColumnValueString, Culture.DateTimeFormat)
									CompareDate += 1
								Catch
									Return SortDataType2.Text
								End Try
							End Try
						End If
					End If
				End If
			Next

			If CompareDate > 0 Then Return SortDataType2.Date
			If CompareNumber > 0 Then Return SortDataType2.Numeric
			Return SortDataType2.Text
		Finally
			' Restore the cursor
			listView.Cursor = Cursors.Default
		End Try
	End Function

	''' <summary>Toggles the sort direction</summary>
	''' <returns>The new sort direction as asc or desc</returns>
	Public Overridable Function ToggleDirection() As SortOrder
		Dim tempOrderOfSort As SortOrder = SortOrder.Ascending

		Select Case DirectionValue
			Case -1
				DirectionValue = 1
				Return SortOrder.Descending
			Case 0
				DirectionValue = -1
				Return SortOrder.Ascending
			Case 1
				DirectionValue = -1
				Return SortOrder.Ascending
		End Select

		Return tempOrderOfSort
	End Function

	''' <summary>Sorts the ListView by the column whose header was clicked, toggling the direction</summary>
	''' <param name='listView'>The ListView to sort</param>
	''' <param name='e'>The column in header clicked by User</param>
	Public Shared Sub HandleColumnClick(listView As ListView, e As ColumnClickEventArgs)
		If Singleton Is Nothing Then
			Singleton = New ColumnSorter()
			listView.ListViewItemSorter = Nothing
		End If

		Singleton.SortColumn = e.Column
		Singleton.SortDataType = Singleton.DetectColumnType(listView, e.Column)
		Singleton.CompareMode = CompareMethod.Binary
		Singleton.SortEnabled = False
		Singleton.ToggleDirection()

		If listView.ListViewItemSorter IsNot Singleton Then
			listView.ListViewItemSorter = Singleton
		Else
			listView.Sort()
		End If
	End Sub

	''' <summary>Sorts the ListView descending by a numeric column</summary>
	''' <param name='listView'>The ListView to sort</param>
	''' <param name='column'>The column to sort by</param>
	Public Sub SortByColumn(listView As ListView, column As Integer)
		Dim CultureKey As Int32 = 15

		If Sorter Is Nothing Then
			Sorter = New ColumnSorter()
			listView.ListViewItemSorter = Nothing
		End If

		Sorter.CultureName = Module1.Decode("", CultureKey)
		Sorter.SortColumn = column
		Sorter.SortDataType = SortDataType2.Numeric
		Sorter.CompareMode = CompareMethod.Binary
		Sorter.SortEnabled = False
		Sorter.SortDirection = SortOrder.Descending

		If listView.ListViewItemSorter IsNot Sorter Then
			listView.ListViewItemSorter = Sorter
		Else
			listView.Sort()
		End If
	End Sub

	''' <summary>Compares two strings character by character in the current culture</summary>
	''' <param name='XLeftString'>First String to compare</param>
	''' <param name='XRightString'>Second String to compare</param>
	''' <param name='XCompareMethod'>The Compare method Text or Binary</param>
	Protected Overridable Function CompareStrings(XLeftString As String, XRightString As String, XCompareMethod As CompareMethod) As CompareResult
		Return CompareStrings(XLeftString, XRightString, System.Globalization.CultureInfo.CurrentCulture, XCompareMethod)
	End Function

	''' <summary>Compares two strings character by character</summary>
	''' <param name='XLeftString'>First String to compare</param>
	''' <param name='XRightString'>Second String to compare</param>
	''' <param name='XCultureInfo'>The Locale Culture Format to compare character by character</param>
	''' <param name='XCompareMethod'>The Compare method Text or Binary</param>
	Protected Overridable Function CompareStrings(XLeftString As String, XRightString As String, XCultureInfo As System.Globalization.CultureInfo, XCompareMethod As CompareMethod) As CompareResult
		Dim LeftBook As Integer
		Dim BreakByte As String
		Dim BookByte As String
		Dim CompareText As Boolean = CompareModeValue = CompareMethod.Text
		Dim BookLen As Integer = Len(XLeftString)
		Dim breakX As Integer

		For breakX = 1 To BookLen
			BreakByte = Mid(XLeftString, breakX, 1)
			BookByte = Mid(XRightString, breakX, 1)

			LeftBook = String.Compare(BreakByte, BookByte, CompareText, XCultureInfo)

			' the first differing character decides
			If LeftBook <> 0 Then Return CType(LeftBook, CompareResult)
		Next breakX

		' the right string goes on beyond the left one
		If Len(Mid(XRightString, breakX)) > 0 Then Return CompareResult.Less

		Return CompareResult.Equal
	End Function
End Class
