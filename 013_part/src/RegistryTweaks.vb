' Offers a single-choice tweak whose five options each apply a fixed bundle of per-user registry
' settings, plus one standalone machine-wide DWORD toggle. Each option derives from
' ToggleTweakerBase, which compares the shared ChoiceTweak properties against its own expected
' values to decide whether it is the active choice. Selecting an option writes a binary blob, then
' seven per-user flags, then a path entry, in that order. The per-user flag properties all route
' through RegistryHelper's shared BaseKey, so each one resets it to the current-user hive before
' reading or writing.
Imports System.ServiceProcess
Imports System.Management
Imports Microsoft.Win32
Imports System.Windows.Forms

Partial Public Class ChoiceTweak
	Inherits RegistryHelper
	Implements Interfaces.ISelectTweaker

	''' <summary>
	''' Fixed at construction; Values hands out this same array instance, so a caller that changes
	''' its elements changes the choice list.
	''' </summary>
	Private _tweakers As Interfaces.IBooleanTweaker()

	Public Sub New()
		_tweakers = New Interfaces.IBooleanTweaker() {New OptionMinimal(), New OptionStandard(), New OptionAdvanced(), New OptionExtended(), New OptionFull()}
	End Sub

	Public Shared ReadOnly Property LoadSettingsBytes As Byte()
		Get
			Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("")
			' If the subkey is missing, OpenSubKey returns Nothing and this line throws
			' NullReferenceException; if only the value is missing, the cast yields Nothing.
			Return CType(key.GetValue(""), Byte())
		End Get
	End Property

	Public Shared WriteOnly Property SaveSettingsBytes As Byte()
		Set(value As Byte())
			' Stored as REG_BINARY, replacing any existing value; within this file, only the
			' option setter calls this.
			Registry.CurrentUser.OpenSubKey("", True).SetValue("", value, RegistryValueKind.Binary)
		End Set
	End Property

	Public Shared Property CurrentUserFlagH As Boolean
		Get
			' BaseKey is shared by every RegistryHelper user, so it is set right before each
			' ReadFlag or WriteFlag call. Without this line, the call would act on whatever hive
			' another caller left there.
			RegistryHelper.BaseKey = Registry.CurrentUser
			Return RegistryHelper.RegistryFlags.ReadFlag("", "")
		End Get
		Set(value As Boolean)
			RegistryHelper.BaseKey = Registry.CurrentUser
			RegistryHelper.RegistryFlags.WriteFlag("", "", value)
		End Set
	End Property

	Public Shared Property CurrentUserFlagG As Boolean
		Get
			RegistryHelper.BaseKey = Registry.CurrentUser
			' Unlike the flag-based properties, this one reads a string value and reports True
			' when it equals the expected text; the setter passes the Boolean to WriteString.
			Return RegistryHelper.RegistryStrings.ValueEquals("", "", "")
		End Get
		Set(value As Boolean)
			RegistryHelper.BaseKey = Registry.CurrentUser
			RegistryHelper.RegistryStrings.WriteString("", "", "", value)
		End Set
	End Property

	Public Shared Property CurrentUserFlagF As Boolean
		Get
			RegistryHelper.BaseKey = Registry.CurrentUser
			Return RegistryHelper.RegistryStrings.ValueEquals("", "", "")
		End Get
		Set(value As Boolean)
			RegistryHelper.BaseKey = Registry.CurrentUser
			RegistryHelper.RegistryStrings.WriteString("", "", "", value)
		End Set
	End Property

	Public Shared Property CurrentUserFlagE As Boolean
		Get
			RegistryHelper.BaseKey = Registry.CurrentUser
			Return RegistryHelper.RegistryFlags.ReadFlag("", "")
		End Get
		Set(value As Boolean)
			RegistryHelper.BaseKey = Registry.CurrentUser
			RegistryHelper.RegistryFlags.WriteFlag("", "", value)
		End Set
	End Property

	Public Shared Property CurrentUserFlagD As Boolean
		Get
			RegistryHelper.BaseKey = Registry.CurrentUser
			Return RegistryHelper.RegistryFlags.ReadFlag("", "")
		End Get
		Set(value As Boolean)
			RegistryHelper.BaseKey = Registry.CurrentUser
			RegistryHelper.RegistryFlags.WriteFlag("", "", value)
		End Set
	End Property

	Public Shared Property CurrentUserFlagC As Boolean
		Get
			RegistryHelper.BaseKey = Registry.CurrentUser
			Return RegistryHelper.RegistryStrings.ValueEquals("", "", "")
		End Get
		Set(value As Boolean)
			RegistryHelper.BaseKey = Registry.CurrentUser
			RegistryHelper.RegistryStrings.WriteString("", "", "", value)
		End Set
	End Property

	Public Shared Property CurrentUserFlagB As Boolean
		Get
			RegistryHelper.BaseKey = Registry.CurrentUser
			Return RegistryHelper.RegistryFlags.ReadFlag("", "")
		End Get
		Set(value As Boolean)
			RegistryHelper.BaseKey = Registry.CurrentUser
			RegistryHelper.RegistryFlags.WriteFlag("", "", value)
		End Set
	End Property

	Public Shared ReadOnly Property PathEntryEnabled As Boolean
		Get
			' A new PathEntry is built on each read, so the result reflects the currently stored
			' value rather than a cached one.
			Dim entry As PathEntry = New PathEntry("")
			If entry.GetValue() = "" Then
				Return False
			End If
			Return True
		End Get
	End Property

	Public Shared WriteOnly Property SetPathEntry As Boolean
		Set(value As Boolean)
			Dim entry As PathEntry = New PathEntry("")
			If value Then
				entry.SetValue("")
			Else
				entry.SetValue("")
			End If
		End Set
	End Property

	Private ReadOnly Property Name As String Implements Interfaces.ISelectTweaker.Name
		Get
			Return Localizator.SG.Get(2575, "", New Object() {})
		End Get
	End Property

	Private ReadOnly Property Description As String Implements Interfaces.ISelectTweaker.Description
		Get
			' Returning Nothing gives the choice no description text.
			Return Nothing
		End Get
	End Property

	Private ReadOnly Property Values As Interfaces.IBooleanTweaker() Implements Interfaces.ISelectTweaker.Values
		Get
			Return _tweakers
		End Get
	End Property

	''' <summary>
	''' Each concrete option supplies nine expected values: the settings blob, seven flag states and
	''' the path-entry state. Only the blob is write-only; the other eight are both compared and
	''' written.
	''' </summary>
	Private MustInherit Class ToggleTweakerBase
		Implements Interfaces.IBooleanTweaker

		Protected MustOverride ReadOnly Property ReadBinaryState As Byte()
		Protected MustOverride ReadOnly Property ReadFlagI As Boolean
		Protected MustOverride ReadOnly Property ReadFlagF As Boolean
		Protected MustOverride ReadOnly Property ReadFlagA As Boolean
		Protected MustOverride ReadOnly Property ReadFlagG As Boolean
		Protected MustOverride ReadOnly Property ReadFlagB As Boolean
		Protected MustOverride ReadOnly Property ReadFlagC As Boolean
		Protected MustOverride ReadOnly Property ReadFlagE As Boolean
		Protected MustOverride ReadOnly Property ReadFlagD As Boolean

		Public MustOverride ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
		Public MustOverride ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description

		Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
			Get
				' An option counts as selected only when all eight live settings match its
				' expected values, and AndAlso stops at the first mismatch so later registry reads
				' are skipped. For example, if CurrentUserFlagH is True but ReadFlagI is False,
				' the result is False without reading anything else. The binary blob is never
				' compared, so two options differing only in their blob cannot be told apart.
				Return ChoiceTweak.CurrentUserFlagH = ReadFlagI AndAlso
					ChoiceTweak.CurrentUserFlagG = ReadFlagF AndAlso
					ChoiceTweak.CurrentUserFlagF = ReadFlagA AndAlso
					ChoiceTweak.CurrentUserFlagE = ReadFlagG AndAlso
					ChoiceTweak.CurrentUserFlagD = ReadFlagB AndAlso
					ChoiceTweak.CurrentUserFlagC = ReadFlagC AndAlso
					ChoiceTweak.CurrentUserFlagB = ReadFlagE AndAlso
					ChoiceTweak.PathEntryEnabled = ReadFlagD
			End Get
			Set(value As Boolean)
				' Setting False leaves the registry untouched; only selecting an option writes
				' anything.
				If value Then
					' The blob is written first, then the flags, then the path entry; an exception
					' partway through leaves the earlier writes in place.
					ChoiceTweak.SaveSettingsBytes = ReadBinaryState
					ChoiceTweak.CurrentUserFlagH = ReadFlagI
					ChoiceTweak.CurrentUserFlagG = ReadFlagF
					ChoiceTweak.CurrentUserFlagF = ReadFlagA
					ChoiceTweak.CurrentUserFlagE = ReadFlagG
					ChoiceTweak.CurrentUserFlagD = ReadFlagB
					ChoiceTweak.CurrentUserFlagC = ReadFlagC
					ChoiceTweak.CurrentUserFlagB = ReadFlagE
					ChoiceTweak.SetPathEntry = ReadFlagD
				End If
			End Set
		End Property
	End Class
End Class

''' <summary>
''' Отключение поддержки ICMP Redirects
''' </summary>
Public Class MachineDwordTweaker : Implements Interfaces.IBooleanTweaker
	Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
		Get
			Return Localizator.SG.Get(2274, "", New Object() {})
		End Get
	End Property
	Private ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
		Get
			Return Localizator.SG.Get(2275, "", New Object() {})
		End Get
	End Property
	Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
		Get
			Return RegistryHelper2.ReadBoolean(Registry.LocalMachine,
				"SYSTEM\CurrentControlSet\Services\Tcpip\Parameters", "EnableICMPRedirect", 1, False)
		End Get
		Set(value As Boolean)
			' The mapping is inverted: enabling the tweak stores 0 in EnableICMPRedirect and
			' disabling it stores 1, both as REG_DWORD under the local-machine TCP/IP parameters
			' key.
			If (value = True) Then
				RegistryHelper2.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\Tcpip\Parameters",
					"EnableICMPRedirect", 0, RegistryValueKind.DWord)
			Else
				RegistryHelper2.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\Tcpip\Parameters",
					"EnableICMPRedirect", 1, RegistryValueKind.DWord)
			End If
		End Set
	End Property
End Class
