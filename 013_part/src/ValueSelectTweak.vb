' Presents a three-way choice over one registry DWORD under HKEY_LOCAL_MACHINE, where each nested
' DwordValueTweak option reads as selected when the stored number equals its own constant, and
' selecting it writes that constant. All options read the same location, so at most one reads as
' selected. The outer class only holds the options and supplies localized text.
Imports Microsoft.Win32
Imports Localizator

Public Class ValueSelectTweak
	Implements Interfaces.ISelectTweaker

	Public Sub New()
		' Upper bound 2 gives three slots, indexes 0 to 2, all filled below.
		_values = New Interfaces.IBooleanTweaker(2) {}
		' The constants &H20, &H40 and &H80 (32, 64, 128) are distinct, so a stored 64 makes only
		' option 1 read True.
		_values(0) = New DwordValueTweak(&H20, Module1.a("", 11), Module1.a("", 11))
		_values(1) = New DwordValueTweak(&H40, Module1.a("", 11), Module1.a("", 11))
		_values(2) = New DwordValueTweak(&H80, Module1.a("", 11), Module1.a("", 11))
	End Sub


#Region "Interfaces.ISelectTweaker Members"

	Private ReadOnly Property Name As String Implements Interfaces.ISelectTweaker.Name
		Get
			Return SG.Get(2392, Module1.a("", 7))
		End Get
	End Property

	Private ReadOnly Property Description As String Implements Interfaces.ISelectTweaker.Description
		Get
			Return SG.Get(2393, Module1.a("", 4)) + SG.Get(2394, Module1.a("", 4))
		End Get
	End Property

	Private ReadOnly Property Values As Interfaces.IBooleanTweaker() Implements Interfaces.ISelectTweaker.Values
		Get
			Return _values
		End Get
	End Property

#End Region

	Private _values() As Interfaces.IBooleanTweaker

	Private Class DwordValueTweak
		Inherits RegistryBase
		Implements Interfaces.IBooleanTweaker

#Region "Interfaces.IBooleanTweaker Members"

		Public Sub New(value As Integer, name As String, description As String)
			_value = value
			_name = name
			_description = description
		End Sub

		Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
			Get
				Dim SDF As UInteger = 0
				Dim Configuration As Object
				Try
					' A missing key, a missing value or a failed conversion is swallowed by the
					' empty Catch and leaves SDF at 0, which matches no option, so every option
					' then reads False.
					CurrentKey = Registry.LocalMachine.OpenSubKey(Module1.a("", 5), True)
					Configuration = CurrentKey.GetValue(Module1.a("", 5))
					If Configuration IsNot Nothing Then
						SDF = CUInt(Configuration)
					End If
				Catch
				End Try

				Return SDF = _value
			End Get
			Set
				' Assigning False writes nothing, so an option is cleared only by selecting
				' another. Unlike the getter there is no Try, so errors from opening or writing
				' reach the caller.
				If value Then
					CurrentKey = Registry.LocalMachine.OpenSubKey(Module1.a("", 7), True)
					CurrentKey.SetValue(Module1.a("", 7), _value)
				End If
			End Set
		End Property

		Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
			Get
				Return _name
			End Get
		End Property

		Private ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
			Get
				Return _description
			End Get
		End Property

#End Region

		Private _description As String
		Private _name As String
		Private _value As Integer
	End Class
End Class
