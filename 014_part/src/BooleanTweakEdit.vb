' Check box editor that mirrors one IBooleanTweaker. Assigning Tweak stores it, disables the box
' for VistaOnly tweaks and runs LoadValue. If IsInternal was set true before Tweak, LoadValue runs
' from a thread-pool thread that marshals back to the UI thread; otherwise it runs at once.
' LoadValue captures the tweak's value as the original and shows it, and ticks then flow through
' OnCheckedChanged into Tweak.Value. The pv_bInternal flag marks changes made by code so they are
' not written back, while Restore, IsModified and RefreshValue work against the captured original.
Imports System.Windows.Forms
Imports Interfaces

Public Class BooleanTweakEdit
    Implements IRestorable

    ''' <summary>
    ''' Created in the constructor; LoadValue sets its text to the tweak's Description, or to its
    ''' Name when Description is empty.
    ''' </summary>
    Private ReadOnly oToolTipController As ToolTip

    ''' <summary>
    ''' The tweak's value as read by the last LoadValue; Restore writes it back and IsModified
    ''' compares the current value against it.
    ''' </summary>
    Private pv_bOriginalValue As Boolean
    ''' <summary>
    ''' True while code sets Checked itself, so OnCheckedChanged returns before writing that value
    ''' back to the tweak.
    ''' </summary>
    Private pv_bInternal As Boolean
    ''' <summary>
    ''' Set by every CheckedChanged while the handler is attached, including changes made by code,
    ''' because it is set before the guard; only Restore clears it.
    ''' </summary>
    Private pv_bModified As Boolean
    ''' <summary>
    ''' Set through IsInternal; when true, the Tweak setter loads the value on a thread-pool thread
    ''' instead of the calling thread.
    ''' </summary>
    Private pv_bName As Boolean
    Private pv_oTweak As IBooleanTweaker

#Region " Form construction "

    Public Sub New()
        Me.InitializeComponent()

        ' Any exception during setup is caught and dropped, so construction still completes.
        Try
            RestorableRegistry.a(Me)

            Me.Width = 300
            Me.oToolTipController = New ToolTip()

            Me.Properties.Appearance.Options.UseForeColor = True
            Me.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Me.MaximumSize = New Drawing.Size(1000, 30) ' sometimes DevEx messes everything
            Me.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
            Me.BackColor = Theme.l
            If Not Me.Enabled Then
                Me.ForeColor = System.Drawing.Color.Gray
            Else
                Me.ForeColor = Theme.j
            End If

            Me.Properties.LookAndFeel.SkinName = Module1.DecodeString("", 6)
            Me.Properties.LookAndFeel.UseDefaultLookAndFeel = False

            AddHandler Me.CheckedChanged, AddressOf Me.OnCheckedChanged
        Catch
        End Try
    End Sub

#End Region

#Region " Properties "

    Public Property DontProcessContainer As Boolean

    Public Property useDoubleClick As Boolean

    Public WriteOnly Property ModuleEnabled As Boolean
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public WriteOnly Property Tweak() As IBooleanTweaker
        Set(ByVal value As IBooleanTweaker)
            Dim cb As Threading.WaitCallback = Nothing

            Me.pv_oTweak = value

            If Not Me.pv_oTweak Is Nothing Then
                ' The box stays disabled for any tweak that VistaOnlyAttribute reports as
                ' Vista-only.
                Me.Enabled = Not VistaOnlyAttribute.IsVistaOnly(Me.pv_oTweak)

                If Me.pv_bName Then
                    If cb Is Nothing Then
                        cb = AddressOf Me.LoadInitialValue
                    End If
                    ' The work item runs LoadInitialValue off the UI thread, which hands LoadValue
                    ' back to the UI thread through Invoke.
                    Threading.ThreadPool.QueueUserWorkItem(cb)
                Else
                    Me.LoadValue()
                End If
            End If
        End Set
    End Property

    Public WriteOnly Property IsInternal() As Boolean
        Set(ByVal value As Boolean)
            pv_bName = value
        End Set
    End Property

#End Region

