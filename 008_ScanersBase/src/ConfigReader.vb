''' <summary>
''' The cleaner's options, each switched on or off by name ("ScanForTempFiles", "WindowsTemp", ...);
''' an option never set is off. The disk cleaner sets them for the group it runs.
''' </summary>
Public Module ConfigReader

	Private ReadOnly options As New Dictionary(Of String, Boolean)

	Public Function GetKey(ByVal name As String) As Boolean
		Dim value As Boolean
		SyncLock options
			Return options.TryGetValue(name, value) AndAlso value
		End SyncLock
	End Function

	Public Sub SetKey(ByVal name As String, ByVal value As Boolean)
		SyncLock options
			options(name) = value
		End SyncLock
	End Sub

End Module
