''' <summary>
''' A user control that shows one sensor reading from a shared DataSource: its current, maximum and
''' minimum values. The reading is picked by a device index and an info index. The constructor
''' stores the indices, styles the three value labels, translates the captions and hooks Load. On
''' Load the control paints once and then subscribes its event-style refresh_ overload to the data
''' source, so every later update goes through the parameterless refresh_. That method moves to the
''' UI thread when needed, reads the Observation while holding the hardware lock, and builds the
''' caption and value texts from the observation's flags.
''' </summary>
Public Class ConditionPanel

    'Atributos
    Private ReadOnly m_hardware As DataSource
    ''' <summary>
    ''' Index into m_hardware.devices that selects the device this panel reads. It is used on every
    ''' refresh and cannot change after construction.
    ''' </summary>
    Private ReadOnly m_device As Integer
    ''' <summary>
    ''' Index into the list returned by that device's info(), selecting the single Observation this
    ''' panel displays.
    ''' </summary>
    Private ReadOnly m_info As Integer

    'Constructor
    Public Sub New(ByVal hardware As DataSource, ByVal device As Integer, ByVal info As Integer)

        'Guardar os parâmetros
        Me.m_hardware = hardware
        Me.m_device = device
        Me.m_info = info

        'Inicializar o componente
        Me.InitializeComponent()

        'Aplicar a cor dos textos
        Dim textBackColor As Color = Theme.BACKCOLOR
        ' The three value labels share one background and one foreground colour, both read from
        ' Theme at construction time.
        Me.temp_k.BackColor = textBackColor
        Me.temp_f.BackColor = textBackColor
        Me.temp.BackColor = textBackColor
        Dim textForeColor As Color = Theme.DARKCOLOR
        Me.temp_k.ForeColor = textForeColor
        Me.temp_f.ForeColor = textForeColor
        Me.temp.ForeColor = textForeColor

        'Quando carrega a UC
        AddHandler Me.Load, AddressOf Me.ConditionPanel_Load

        'Traduzir o texto do layout
        Me.sensor.Text = Translations.Tr(TEXT_HARDWARE_TEMPERATURE_SENSOR, 1397, New Object() {})
        ' These captions are set once here. The sensor caption is overwritten by every successful
        ' refresh.
        Me.celsius.Text = Translations.Tr(TEXT_HARDWARE_TEMPERATURE_CELSIUS, 1398, New Object() {})
        Me.fahrenheit.Text = Translations.Tr(TEXT_HARDWARE_TEMPERATURE_FAHRENHEIT, 1399, New Object() {})

    End Sub

    'Quando carrega a UC
    Private Sub ConditionPanel_Load(ByVal sender As Object, ByVal e As EventArgs)

        'Mostra os dados
        Me.refresh_()

        'Subscreve ao evento de refresh
        Me.m_hardware.subscribe(AddressOf Me.refresh_)

    End Sub

    'Quando refresh
    Private Sub refresh_(ByVal sender As Object, ByVal e As EventArgs)

        'Mostra os dados
        Me.refresh_()

    End Sub

    'Actualiza os dados do sensor
    Private Sub refresh_()

        ' Nothing is drawn until the control sits at least five containers deep, so a refresh
        ' before that leaves the constructor's text. When a call arrives on another thread and the
        ' handle exists, the method re-runs itself synchronously on the UI thread through Invoke.
        ' Otherwise it runs directly. Any exception inside, such as an out-of-range device or info
        ' index, is logged instead of escaping to the caller or the event source.
        Try

            'Verificar se o controlo está colocado no layout
            If (Me.Parent IsNot Nothing) AndAlso (Me.Parent.Parent IsNot Nothing) AndAlso (Me.Parent.Parent.Parent IsNot Nothing) AndAlso (Me.Parent.Parent.Parent.Parent IsNot Nothing) AndAlso (Me.Parent.Parent.Parent.Parent.Parent IsNot Nothing) Then

                'Verificar se é preciso fazer Invoke
                If (Not Me.IsDisposed) AndAlso Me.IsHandleCreated AndAlso Me.InvokeRequired Then

                    'Fazer invoke do refresh
                    Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.refresh_))

                Else

                    'Bloquear o hardware
                    SyncLock Me.m_hardware.lock_object

                        'Obter o sensor
                        Dim sensorInfo As Observation = Me.m_hardware.devices(Me.m_device).info()(Me.m_info)
                        ' The observation is read and formatted while m_hardware.lock_object is
                        ' held, so other code that takes the same lock cannot change it partway
                        ' through. An empty label from get_label selects the first branch below.
                        Dim typeName As String = ConditionPanel.get_label(sensorInfo)

                        'Escrever o nome do sensor
                        If typeName.Length <= 0 Then

                            ' No type label exists for this flag, so only the raw sensor name is
                            ' shown.
                            typeName = sensorInfo.name()

                        ElseIf Not Theme.EXPERT Then

                            ' Outside expert mode the name comes first, then the type label in
                            ' parentheses after two spaces. For example, a sensor name "Core #1"
                            ' becomes "Core #1  (" followed by the label and ")".
                            typeName = String.Format("{0}  ({1})", sensorInfo.name(), typeName)

                        Else

                            'Procurar um nome decente para o sensor fornecido pela driver
                            Dim sensorName As String = sensorInfo.name()
                            ' In expert mode, known driver words are replaced by translated terms.
                            ' The Replace calls run in order and are case-sensitive, so text
                            ' inserted by an earlier step can be matched again by a later one.
                            sensorName = sensorName.Replace("Package", Tr(TEXT_HARDWARE_CPU))
                            sensorName = sensorName.Replace("Core", Tr(TEXT_HARDWARE_CORE))
                            sensorName = sensorName.Replace("CPU", Tr(TEXT_HARDWARE_CPU))
                            sensorName = sensorName.Replace("Ambient", Tr(TEXT_HARDWARE_AMBIENTE))
                            sensorName = sensorName.Replace("SSD", Tr(TEXT_HARDWARE_SSD))
                            ' The result is the translated format with the type label as {0} and
                            ' the cleaned sensor name as {1}.
                            typeName = String.Format(Tr(TEXT_HARDWARE_SENSOR_TEMP), typeName, sensorName)

                        End If

                        ' This text is written while still under the lock. Expert mode may then
                        ' substitute it in the checks below.
                        Me.sensor.Text = typeName

                        'Substituir nomes conhecidos
                        If Theme.EXPERT Then

                            If Me.sensor.Text = "" Then
                                Me.sensor.Text = ""
                            End If
                            If Me.sensor.Text = "" Then
                                Me.sensor.Text = ""
                            End If
                            If Me.sensor.Text = "" Then
                                Me.sensor.Text = Translations.Tr("", 2562, New Object() {})
                            End If
                            If Me.sensor.Text = "" Then
                                Me.sensor.Text = Translations.Tr("", 2563, New Object() {})
                            End If
                            If Me.sensor.Text = "" Then
                                Me.sensor.Text = Translations.Tr("", 2564, New Object() {})
                            End If
                            If Me.sensor.Text = "" Then
                                Me.sensor.Text = Translations.Tr("", 2565, New Object() {})
                            End If
                            If Me.sensor.Text = "" Then
                                Me.sensor.Text = Translations.Tr("", 2566, New Object() {})
                            End If
                            If Me.sensor.Text = "" Then
                                Me.sensor.Text = Translations.Tr("", 2567, New Object() {})
                            End If

                        End If

                        'Unidade do sensor
                        Dim unit As String = ConditionPanel.get_unit(sensorInfo)
                        ' These three strings are filled by one of the two branches below and then
                        ' written to temp, temp_f and temp_k.
                        Dim valueText As String
                        Dim maxText As String
                        Dim minText As String

                        'Temperaturas
                        If sensorInfo.flags() = ObservationFlags.Temperature Then

                            'Converte as temperaturas
                            valueText = String.Format(Tr(TEXT_HARDWARE_DEGREE_CELSIUS), sensorInfo.value(), sensorInfo.value() * 1.8 + 32)
                            ' Each temperature is passed both as Celsius and converted with
                            ' c*1.8+32. For example, a value of 50 also yields 122 and a maximum
                            ' of 85 yields 185.
                            maxText = String.Format(Tr(TEXT_HARDWARE_DEGREE_FAHRENHEIT), sensorInfo.max(), sensorInfo.max() * 1.8 + 32)
                            ' The minimum uses the same conversion as the others. For example, a
                            ' minimum of 20 yields 68.
                            minText = String.Format(Tr(TEXT_HARDWARE_DEGREE_KELVIN), sensorInfo.min(), sensorInfo.min() * 1.8 + 32)

                        Else

                            'Mostrar o valor com a unidade
                            valueText = String.Format(Tr(TEXT_HARDWARE_DEGREE_LIMIT_C), sensorInfo.value(), unit)
                            ' For non-temperature flags, each number is paired with the unit
                            ' string from get_unit. Only the Load flag gets a translated unit
                            ' there.
                            maxText = String.Format(Tr(TEXT_HARDWARE_DEGREE_LIMIT_F), sensorInfo.max(), unit)
                            minText = String.Format(Tr(TEXT_HARDWARE_DEGREE_LIMIT_K), sensorInfo.min(), unit)

                        End If

                        'Escrever os valores
                        Me.temp.Text = valueText
                        ' temp_f receives the maximum text and temp_k receives the minimum text,
                        ' whatever the label names suggest.
                        Me.temp_f.Text = maxText
                        Me.temp_k.Text = minText

                    End SyncLock

                End If

            End If

        Catch ex As Exception

            ' The exception is logged and swallowed, so a failed read leaves the labels showing
            ' their previous text.
            ErrorLogger.Log(ex)

        End Try

    End Sub

    'Nome do tipo de sensor
    Private Shared Function get_label(ByVal sensorInfo As Observation) As String

        ' The flag selects the type label. Voltage, Clock, Data, SmallData and Factor return an
        ' empty string, which makes refresh_ fall back to the raw sensor name. Any flag not listed
        ' gets a generic translated label through Case Else.
        Select Case sensorInfo.flags()
            Case ObservationFlags.Voltage
                Return ""
            Case ObservationFlags.Temperature
                Return Translations.Tr("", 1322, New Object() {})
            Case ObservationFlags.Load
                Return Translations.Tr("", 1390, New Object() {})
            Case ObservationFlags.Clock
                Return ""
            Case ObservationFlags.Fan
                Return Translations.Tr("", 1392, New Object() {})
            Case ObservationFlags.Flow
                Return Translations.Tr("", 1391, New Object() {})
            Case ObservationFlags.Control
                Return Translations.Tr("", 1393, New Object() {})
            Case ObservationFlags.Power
                Return Translations.Tr("", 1394, New Object() {})
            Case ObservationFlags.Data
                Return ""
            Case ObservationFlags.SmallData
                Return ""
            Case ObservationFlags.Level
                Return Translations.Tr("", 1389, New Object() {})
            Case ObservationFlags.Factor
                Return ""
            Case Else
                Return Translations.Tr("", 1395, New Object() {})
        End Select

    End Function

    'Unidade do tipo de sensor
    Private Shared Function get_unit(ByVal sensorInfo As Observation) As String

        ' Only the Load flag maps to a translated unit. Every other flag, including Case Else,
        ' returns an empty string.
        Select Case sensorInfo.flags()
            Case ObservationFlags.Voltage
                Return ""
            Case ObservationFlags.Temperature
                Return ""
            Case ObservationFlags.Load
                Return Translations.Tr("", 1396, New Object() {})
            Case ObservationFlags.Clock
                Return ""
            Case ObservationFlags.Fan
                Return ""
            Case ObservationFlags.Flow
                Return ""
            Case ObservationFlags.Control
                Return ""
            Case ObservationFlags.Power
                Return ""
            Case ObservationFlags.Data
                Return ""
            Case ObservationFlags.SmallData
                Return ""
            Case ObservationFlags.Level
                Return ""
            Case ObservationFlags.Factor
                Return ""
            Case Else
                Return ""
        End Select

    End Function

End Class
