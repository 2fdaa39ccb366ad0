' Supplies five fixed option variants, each a private subclass of TweakOptionBase that answers the
' base hooks with constants: an eight-byte payload, capability flags, a label and a tooltip. In
' declaration order, each variant keeps every flag its predecessor returns True and turns more on.
' PlainSelectTweak returns False for all of them, and AllSelectTweak returns True for all. The
' payloads rise in the same order: the first byte and last five bytes stay fixed, while the second
' and third bytes keep each earlier bit, e.g. 18 to 50 to 62 and 1 to 3 to 7. No class holds
' state, so call order never matters.
Partial Public Class SelectTweakSet
	Inherits TweakBase
	Implements Interfaces.ISelectTweaker

#Region "Classes"

	''' <summary>
	''' The most restrictive variant: every hook, IsVisible and IsEnabled included, returns False.
	''' </summary>
	Private Class PlainSelectTweak
		Inherits TweakOptionBase
		''' <summary>
		''' Same bytes as ToggleSelectTweak, so those two variants differ only in their flags and
		''' label.
		''' </summary>
		Protected Overrides Function GetPayload() As Byte()
			Return New Byte() {144, 18, 1, &H80, &H10, 0, 0, 0}
		End Function

		Protected Overrides Function AllowsMultiple() As Boolean
			Return False
		End Function

		Protected Overrides Function AllowsSearch() As Boolean
			Return False
		End Function

		Protected Overrides Function IsVisible() As Boolean
			Return False
		End Function

		Protected Overrides Function CanReset() As Boolean
			Return False
		End Function

		Protected Overrides Function CanEdit() As Boolean
			Return False
		End Function

		Protected Overrides Function CanExport() As Boolean
			Return False
		End Function

		Protected Overrides Function CanDelete() As Boolean
			Return False
		End Function

		Protected Overrides Function IsEnabled() As Boolean
			Return False
		End Function

		''' <summary>
		''' The label is the result of Localizator.SG.Tr given a decoded string and a numeric id;
		''' each class passes its own key and id, 1792 here and 2386 to 2389 in the other four.
		''' </summary>
		Public Overrides Function GetLabel() As String
			Dim key As Integer = 3
			Return Localizator.SG.Tr(Module1.DecodeString("", key), 1792)
		End Function

		''' <summary>
		''' No variant supplies a tooltip; all five return Nothing.
		''' </summary>
		Public Overrides Function GetTooltip() As String
			Return Nothing
		End Function
	End Class

	''' <summary>
	''' Returns True for multiple selection, search and visibility, while IsEnabled and the reset,
	''' edit, export and delete hooks stay False.
	''' </summary>
	Private Class ToggleSelectTweak
		Inherits TweakOptionBase
		Protected Overrides Function GetPayload() As Byte()
			Return New Byte() {144, 18, 1, &H80, &H10, 0, 0, 0}
		End Function

		Protected Overrides Function AllowsMultiple() As Boolean
			Return True
		End Function

		Protected Overrides Function AllowsSearch() As Boolean
			Return True
		End Function

		Protected Overrides Function IsVisible() As Boolean
			Return True
		End Function

		Protected Overrides Function CanReset() As Boolean
			Return False
		End Function

		Protected Overrides Function CanEdit() As Boolean
			Return False
		End Function

		Protected Overrides Function CanExport() As Boolean
			Return False
		End Function

		Protected Overrides Function CanDelete() As Boolean
			Return False
		End Function

		Protected Overrides Function IsEnabled() As Boolean
			Return False
		End Function

		Public Overrides Function GetLabel() As String
			Dim key As Integer = 6
			Return Localizator.SG.Tr(Module1.DecodeString("", key), 2386)
		End Function

		Public Overrides Function GetTooltip() As String
			Return Nothing
		End Function
	End Class

	''' <summary>
	''' Same flags as ToggleSelectTweak except IsEnabled, which returns True here.
	''' </summary>
	Private Class ExtendedSelectTweak
		Inherits TweakOptionBase
		''' <summary>
		''' The third byte becomes 3, adding one bit to the 1 used by the first two variants.
		''' </summary>
		Protected Overrides Function GetPayload() As Byte()
			Return New Byte() {144, 18, 3, &H80, &H10, 0, 0, 0}
		End Function

		Protected Overrides Function AllowsMultiple() As Boolean
			Return True
		End Function

		Protected Overrides Function AllowsSearch() As Boolean
			Return True
		End Function

		Protected Overrides Function IsVisible() As Boolean
			Return True
		End Function

		Protected Overrides Function CanReset() As Boolean
			Return False
		End Function

		Protected Overrides Function CanEdit() As Boolean
			Return False
		End Function

		Protected Overrides Function CanExport() As Boolean
			Return False
		End Function

		Protected Overrides Function CanDelete() As Boolean
			Return False
		End Function

		Protected Overrides Function IsEnabled() As Boolean
			Return True
		End Function

		Public Overrides Function GetLabel() As String
			Dim key As Integer = 16
			Return Localizator.SG.Tr(Module1.DecodeString("", key), 2387)
		End Function

		Public Overrides Function GetTooltip() As String
			Return Nothing
		End Function
	End Class


	''' <summary>
	''' Adds CanReset and CanEdit to the flags of ExtendedSelectTweak; export and delete stay False.
	''' </summary>
	Private Class FullSelectTweak
		Inherits TweakOptionBase
		''' <summary>
		''' The second byte rises from 18 to 50 and the third from 3 to 7, each keeping the earlier
		''' bits set.
		''' </summary>
		Protected Overrides Function GetPayload() As Byte()
			Return New Byte() {144, 50, 7, &H80, &H10, 0, 0, 0}
		End Function

		Protected Overrides Function AllowsMultiple() As Boolean
			Return True
		End Function

		Protected Overrides Function AllowsSearch() As Boolean
			Return True
		End Function

		Protected Overrides Function IsVisible() As Boolean
			Return True
		End Function

		Protected Overrides Function CanReset() As Boolean
			Return True
		End Function

		Protected Overrides Function CanEdit() As Boolean
			Return True
		End Function

		Protected Overrides Function CanExport() As Boolean
			Return False
		End Function

		Protected Overrides Function CanDelete() As Boolean
			Return False
		End Function

		Protected Overrides Function IsEnabled() As Boolean
			Return True
		End Function

		Public Overrides Function GetLabel() As String
			Dim key As Integer = 19
			Return Localizator.SG.Tr(Module1.DecodeString("", key), 2388)
		End Function

		Public Overrides Function GetTooltip() As String
			Return Nothing
		End Function
	End Class

	''' <summary>
	''' The only variant whose export and delete hooks return True, which makes every hook here
	''' answer True.
	''' </summary>
	Private Class AllSelectTweak
		Inherits TweakOptionBase
		''' <summary>
		''' Differs from FullSelectTweak only in the second byte, 62 instead of 50, which again
		''' keeps all of 50's bits set.
		''' </summary>
		Protected Overrides Function GetPayload() As Byte()
			Return New Byte() {144, 62, 7, &H80, &H10, 0, 0, 0}
		End Function

		Protected Overrides Function AllowsMultiple() As Boolean
			Return True
		End Function

		Protected Overrides Function AllowsSearch() As Boolean
			Return True
		End Function

		Protected Overrides Function IsVisible() As Boolean
			Return True
		End Function

		Protected Overrides Function CanReset() As Boolean
			Return True
		End Function

		Protected Overrides Function CanEdit() As Boolean
			Return True
		End Function

		Protected Overrides Function CanExport() As Boolean
			Return True
		End Function

		Protected Overrides Function CanDelete() As Boolean
			Return True
		End Function

		Protected Overrides Function IsEnabled() As Boolean
			Return True
		End Function

		Public Overrides Function GetLabel() As String
			Dim key As Integer = 8
			Return Localizator.SG.Tr(Module1.DecodeString("", key), 2389)
		End Function

		Public Overrides Function GetTooltip() As String
			Return Nothing
		End Function
	End Class

#End Region

End Class
