' A WinForms control that shows one measurement from an ItemCatalog, chosen by a group index and a
' sensor index, as a name label and three value text boxes. The constructor stores the indices,
' applies Theme colors and localized captions, and hooks the Load event. On load the control
' refreshes once, then hands the catalog a handler that reruns the same refresh. Each refresh
' moves to the UI thread if needed, reads the measurement under a lock on a catalog object, builds
' a name from the measurement's kind, and fills the boxes. Exceptions during a refresh are logged
' rather than thrown.
Partial Public Class TemperatureDisplay

    Private ReadOnly m_catalog As ItemCatalog
    Private ReadOnly m_groupIndex, m_sensorIndex As Integer

    Public Sub New(ByVal catalog As ItemCatalog, ByVal groupIndex As Integer, ByVal sensorIndex As Integer)
        MyBase.New()

        '
        ' Initialize variables and controls
        '

        Me.m_catalog = catalog
        ' The indices are fixed for the control's lifetime and are used on every refresh; an
        ' out-of-range value throws inside the refresh and is caught and logged there.
        Me.m_groupIndex = groupIndex
        Me.m_sensorIndex = sensorIndex

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        m_text_Celsius.BackColor = Theme.l
        m_text_Fahrenhait.BackColor = Theme.l
        m_text_Average.BackColor = Theme.l

        m_text_Celsius.ForeColor = Theme.o
        m_text_Fahrenhait.ForeColor = Theme.o
        m_text_Average.ForeColor = Theme.o

        '
        ' Init sensor view
        '

        AddHandler MyBase.Load, AddressOf m_view_Load

        '
        ' Localization
        '

        Me.m_label_Name.Text = Localizator.SG.Get(1397, "")
        Me.Label3.Text = Localizator.SG.Get(1398, "")
        Me.Label4.Text = Localizator.SG.Get(1399, "")

    End Sub

#Region "Event handlers"

    ''' <summary>
    ''' Refreshing before registering shows data at once instead of waiting for the catalog's first
    ''' callback.
    ''' </summary>
    Private Sub m_view_Load(ByVal sender As Object, ByVal args As EventArgs)

        Me.m_method_OnUpdate()

        Me.m_catalog.a(New EventHandler(AddressOf Me.m_method_OnUpdate))

    End Sub

    ''' <summary>
    ''' Matches the EventHandler signature so the catalog can call it, and forwards to the
    ''' parameterless refresh, which also serves as the MethodInvoker target.
    ''' </summary>
    Private Sub m_method_OnUpdate(ByVal sender As Object, ByVal args As EventArgs)

        Me.m_method_OnUpdate()

    End Sub