#Region " IRestorableComponent "

    Public Function IsModified() As Boolean Implements IRestorable.IsModified
        ' Both parts are needed: ticking and then unticking back sets the flag, but the value
        ' equals the original again, so the result is False.
        Return Me.pv_bModified _
           AndAlso Me.pv_oTweak.Value <> Me.pv_bOriginalValue
    End Function

    Public Sub Restore() Implements IRestorable.Restore
        ' Only the tweak is reset; the box keeps its tick until RefreshValue reads the tweak back
        ' into Checked.
        Me.pv_oTweak.Value = Me.pv_bOriginalValue
        Me.pv_bModified = False
    End Sub

#End Region

#Region " OnCheckedChanged "

    Private Sub OnCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.pv_bModified = True

        ' Changes made by LoadValue or RefreshValue end here, after marking modified but without
        ' writing to the tweak.
        If Me.pv_bInternal Then Return

        ' The guard stays up during the write, so any CheckedChanged raised while it runs returns
        ' early.
        Me.pv_bInternal = True

        ' we need to manually add nullcheck of databinding
        ' target, as it has no effect on devx components
        If Not Me.pv_oTweak Is Nothing Then
            Try
                Me.pv_oTweak.Value = Me.Checked
                ' Colour follows state: gray when disabled, Theme.i when checked, Theme.j when
                ' unchecked.
                If Not Me.Enabled Then
                    Me.ForeColor = System.Drawing.Color.Gray
                ElseIf Me.Checked Then
                    Me.ForeColor = Theme.i
                Else
                    Me.ForeColor = Theme.j
                End If
            Catch ex As Exception
                ' The error is logged and swallowed, so the guard below is still cleared.
                ErrorLogger.b(ex)
            End Try
        End If

        Me.pv_bInternal = False
    End Sub

#End Region

#Region " Initialization "

    Public Sub RefreshValue() Implements IRestorable.RefreshValue
        If Me.pv_oTweak Is Nothing Then Exit Sub

        Me.pv_bInternal = True

        ' The guard makes the CheckedChanged raised here skip the write back to the tweak.
        Me.Checked = Me.pv_oTweak.Value

        Me.pv_bInternal = False
    End Sub

#End Region

#Region " DataBinding "

    Public Sub LoadValue()
        Me.pv_bInternal = True

        Try
            If Me.pv_oTweak.Name IsNot Nothing Then
                Me.Text = Me.pv_oTweak.Name
            End If

            ' The original is captured before Checked is set, so IsModified and Restore refer to
            ' the value the tweak had when it loaded.
            Me.pv_bOriginalValue = Me.pv_oTweak.Value
            Me.Checked = Me.pv_oTweak.Value

            If Not String.IsNullOrEmpty(Me.pv_oTweak.Description) Then
                Me.oToolTipController.SetToolTip(Me, Me.pv_oTweak.Description)
            Else
                Me.oToolTipController.SetToolTip(Me, Me.pv_oTweak.Name)
            End If
        Catch ex As Exception
            ' If any read fails, the error is logged with the tweak's name and the box is
            ' disabled, and the guard is still released below.
            ErrorLogger.a(String.Format(Module1.DecodeString("", 14), Me.pv_oTweak.Name, ex))

            Me.Enabled = False
        End Try

        If Not Me.Enabled Then
            Me.ForeColor = System.Drawing.Color.Gray
        End If

        Me.pv_bInternal = False
    End Sub

    Private Sub LoadInitialValue(ByVal state As Object)
        ' Invoke blocks the pool thread until LoadValue has finished on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Me.LoadValue))
        Else
            Me.LoadValue()
        End If
    End Sub

#End Region

    ''' <summary>Whether ticking writes the tweak at once (the default); off, the tick only shows.</summary>
    Public Sub SetAutoApply(ByVal value As Boolean)
        ' Removing first means repeated calls with True never attach the handler twice; removing a
        ' handler that is not attached does nothing.
        RemoveHandler Me.CheckedChanged, AddressOf Me.OnCheckedChanged
        If value Then AddHandler Me.CheckedChanged, AddressOf Me.OnCheckedChanged
    End Sub

    Public Property AllowAutoCheck As Boolean

End Class
