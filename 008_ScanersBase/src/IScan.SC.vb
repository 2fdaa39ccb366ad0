''' <summary>
''' Records, per scanner type and path, whether the user unticked a found item, in one shared
''' instance kept as JSON in "us.info" under an application data directory. GetInstance loads that
''' file first and makes an empty instance only when loading fails; once an instance exists, later
''' directory arguments are ignored. SetItemUnselected writes into the nested dictionary,
''' IsItemUnselected reads it, and Save writes the shared instance back. An interface for items that
''' raise completion, log and failure events follows.
''' </summary>
<Serializable()> _
Public Class UnselectedItems

	Private ReadOnly appDataDir As String
	Private Shared instance As UnselectedItems

	''' <summary>
	''' The outer key is the scanner type and the inner key is the path; True means unticked, so a
	''' stored False reads the same as a missing entry.
	''' </summary>
	Private items As Dictionary(Of Type, Dictionary(Of String, Boolean))

	Private Sub New(ByVal p_Dir As String)
		appDataDir = p_Dir
		items = New Dictionary(Of Type, Dictionary(Of String, Boolean))()
	End Sub

	Public Shared Function GetInstance(ByVal p_Dir As String) As Scaners.Base.UnselectedItems
		If instance Is Nothing AndAlso Not Deserialize(p_Dir) Then
			instance = New UnselectedItems(p_Dir)
		End If
		Return instance
	End Function

	Public Function IsItemUnselected(ByVal sender As Type, ByVal path As String) As Boolean
		Dim dct As Dictionary(Of String, Boolean)

		If Not items.ContainsKey(sender) Then
			Return False
		End If
		dct = items(sender)

		If Not dct.ContainsKey(path) Then
			Return False
		End If
		Return dct(path)
	End Function

	Private Shared Function Deserialize(ByVal p_File As String) As Boolean

		Dim bl As String
		Try
			Using streamReader As System.IO.StreamReader = New System.IO.StreamReader(p_File & "\us.info")
				bl = streamReader.ReadToEnd()
				' On success the loaded object becomes the shared instance, so its directory and
				' entries come from the file rather than from the constructor.
				instance = DirectCast(JsonSerializer.Deserialize(bl), UnselectedItems)
				Deserialize = True
			End Using
		Catch ex As Exception
			' A missing or unreadable file is logged here too, and GetInstance then falls back to
			' an empty instance.
			ErrorLogger.LogError(ex)
			Deserialize = False
		End Try
	End Function

	''' <summary>Marks the item at path, found by the sender's scan, as unticked (True) or ticked again (False).</summary>
	Public Sub SetItemUnselected(ByVal sender As Type, ByVal path As String, ByVal value As Boolean)
		If Not items.ContainsKey(sender) Then
			items(sender) = New Dictionary(Of String, Boolean)()
		End If
		items(sender)(path) = value
	End Sub

	Public Sub Save()
		Try
			If instance IsNot Nothing Then
				Using streamWriter As System.IO.StreamWriter = New System.IO.StreamWriter(appDataDir & "\us.info", False)
					' This serializes the shared instance rather than Me, so both are the same
					' object only when Me came from GetInstance.
					streamWriter.Write(JsonSerializer.Serialize(instance))
				End Using
			End If
		Catch ex As Exception
			ErrorLogger.LogError(ex)
		End Try
	End Sub

End Class

Public Interface IObservableItem(Of T As EventArgs)

	ReadOnly Property Title() As String

	Property IsActive() As Boolean

	Event Completed As EventHandler

	Event LogAdded As EventHandler(Of T)

	Event Failed As EventHandler

	Sub Apply(ByVal value As Boolean)

	Sub Reset()

End Interface
