Imports Interfaces

''' <summary>
''' The control for a tweak whose value is a number in a range: its name and a slider that writes the
''' value as it moves.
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
        m_slider.Minimum = selecter.MinVal
        m_slider.Maximum = selecter.MaxVal
        m_slider.SmallChange = Math.Max(1, selecter.Step)
        m_slider.LargeChange = m_slider.SmallChange
        Try
            m_originalValue = selecter.Value
        Catch ex As Exception
            ErrorLogger.b(ex)
            m_originalValue = selecter.MinVal
        End Try
        RefreshValue()
    End Sub

    Private Sub OnSliderChanged(ByVal sender As Object, ByVal e As EventArgs)
        m_valueLabel.Text = m_slider.Value.ToString()
        If m_internal OrElse m_selecter Is Nothing Then Return
        Try
            m_selecter.Value = m_slider.Value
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
        m_slider.Value = Math.Min(m_slider.Maximum, Math.Max(m_slider.Minimum, m_selecter.Value))
        m_valueLabel.Text = m_slider.Value.ToString()
        m_internal = False
    End Sub

End Class