#End Region

    Private Sub m_method_OnUpdate()

        Try

            ' The refresh does nothing unless the control sits at least five parent levels deep.
            ' Each check must come before the next one, because each next one reads through the
            ' parent tested before it.
            If Me.Parent Is Nothing Then

                Return

            End If

            If Me.Parent.Parent Is Nothing Then

                Return

            End If

            If Me.Parent.Parent.Parent Is Nothing Then

                Return

            End If

            If Me.Parent.Parent.Parent.Parent Is Nothing Then

                Return

            End If

            If Me.Parent.Parent.Parent.Parent.Parent Is Nothing Then

                Return

            End If

            ' From a worker thread the refresh reruns itself on the owning thread through a
            ' blocking Invoke and then returns. If the handle is not yet created, or the control
            ' is disposed, execution falls through and updates on the current thread.
            If Not Me.IsDisposed AndAlso Me.IsHandleCreated AndAlso Me.InvokeRequired Then

                Me.Invoke(New MethodInvoker(AddressOf Me.m_method_OnUpdate))

                Return

            End If

            ' The lock is taken only after any thread switch, so the thread doing the update holds
            ' it while the measurement is read and formatted.
            SyncLock Me.m_catalog.j

                Dim sensor As Measurement = Me.m_catalog.f(Me.m_groupIndex).c()(Me.m_sensorIndex)

                Dim sensorName As String = TemperatureDisplay.m_string_GetSensorName(sensor)

                ' When the kind name is empty, the measurement's own text is shown alone.
                ' Otherwise the two parts are combined, in an order that depends on Theme.d.
                If sensorName.Length > 0 Then

                    If Theme.d Then

                        Dim sensorLabel As String = sensor.e()

                        sensorLabel = sensorLabel.Replace("", "")
                        sensorLabel = sensorLabel.Replace("", "")
                        sensorLabel = sensorLabel.Replace("", "")
                        sensorLabel = sensorLabel.Replace("", "")
                        sensorLabel = sensorLabel.Replace("", "")

                        sensorName = String.Format("", sensorName, sensorLabel)

                    Else

                        sensorName = String.Format("", sensor.e(), sensorName)

                    End If

                Else

                    sensorName = sensor.e()

                End If

                Me.m_label_Name.Text = sensorName

                ' Each check compares the label text left by the one before it and may replace it
                ' with a localized string, so reordering these checks changes the result.
                If Theme.d Then

                    If Me.m_label_Name.Text = "" Then

                        Me.m_label_Name.Text = ""

                    End If

                    If Me.m_label_Name.Text = "" Then

                        Me.m_label_Name.Text = ""

                    End If

                    If Me.m_label_Name.Text = "" Then

                        Me.m_label_Name.Text = Localizator.SG.Get(2562, "")

                    End If

                    If Me.m_label_Name.Text = "" Then

                        Me.m_label_Name.Text = Localizator.SG.Get(2563, "")

                    End If

                    If Me.m_label_Name.Text = "" Then

                        Me.m_label_Name.Text = Localizator.SG.Get(2564, "")

                    End If

                    If Me.m_label_Name.Text = "" Then

                        Me.m_label_Name.Text = Localizator.SG.Get(2565, "")

                    End If

                    If Me.m_label_Name.Text = "" Then

                        Me.m_label_Name.Text = Localizator.SG.Get(2566, "")

                    End If

                    If Me.m_label_Name.Text = "" Then

                        Me.m_label_Name.Text = Localizator.SG.Get(2567, "")

                    End If

                End If

                Dim unitText As String = TemperatureDisplay.m_string_GetSensorUnit(sensor)

                Dim celsiusText, fahrenhaitText, averageText As String

                ' For temperatures, each value is paired with F = C × 1.8 + 32: 25 becomes 77, and
                ' 0 becomes 32. For other kinds, each value is paired with the unit text for that
                ' kind.
                If sensor.b() = ReadingStatus.Temperature Then

                    celsiusText = String.Format("", sensor.c(), sensor.c() * 1.8 + 32.0)

                    fahrenhaitText = String.Format("", sensor.f(), sensor.f() * 1.8 + 32.0)

                    averageText = String.Format("", sensor.a(), sensor.a() * 1.8 + 32.0)

                Else

                    celsiusText = String.Format("", sensor.c(), unitText)

                    fahrenhaitText = String.Format("", sensor.f(), unitText)

                    averageText = String.Format("", sensor.a(), unitText)

                End If

                ' The boxes are assigned only after all three strings are built, so a formatting
                ' exception leaves their previous text in place.
                Me.m_text_Celsius.Text = celsiusText
                Me.m_text_Fahrenhait.Text = fahrenhaitText
                Me.m_text_Average.Text = averageText

            End SyncLock

        Catch ex As Exception

            ' Any failure in the refresh, such as a bad index, is passed to ErrorLogger.a and not
            ' rethrown, so the catalog callback and the Load event never see it.
            ErrorLogger.a(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Maps the measurement's kind to a caption with Select Case, and kinds not listed fall through
    ''' to localized id 1395.
    ''' </summary>
    Private Shared Function m_string_GetSensorName(ByVal sensor As Measurement) As String

        Select Case sensor.b()

            Case ReadingStatus.Voltage

                Return ""

            Case ReadingStatus.Temperature

                Return Localizator.SG.Get(1322, "")

            Case ReadingStatus.Fan

                Return Localizator.SG.Get(1390, "")

            Case ReadingStatus.Current

                Return ""

            Case ReadingStatus.Power

                Return Localizator.SG.Get(1392, "")

            Case ReadingStatus.Clock

                Return Localizator.SG.Get(1391, "")

            Case ReadingStatus.Load

                Return Localizator.SG.Get(1393, "")

            Case ReadingStatus.Level

                Return Localizator.SG.Get(1394, "")

            Case ReadingStatus.Control

                Return ""

            Case ReadingStatus.Data

                Return ""

            Case ReadingStatus.Factor

                Return Localizator.SG.Get(1389, "")

            Case ReadingStatus.Throughput

                Return ""

        End Select

        Return Localizator.SG.Get(1395, "")

    End Function

    ''' <summary>
    ''' Fan is the only kind whose unit comes from Localizator (id 1396). Every other kind, listed
    ''' or not, returns a literal.
    ''' </summary>
    Private Shared Function m_string_GetSensorUnit(ByVal sensor As Measurement) As String

        Select Case sensor.b()

            Case ReadingStatus.Voltage

                Return ""

            Case ReadingStatus.Temperature

                Return ""

            Case ReadingStatus.Fan

                Return Localizator.SG.Get(1396, "")

            Case ReadingStatus.Current

                Return ""

            Case ReadingStatus.Power

                Return ""

            Case ReadingStatus.Clock

                Return ""

            Case ReadingStatus.Load

                Return ""

            Case ReadingStatus.Level

                Return ""

            Case ReadingStatus.Control

                Return ""

            Case ReadingStatus.Data

                Return ""

            Case ReadingStatus.Factor

                Return ""

            Case ReadingStatus.Throughput

                Return ""

        End Select

        Return ""

    End Function

End Class
