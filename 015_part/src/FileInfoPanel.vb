Imports System.Runtime.InteropServices
Imports Localizator

Public Class FileInfoPanel


#Region "Variables"
	''' <summary>
	''' Name of the item
	''' </summary>
	''' <remarks></remarks>
	Public ItemName As String

	''' <summary>
	''' Full path to file
	''' </summary>
	''' <remarks></remarks>
	Public FilePath As String


	''' <summary>
	''' List item which belongs to this entry
	''' </summary>
	''' <remarks></remarks>
	Public ListItem As ListViewItem


	''' <summary>
	''' Manager used to remove the item
	''' </summary>
	''' <remarks></remarks>
	Public _remover As StartupManager
#End Region


#Region "Constructor"
	''' <summary>
	''' Init. object
	''' </summary>
	''' <remarks></remarks>
	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()
		' Add any initialization after the InitializeComponent() call.
		Me._toolTip = New ToolTip
		_toolTip.SetToolTip(Me._checkEdit, Translations.Tr("", 1206))
		_toolTip.SetToolTip(Me.LL_Link, Translations.Tr("", 1207))
		_toolTip.SetToolTip(Me.pb_ItemIcon, Translations.Tr("", 1208))
		_toolTip.SetToolTip(Me.SB_Details, Translations.Tr("", 1209))
		LL_Link.LinkColor = Theme.ak
		_checkEdit.BackColor = Theme.ag
		ApplyLocalization()
	End Sub
	Public Sub ApplyLocalization()
		Me.Label1.Text = Translations.Tr("", 1217)
		Me.Label2.Text = Translations.Tr("", 1218)
		Me.Label3.Text = Translations.Tr("", 1219)
		Me.Label4.Text = Translations.Tr("", 1220)
		Me.SB_Details.Text = Translations.Tr("", 1221)
		Me._checkEdit.Properties.Caption = Translations.Tr("", 1222)
	End Sub
#End Region


#Region "Events"
	''' <summary>
	''' The item was removed after the user confirmed it.
	''' </summary>
	''' <remarks></remarks>
	Public Event Deleted As EventHandler
#End Region


#Region "Setters"
	''' <summary>
	''' For base properties
	''' </summary>
	''' <param name="itemName"></param>
	''' <param name="isChecked"></param>
	''' <param name="location"></param>
	''' <param name="state"></param>
	''' <param name="status"></param>
	''' <param name="program"></param>
	''' <param name="icon"></param>
	''' <param name="filePath"></param>
	''' <remarks></remarks>
	Public Sub ShowFileDetails(ByVal itemName As String, ByVal isChecked As Boolean, ByVal location As String, ByVal state As String, ByVal status As String, ByVal program As String, ByVal icon As Icon, ByVal filePath As String)
		Me.ItemName = itemName
		Me.FilePath = filePath

		Me.LL_Link.Text = itemName
		_checkEdit.Checked = isChecked
		Me.Label2.Text = Translations.Tr("", 1210) & location

		_toolTip.SetToolTip(Me.LL_Link, location)
		Me.Label1.Text = Translations.Tr("", 1211) & status
		If status.ToLower() = "" Then
			Label1.ForeColor = Color.Green
		Else
			Label1.ForeColor = Color.Red
		End If

		Me.Label3.Text = Translations.Tr("", 1212) & state
		If state.ToLower() = "" Then
			Label3.ForeColor = Color.Green
		Else
			Label3.ForeColor = Color.Red
		End If

		Me.Label4.Text = Translations.Tr("", 1213) & program
		If icon IsNot Nothing Then
			pb_ItemIcon.Image = icon.ToBitmap()
		End If
	End Sub

	''' <param name="fullPath">File path and name</param>
	''' <remarks></remarks>
	Public Sub SetFilePath(ByVal fullPath As String)
		FilePath = fullPath
	End Sub



	''' <param name="name">Name of the item</param>
	''' <remarks></remarks>
	Public Sub SetItemName(ByVal name As String)
		ItemName = name
	End Sub
#End Region


#Region "Event handlers"
	''' <summary>
	''' Initiated by end user. Opens the form with file details.
	''' </summary>
	''' <remarks></remarks>
	Public Sub ShowProperties(ByVal sender As Object, ByVal e As EventArgs)
		Dim FileVersion As FileVersionInfo
		Dim StringData As List(Of String)
		Dim iconBitmap As Image
		Dim detailsForm As FilePropertiesForm

		Try
			StringData = New List(Of String)

			If Not System.IO.File.Exists(FilePath) Then
				MessageService.b(String.Format(Translations.Tr("", 1214), FilePath))
				Return
			Else
				FileVersion = FileVersionInfo.GetVersionInfo(FilePath)
			End If

			Try
				StringData.Add(ItemName)
				StringData.Add(FileVersion.OriginalFilename)
				StringData.Add(FileVersion.InternalName)
				StringData.Add(Me.FilePath)
				StringData.Add(FileVersion.ProductName)
				StringData.Add(FileVersion.ProductVersion)
				StringData.Add(FileVersion.CompanyName)
				StringData.Add(FileVersion.FileDescription)
				StringData.Add(FileVersion.FileVersion)
				StringData.Add(FileVersion.LegalCopyright)
				StringData.Add(FileVersion.LegalTrademarks)
				StringData.Add(FileVersion.Language)
				StringData.Add(FileVersion.Comments)
			Catch mex As Exception
				ErrorLogger.b(mex)
			End Try

			iconBitmap = Nothing
			Try
				iconBitmap = Bitmap.FromHicon(ExtractIcon(Marshal.GetHINSTANCE(Reflection.Assembly.GetExecutingAssembly.GetModules()(0)), FilePath, 0))
			Catch iex As Exception
				ErrorLogger.c(iex)
			End Try

			detailsForm = New FilePropertiesForm(StringData, iconBitmap, ItemName)
			detailsForm.ShowDialog()
		Catch ex As Exception
			ErrorLogger.b(ex)
		End Try

	End Sub


	''' <summary>
	''' Initiated by end user. Opens the file.
	''' </summary>
	''' <remarks></remarks>
	Public Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs)
		Try
			Process.Start(FilePath)
		Catch ex As Exception
			MessageService.b(String.Format(Translations.Tr("", 1215), FilePath, ex.Message))
		End Try
	End Sub

	''' <summary>
	''' Initiated by end user. Removes the item after confirmation.
	''' </summary>
	''' <remarks></remarks>
	Public Sub DeleteFile(ByVal sender As Object, ByVal e As EventArgs)
		If MessageService.d(String.Format(Translations.Tr("", 1216), ItemName)) = DialogResult.Yes Then
			Try
				Me.Cursor = Cursors.WaitCursor
				_remover.DeleteItemFile(ListItem)
				RaiseEvent Deleted(Me, EventArgs.Empty)
			Catch ex As Exception
				ErrorLogger.b(ex)
			Finally
				Me.Cursor = Cursors.Default
			End Try
		End If
	End Sub
#End Region


#Region "Privates"
	''' <summary>
	''' Tooltip object. Use it to display tooltips for different controls
	''' </summary>
	''' <remarks></remarks>
	Private _toolTip As ToolTip


	''' <summary>
	''' Extracts an icon from a file
	''' </summary>
	''' <remarks></remarks>
	Private Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" (ByVal hInst As IntPtr, ByVal fileName As String, ByVal iconIndex As Integer) As IntPtr
#End Region

End Class
