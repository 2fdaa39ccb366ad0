' Holds one entry described by six strings (Root, Section, Target, Suffix, Label, Tag) plus
' Enabled and Visible flags, and presents them to a list view through IEntry: CreateColumns
' supplies three headers and GetRowValues the three matching cells. Enabled also backs the
' IBooleanTweaker Value. Reload records the entry's Root and Section pair in ExclusionStore, which
' RegistryProbeBase.Notify checks before adding a new entry. The context menu's single item passes
' Root, Section and Target on to ShellLauncher.a.
Imports System.Windows.Forms

Partial Public Class ProfileEntry : Inherits EventArgs : Implements Interfaces.IBooleanTweaker
  Implements IEntry

  Public Sub New(ByVal A_0 As String, ByVal A_1 As String, ByVal A_2 As String, ByVal A_3 As String, ByVal A_4 As String, ByVal A_5 As String)
    ' Enabled and Visible both start True; the five-argument constructor also comes through here,
    ' passing Nothing as Tag.
    an = True
    ap = True
    Me.Root = A_0
    Me.Section = A_1
    Me.Target = A_2
    Me.Suffix = A_3
    Me.Label = A_4
    Me.Tag = A_5
  End Sub 'New

  Public Sub New(ByVal A_0 As String, ByVal A_1 As String, ByVal A_2 As String, ByVal A_3 As String, ByVal A_4 As String)
    Me.New(A_0, A_1, A_2, A_3, A_4, Nothing)
  End Sub 'New

  Public Property Label As String
    Get
      Return am
    End Get
    Set(ByVal value As String)
      am = value
    End Set
  End Property

  Public Property Root As String
    Get
      Return aq
    End Get
    Set(ByVal value As String)
      aq = value
    End Set
  End Property

  Public Property Section As String
    Get
      Return ar
    End Get
    Set(ByVal value As String)
      ar = value
    End Set
  End Property

  Public Property Suffix As String
    Get
      Return au
    End Get
    Set(ByVal value As String)
      au = value
    End Set
  End Property

  Public Property Target As String
    Get
      Return av
    End Get
    Set(ByVal value As String)
      av = value
    End Set
  End Property

  Public Property Tag As String
    Get
      Return at
    End Get
    Set(ByVal value As String)
      at = value
    End Set
  End Property

  Public ReadOnly Property DisplayText As String
    Get
      ' Gives the same text as ComposeLabel, so changing one changes what both show.
      Return ComposeLabel
    End Get
  End Property

  Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
    Get
      Return ""
    End Get
  End Property

  ''' <summary>
  ''' Routes the IBooleanTweaker flag to Enabled, so setting either one changes the other.
  ''' </summary>
  Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
    Get
      Return Enabled
    End Get
    Set(ByVal state As Boolean)
      Enabled = state
    End Set
  End Property

  Public Sub Reload() Implements IEntry.Reload
    Dim k As String = Me.Root
    Dim RegKey As String = Me.Section
    ' From now on RegistryProbeBase.Notify skips any new entry with this same Root and Section
    ' pair, although that call still counts toward its limit.
    ExclusionStore.Add(k, RegKey)
    ' Blocks the calling thread for 50 milliseconds after each record.
    Threading.Thread.Sleep(50)
  End Sub

  Public Property Enabled As Boolean Implements IEntry.Enabled
    Get
      Return an
    End Get
    Set(ByVal value As Boolean)
      an = value
    End Set
  End Property

  Public ReadOnly Property ComposeLabel As String Implements IEntry.ComposeLabel
    Get
      ' Label and Section are joined by the separator returned from Module1.a with index 17.
      Return Label & Module1.a("", 17) & Section
    End Get
  End Property

  Public ReadOnly Property BuildSummary As String
    Get
      ' Seven pieces: the four location fields alternating with three copies of one separator, in
      ' the order Root, sep, Section, sep, Target, sep, Suffix.
      Dim parts As String() = {Root, Module1.a("", 15), Section, Module1.a("", 15), Target, Module1.a("", 15), Suffix}
      Return String.Concat(parts)
    End Get
  End Property

  Public ReadOnly Property Summary As String Implements IEntry.Summary
    Get
      Return BuildSummary
    End Get
  End Property

  Public ReadOnly Property CreateContextMenu As ContextMenu Implements IEntry.CreateContextMenu
    Get
      ' Each read builds a new menu whose only item calls OpenItem_Click; its caption comes from
      ' Translator.Tr with id 1143.
      Dim m As New MenuItem(Translator.Tr(Module1.a("", 11), 1143), New EventHandler(AddressOf OpenItem_Click))
      Dim items As MenuItem() = {m}
      Dim RC As New ContextMenu(items)
      Return RC
    End Get
  End Property

  '''<summary>
  ''' Форматирует сообщение с количеством подобных записей.
  ''' </summary>
  Public Function FormatCount(ByVal A_0 As IEntry()) As String
    ' A_0 must not be Nothing, because its Length fills the format placeholder; an array of three
    ' entries puts 3 there.
    Return String.Format(Translator.Tr(Module1.a("", 17), 1106) & Module1.a("", 17), A_0.Length)
  End Function

  Public ReadOnly Property IsLocked As Boolean Implements IEntry.IsLocked
    Get
      ' Fixed at False for every entry.
      Return False
    End Get
  End Property

  Public Property Visible As Boolean Implements IEntry.Visible
    Get
      Return ap
    End Get
    Set(ByVal value As Boolean)
      ap = value
    End Set
  End Property

  Public Function GetRowValues() As String() Implements IEntry.GetRowValues
    ' The order matches CreateColumns: the summary goes under the 370-wide column, Label under the
    ' centred 150-wide one, and Root under the 170-wide one.
    Return {Me.BuildSummary, Label, Root}
  End Function

  Public Function CreateColumns() As ColumnHeader() Implements IEntry.CreateColumns
    Dim colNameInfo As New ColumnHeader
    With colNameInfo
      .Text = Translator.Tr(Module1.a("", 4), 1118)
      .Width = 370
    End With
    Dim colRegValue As New ColumnHeader
    With colRegValue
      .Text = Translator.Tr(Module1.a("", 4), 1120)
      .Width = 150
      .TextAlign = HorizontalAlignment.Center
    End With
    Dim colCategory As New ColumnHeader
    With colCategory
      .Text = Translator.Tr(Module1.a("", 4), 1147)
      .Width = 170
    End With
    Return New ColumnHeader() {colNameInfo, colRegValue, colCategory}
  End Function

  Private Sub OpenItem_Click(ByVal sender As Object, ByVal A_1 As EventArgs)
    Try
      ' Root and Section are joined with the separator from index 13, not the one BuildSummary
      ' uses, and Target is passed as a second argument.
      Dim Key As String = Me.Root & Module1.a("", 13) & Me.Section
      ShellLauncher.a(Key, Target)
    Catch ex As Exception
      ' Any failure goes to ErrorLogger.c instead of escaping the click handler.
      ErrorLogger.c(ex)
    End Try
  End Sub
End Class
