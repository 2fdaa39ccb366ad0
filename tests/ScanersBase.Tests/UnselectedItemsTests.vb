Public Class UnselectedItemsTests

	Private Const GoneKey As String = "HKEY_CURRENT_USER\Software\Gone"

	''' <summary>
	''' A list saved by an earlier run (ticked off under this test's type) is loaded, saved again on
	''' close, and the next run (a new application domain, so nothing is cached) finds the same item.
	''' </summary>
	<Fact>
	Public Sub SavedItemsComeBackInTheNextRun()
		Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
		Directory.CreateDirectory(dir)
		File.WriteAllText(Path.Combine(dir, "us.info"), "{""$type"":""Scaners.Base.UnselectedItems, ScanersBase"",""appDataDir"":" &
			Newtonsoft.Json.JsonConvert.ToString(dir) & ",""items"":{" & Newtonsoft.Json.JsonConvert.ToString(GetType(UnselectedItemsTests).AssemblyQualifiedName) &
			":{" & Newtonsoft.Json.JsonConvert.ToString(GoneKey) & ":true,""HKEY_CURRENT_USER\\Software\\Kept"":false}}}")

		Dim items As Scaners.Base.UnselectedItems = Scaners.Base.UnselectedItems.GetInstance(dir)
		Assert.True(items.IsItemUnselected(GetType(UnselectedItemsTests), GoneKey))
		Assert.False(items.IsItemUnselected(GetType(UnselectedItemsTests), "HKEY_CURRENT_USER\Software\Kept"))
		Assert.False(items.IsItemUnselected(GetType(String), GoneKey))

		File.Delete(Path.Combine(dir, "us.info"))
		items.Save()

		Dim nextRun As AppDomain = AppDomain.CreateDomain("next run", Nothing, AppDomain.CurrentDomain.SetupInformation)
		Try
			nextRun.SetData("dir", dir)
			nextRun.DoCallBack(AddressOf LoadInNextRun)
			Assert.Equal(True, nextRun.GetData("unselected"))
		Finally
			AppDomain.Unload(nextRun)
			Directory.Delete(dir, True)
		End Try
	End Sub

	''' <summary>An item marked unticked is reported so under its scanner's type only, until it is ticked again.</summary>
	<Fact>
	Public Sub MarkedItemStaysUnselectedUntilTickedAgain()
		Dim items As Scaners.Base.UnselectedItems = Scaners.Base.UnselectedItems.GetInstance(Path.GetTempPath())
		items.SetItemUnselected(GetType(Uri), GoneKey, True)
		Assert.True(items.IsItemUnselected(GetType(Uri), GoneKey))
		Assert.False(items.IsItemUnselected(GetType(Version), GoneKey))

		items.SetItemUnselected(GetType(Uri), GoneKey, False)
		Assert.False(items.IsItemUnselected(GetType(Uri), GoneKey))
	End Sub

	Private Shared Sub LoadInNextRun()
		Dim dir As String = CStr(AppDomain.CurrentDomain.GetData("dir"))
		AppDomain.CurrentDomain.SetData("unselected", Scaners.Base.UnselectedItems.GetInstance(dir).IsItemUnselected(GetType(UnselectedItemsTests), GoneKey))
	End Sub

End Class
