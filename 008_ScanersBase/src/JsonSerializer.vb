''' <summary>
''' Turns the objects the scanners keep (UnselectedItems, string lists) into JSON text and back,
''' through Newtonsoft.Json. The text names the type of each object, so Deserialize gives back the
''' object as it was saved; a class marked Serializable is written field by field, private and
''' read-only fields included.
''' </summary>
Friend Module JsonSerializer

	Private ReadOnly settings As New Newtonsoft.Json.JsonSerializerSettings() With {
		.TypeNameHandling = Newtonsoft.Json.TypeNameHandling.All,
		.ContractResolver = New Newtonsoft.Json.Serialization.DefaultContractResolver() With {.IgnoreSerializableAttribute = False}}

	Public Function Serialize(ByVal value As Object) As String
		Return Newtonsoft.Json.JsonConvert.SerializeObject(value, settings)
	End Function

	Public Function Deserialize(ByVal text As String) As Object
		Return Newtonsoft.Json.JsonConvert.DeserializeObject(text, settings)
	End Function

End Module
