' Shows a single-choice group of options as check editors, one per boolean tweaker of a select
' tweaker, and tracks whether the user changed the choice. SetSelectedTweaker builds the editors
' and tags each with its tweaker, and RefreshChecks repaints them from the tweakers' current
' values, bolding those that are on. A click turns the tagged tweaker on and repaints. The
' updating flag decides whether a repaint may force an editor to checked. The control registers
' itself as restorable, and Restore turns back on the tweaker that was on when the group was last
' loaded.
Imports DevExpress.XtraEditors
Imports Interfaces

Public Partial Class SelectTweakerControl
    Implements IRestorable

    ''' <summary>
    ''' Tweaker found on by the RefreshChecks call in SetSelectedTweaker; Restore depends on it, so
    ''' Restore needs a loaded group with one option on.
    ''' </summary>
    Private mValuesTweaker As IBooleanTweaker
    ''' <summary>
    ''' Set by any click and cleared only by Restore.
    ''' </summary>
    Private bModified As Boolean
    Private groupChecks As List(Of CheckEdit)
    Private mRootTweaker As ISelectTweaker
    ''' <summary>
    ''' While true, RefreshChecks may set an editor's EditValue to True; it starts true so nothing
    ''' repaints unguarded before the first load.
    ''' </summary>
    Private updating As Boolean = True
    Private tooltips As New ToolTip

    Public Sub New()
        ' This call is required by the designer.
        Me.InitializeComponent()
        Me.ApplyTranslations()
        DoubleBuffered = True
        ' Add any initialization after the InitializeComponent() call.

        groupChecks = New List(Of CheckEdit)
        ' Lets the registry reach IsModified and Restore through the interface.
        RestorableRegistry.Register(CType(Me, IRestorable))
        Me.TitleLabel.ForeColor = Theme.TitleColor
    End Sub

    Private Sub ApplyTranslations()
        Const key As Integer = 8
        Me.SpoilerLabel.Text = (Translations.Tr((Module1.Decode("", key)), 1187))
    End Sub

    Public Sub SetSelectedTweaker(ByVal value As ISelectTweaker)
        Try
            Me.TitleLabel.Text = Nothing

            mRootTweaker = value

            groupChecks.Clear()
            If value Is Nothing Then
                Me.SpoilerLabel.Visible = True
            Else

                ' Vista-only groups are shown but disabled, and their items are drawn gray.
                Me.Enabled = Not VistaOnlyAttribute.IsVistaOnly(value)

                Me.TitleLabel.Text = value.Name

                For Each tw As IBooleanTweaker In value.Values
                    Dim check As New CheckEdit
                    Try
                        With check
                            .Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
                            .Properties.Appearance.Options.UseForeColor = True
                            .Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
                            .Properties.LookAndFeel.SkinName = Module1.Decode("", 17)
                            .Properties.LookAndFeel.UseDefaultLookAndFeel = False
                            ' Width fits the caption plus 30 pixels of room for the box, so text
                            ' measuring 100 pixels gives a 130 by 20 editor.
                            .Size = New Size(TextMeasure.CalculateWidth(.Font, tw.Name) + 30, 20)

                            If Me.Enabled Then
                                .ForeColor = Theme.ItemColor
                            Else
                                Me.ForeColor = Color.Gray
                            End If
                        End With
                    Catch
                    End Try

                    ' The tag links each editor back to its tweaker for RefreshChecks and the
                    ' click handler.
                    check.Tag = tw
                    tooltips.SetToolTip(check, tw.Description)
                    AddHandler check.Click, AddressOf Me.chButton_Click
                    groupChecks.Add(check)
                Next
                ' With zero values the spoiler label shows in place of the list.
                Me.SpoilerLabel.Visible = value.Values.Length = 0
                Me.GroupsList.Visible = value.Values.Length > 0
                Me.updating = True
                ' The checks are repainted before they are added, so they appear already in their
                ' current state.
                Me.mValuesTweaker = RefreshChecks()
                Me.GroupsList.Controls.Clear()
                Me.GroupsList.Controls.AddRange(groupChecks.ToArray)
                Me.updating = False
            End If
        Catch
        End Try
    End Sub

    Public Function GetSelectedTweaker() As ISelectTweaker
        Return mRootTweaker
    End Function

    ''' <summary>
    ''' A tweaker whose Value throws is logged and drawn as off. If several are on, the last one in
    ''' list order is returned, and if none are on it returns Nothing.
    ''' </summary>
    Private Function RefreshChecks() As IBooleanTweaker
        Dim ret As IBooleanTweaker = Nothing

        For Each cb As CheckEdit In groupChecks
            Dim tw As IBooleanTweaker = CType(cb.Tag, IBooleanTweaker)
            Dim value As Boolean = False

            Try
                value = tw.Value
            Catch ex As Exception
                ErrorLogger.LogError(ex)
            End Try

            cb.Text = tw.Name
            If Not value Then
                cb.Font = New Font(cb.Font, FontStyle.Regular)
                If Enabled Then
                    cb.ForeColor = Theme.NormalColor
                Else
                    Me.ForeColor = Color.Gray
                End If
                cb.EditValue = False
            Else
                Try
                    cb.Font = New Font(cb.Font, FontStyle.Bold)
                    If Enabled Then
                        cb.ForeColor = Theme.SelectedColor
                    Else
                        Me.ForeColor = Color.Gray
                    End If
                    ' Only guarded repaints force the checked state; after a click the clicked
                    ' editor keeps the state the click gave it.
                    If updating = True Then
                        cb.EditValue = True
                    End If
                Catch
                End Try
                ret = tw
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Unlike RefreshChecks, this returns the first tweaker that is on and reads the values without
    ''' catching errors. It needs SetSelectedTweaker to have been given a non-null tweaker.
    ''' </summary>
    Public Function GetCheckedTweaker() As IBooleanTweaker
        For Each tw As IBooleanTweaker In GetSelectedTweaker().Values
            If tw.Value Then
                Return tw
            End If
        Next
        Return Nothing
    End Function

    Public Function IsModified() As Boolean Implements IRestorable.IsModified
        Return bModified
    End Function

    Public Sub Restore() Implements IRestorable.Restore
        mValuesTweaker.Value = True
        bModified = False
    End Sub

    ''' <summary>
    ''' Re-reads the tweakers after outside changes while keeping the stored restore target
    ''' unchanged.
    ''' </summary>
    Public Sub RefreshValue()
        If mRootTweaker Is Nothing Then
            Return
        End If
        Me.updating = True
        Me.RefreshChecks()
        Me.updating = False
    End Sub

    ''' <summary>
    ''' Turning the clicked tweaker on and repainting shows every other option as off and bolds the
    ''' clicked one.
    ''' </summary>
    Private Sub chButton_Click(ByVal obj As Object, ByVal arg As EventArgs)
        Try
            bModified = True
            CType(CType(obj, CheckEdit).Tag, IBooleanTweaker).Value = True
            Me.RefreshChecks()
        Catch ex As Exception
            ErrorLogger.ReportError(ex)
        End Try
    End Sub

End Class
