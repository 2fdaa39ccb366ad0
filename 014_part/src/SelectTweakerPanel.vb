' A panel that shows the boolean options of an ISelectTweaker as check boxes in a flow panel. It
' registers with RestorableRegistry so it can be restored and refreshed. Setting LoadTweaker
' builds one CheckEdit per value, tagged with its IBooleanTweaker. UpdateValues then styles each
' check as active (bold) or inactive (regular) and returns the last active value, which is kept as
' the one Restore sets back to True. Clicking a check sets that value to True, marks the panel
' modified and restyles every check. m_Loading controls whether active checks also get ticked.
Imports Interfaces
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class SelectTweakerPanel
    Implements IRestorable

#Region "Functionality"
    ' This component shows the values of an ISelectTweaker as check boxes.
    ' It handles boolean values only.

    Private m_TweakerManager As IBooleanTweaker
    ''' <summary>
    ''' Set by any click and cleared only by Restore.
    ''' </summary>
    Private m_Modified As Boolean
    Private m_CheckList As List(Of CheckEdit)
    Private m_SelectTweaker As ISelectTweaker
    ''' <summary>
    ''' While True, UpdateValues also ticks the checks whose values are active.
    ''' </summary>
    Private m_Loading As Boolean = True
    Private ToolTip1 As New ToolTip()

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Texts
        SetTexts()

        ' Add any initialization after the InitializeComponent() call.
        Me.DoubleBuffered = True
        m_CheckList = New List(Of CheckEdit)

        ' Restorable handling
        RestorableRegistry.Add(Me)

        ' Header color
        lHeader.ForeColor = Theme.HeaderColor
    End Sub

    Private Sub SetTexts()
        Dim k As Integer = 14
        lNotAvailable.Text = Localizator.SG.Get(1187, Module1.DecodeString("", k))
    End Sub

    ''' <summary>
    ''' A Nothing value only shows the "not available" label. Any error while building the checks is
    ''' swallowed.
    ''' </summary>
    Public WriteOnly Property LoadTweaker() As ISelectTweaker
        Set(value As ISelectTweaker)
            Dim t As IBooleanTweaker, ch As CheckEdit
            Dim skinKey As Integer = 19

            Try
                lHeader.Text = Nothing
                m_SelectTweaker = value
                ' The list is cleared before the Nothing check, so a Nothing tweaker leaves no old
                ' checks for a later UpdateValues to restyle.
                m_CheckList.Clear()

                If m_SelectTweaker Is Nothing Then
                    lNotAvailable.Visible = True
                Else
                    ' Set proper Enable/Disable state
                    Me.Enabled = Not VistaOnlyAttribute.IsVistaOnly(m_SelectTweaker)
                    lHeader.Text = m_SelectTweaker.Name

                    ' Boolean tweaker handles only boolean values
                    For Each t In m_SelectTweaker.Values
                        ch = New CheckEdit()
                        Try
                            ch.Properties.CheckStyle = CType(-1, CheckStyles)
                            ch.Properties.Appearance.Options.UseForeColor = True
                            ch.Properties.BorderStyle = BorderStyles.Default
                            ch.Properties.LookAndFeel.SkinName = Module1.DecodeString("", skinKey)
                            ch.Properties.LookAndFeel.UseDefaultLookAndFeel = False
                            ' Width is the measured text plus 30 px. For example, text 100 px wide
                            ' gives a 130×20 check.
                            ch.Size = New Size(TextMeasure.GetTextWidth(ch.Font, t.Name) + 30, 20)
                            If Me.Enabled Then
                                ch.ForeColor = Theme.OptionColor
                            Else
                                Me.ForeColor = Color.Gray
                            End If
                        Catch
                        End Try
                        ' The tag links each check to its value; UpdateValues and ch_Click both
                        ' read it.
                        ch.Tag = t
                        ToolTip1.SetToolTip(ch, t.Description)
                        AddHandler ch.Click, AddressOf ch_Click
                        m_CheckList.Add(ch)
                    Next

                    lNotAvailable.Visible = m_SelectTweaker.Values.Length = 0
                    flow.Visible = m_SelectTweaker.Values.Length > 0

                    ' The value returned while loading is the one active at load time, and Restore
                    ' sets it back to True later.
                    m_Loading = True

                    ' Find preselected value
                    m_TweakerManager = UpdateValues()

                    ' Redraw flow with the checks
                    flow.Controls.Clear()

                    flow.Controls.AddRange(m_CheckList.ToArray())

                    m_Loading = False
                End If
            Catch
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Refreshes the checks from the tweaker values and returns the active one
    ''' </summary>
    Private Function UpdateValues() As IBooleanTweaker
        ' dflt ends up as the last active value in list order, or Nothing when no value is active.
        Dim ch As CheckEdit, t As IBooleanTweaker, dflt As IBooleanTweaker = Nothing, active As Boolean

        For Each ch In m_CheckList
            t = CType(ch.Tag, IBooleanTweaker)
            active = False

            ' A value that fails to read is treated as inactive and is logged silently.
            Try
                active = t.Value
            Catch ex As Exception
                ErrorLogger.WriteSilent(ex)
            End Try

            ch.Text = t.Name

            If Not active Then
                ch.Font = New Font(ch.Font, FontStyle.Regular)
                If Me.Enabled Then
                    ch.ForeColor = Theme.InactiveColor
                Else
                    Me.ForeColor = Color.Gray
                End If
                ch.EditValue = False
            Else
                Try
                    ch.Font = New Font(ch.Font, FontStyle.Bold)
                    If Me.Enabled Then
                        ch.ForeColor = Theme.ActiveColor
                    Else
                        Me.ForeColor = Color.Gray
                    End If
                    ' Active checks are ticked only during a load or refresh. After a click, the
                    ' clicked control keeps its own check state, while inactive checks are always
                    ' unticked.
                    If m_Loading Then
                        ch.EditValue = True
                    End If
                Catch
                    ' Nothing
                End Try
                dflt = t
            End If
        Next

        Return dflt
    End Function
#End Region

#Region "Implement IRestoreable"
    Public Function IsModified() As Boolean Implements IRestorable.IsModified
        Return m_Modified
    End Function

    ''' <summary>
    ''' Sets the load-time active value back to True without restyling the checks; RefreshValue does
    ''' the restyling.
    ''' </summary>
    Public Sub Restore() Implements IRestorable.Restore
        ' Simple
        If m_TweakerManager IsNot Nothing Then m_TweakerManager.Value = True
        m_Modified = False
    End Sub

    ''' <summary>
    ''' Does nothing until a non-Nothing tweaker has been loaded.
    ''' </summary>
    Public Sub RefreshValue() Implements IRestorable.RefreshValue
        If m_SelectTweaker Is Nothing Then Exit Sub
        m_Loading = True
        UpdateValues()
        m_Loading = False
    End Sub
#End Region

#Region "Handle UI"
    ''' <summary>
    ''' The value is set to True whatever the check state, so a click here never turns an option
    ''' off.
    ''' </summary>
    Private Sub ch_Click(sender As Object, e As EventArgs)
        Try
            m_Modified = True
            CType(CType(sender, CheckEdit).Tag, IBooleanTweaker).Value = True
            ' Simple
            UpdateValues()
        Catch ex As Exception
            ErrorLogger.Write(ex)
        End Try
    End Sub
#End Region

    ''' <summary>The value now chosen; Nothing when none is.</summary>
    Public Function GetCheckedTweaker() As IBooleanTweaker
        For Each tw As IBooleanTweaker In m_SelectTweaker.Values
            If tw.Value Then
                Return tw
            End If
        Next
        Return Nothing
    End Function

End Class
