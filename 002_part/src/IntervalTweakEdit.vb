Imports Interfaces

''' <summary>
''' The control for a tweak whose value is a number in a range: its name and a slider whose positions
''' go from MinVal to MaxVal by Step, writing the value as it moves.
''' </summary>
Public Class IntervalTweakEdit
    Inherits UserControl
    Implements IRestorable

    Private ReadOnly m_title As New Label()
    Private ReadOnly m_valueLabel As New Label()
    Private ReadOnly m_slider As New TrackBar()
    Private m_selecter As IIntervalSelecter
    Private m_originalValue As Integer
    Private m_internal As Boolean

    Public Sub New()
        RestorableRegistry.Register(Me)
        Width = 300
        BackColor = Theme.l
        m_title.Dock = DockStyle.Top
        m_title.ForeColor = Theme.j
        m_valueLabel.Dock = DockStyle.Right
        m_valueLabel.Width = 50
        m_valueLabel.TextAlign = ContentAlignment.MiddleCenter
        m_slider.Dock = DockStyle.Fill
        m_slider.TickStyle = TickStyle.None
        Controls.Add(m_slider)
        Controls.Add(m_valueLabel)
        Controls.Add(m_title)
        AddHandler m_slider.ValueChanged, AddressOf OnSliderChanged
    End Sub

    Public Sub setIntervalSelecter(ByVal selecter As IIntervalSelecter)
        m_selecter = selecter
        Enabled = Not VistaOnlyAttribute.IsVistaOnly(selecter)
        m_title.Text = selecter.Name
        m_slider.Minimum = 0
        m_slider.Maximum = (selecter.MaxVal - selecter.MinVal) \ StepOf(selecter)
        m_slider.SmallChange = 1
        m_slider.LargeChange = 1
        Try
            m_originalValue = selecter.Value
        Catch ex As Exception
            ErrorLogger.b(ex)
            m_originalValue = selecter.MinVal
        End Try
        RefreshValue()
    End Sub

    Private Shared Function StepOf(ByVal selecter As IIntervalSelecter) As Integer
        Return Math.Max(1, selecter.Step)
    End Function

    ''' <summary>The value at the slider's position.</summary>
    Public ReadOnly Property SliderValue() As Integer
        Get
            Return m_selecter.MinVal + m_slider.Value * StepOf(m_selecter)
        End Get
    End Property

    Private Sub OnSliderChanged(ByVal sender As Object, ByVal e As EventArgs)
        If m_selecter Is Nothing Then Return
        m_valueLabel.Text = SliderValue.ToString()
        If m_internal Then Return
        Try
            m_selecter.Value = SliderValue
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Public Function IsModified() As Boolean Implements IRestorable.IsModified
        Return m_selecter IsNot Nothing AndAlso m_selecter.Value <> m_originalValue
    End Function

    Public Sub Restore() Implements IRestorable.Restore
        m_selecter.Value = m_originalValue
    End Sub

    Public Sub RefreshValue() Implements IRestorable.RefreshValue
        If m_selecter Is Nothing Then Return
        m_internal = True
        Dim value As Integer = m_selecter.Value
        m_slider.Value = Math.Min(m_slider.Maximum, Math.Max(m_slider.Minimum, (value - m_selecter.MinVal) \ StepOf(m_selecter)))
        m_valueLabel.Text = value.ToString()
        m_internal = False
    End Sub

End Class
