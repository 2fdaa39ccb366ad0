''' <summary>
''' Draws one column per entry of the assigned data: a background image, a title and caption, a left
''' scale, a right temperature scale, a black value bar and, when the entry's c() is set, red and
''' green marker lines plus a second red bar. SetData stores the data and invalidates the control,
''' so the paint handler redraws everything from the fields. The background and its size are loaded
''' on the first paint and reused. The Fahrenheit choice is read on every paint and only changes
''' label text; positions are always computed in the unconverted values.
''' </summary>
Public Class TemperatureChart

    ''' <summary>
    ''' Top of the right-hand temperature scale; marker lines and the second bar are positioned as a
    ''' fraction of this value.
    ''' </summary>
    Private Const MaxTemperature As Integer = 120
    ''' <summary>
    ''' Horizontal offset between consecutive columns, so entry index n starts at x = 30 + 100 * n.
    ''' </summary>
    Private Const ColumnWidth As Integer = 100
    Private Const LabelPadding As Integer = 10
    Private _background As Image
    Private _imageWidth As Integer
    Private _imageHeight As Integer
    Private _data As TemperatureData
    ''' <summary>
    ''' Top of the left scale, shared by all columns and kept across repaints; it only ever grows,
    ''' because nothing lowers or resets it.
    ''' </summary>
    Private _maxValue As Single

    Public Sub New()
        Me.InitializeComponent()

    End Sub

    ''' <summary>
    ''' Replacing the data does not reset the left scale maximum, so a smaller data set keeps the
    ''' larger scale.
    ''' </summary>
    Public Sub SetData(ByVal data As TemperatureData)
        Me._data = data
        Me.Invalidate()

    End Sub

    Private Sub TemperatureChart_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim smallFont As Font

        Dim canvas As Graphics

        Dim useFahrenheit As Boolean

        Dim index As Integer

        Dim origin As Point

        Dim limit As Integer

        Dim value As Single

        Dim titleBrush As Brush

        Dim scaleBrush As Brush

        Dim axisBrush As Brush

        Dim valueText As String

        Dim stepHeight As Integer

        Dim scaleStep As Integer

        Dim scaleText As String

        Dim lineY As Single

        Dim tempStep As Integer

        Dim tempValue As Integer

        Dim tempText As String

        Dim maxTemp As Single

        Dim boldFont As Font

        Dim tempSuffix As String

        Dim textWidth As Integer

        Dim scaleValue As Single

        Dim scaleWidth As Integer

        Dim barX As Integer

        Dim currentTemp As Single

        Dim lowTemp As Single

        Dim barTemp As Single

        ' Returns before the image is loaded, so nothing is drawn in the designer.
        If Me.DesignMode Then
            Return
        End If
        If Me._background Is Nothing Then
            Me._background = ImageLoader.a(Decode("", 7))
            Me._imageWidth = Me._background.Width
            Me._imageHeight = Me._background.Height
        End If
        ' The background is loaded even when there is no data yet, so its size is known before any
        ' column is drawn.
        If Me._data Is Nothing Then
            Return
        End If
        smallFont = New Font(FontFamily.GenericSansSerif, 7.0!)
        canvas = e.Graphics
        useFahrenheit = MessageBoxHelper.d(Of Boolean)(Decode("", 7), False)
        index = 0
        Do While (index < Me._data.b().Length)
            origin = New Point(30 + (ColumnWidth * index), 40)
            limit = Me._data.ab()
            value = Me._data.b()(index).a()
            ' Rounds up to the next multiple of 500 above the value. For 1230, 1230 - 230 + 500
            ' gives 1500; for exactly 1000 it gives 1500, not 1000.
            If (Me._maxValue < value) Then
                Me._maxValue = ((value - (value Mod 500.0!)) + 500.0!)
            End If
            canvas.DrawImage(Me._background, origin)
            titleBrush = New SolidBrush(Color.Black)
            scaleBrush = New SolidBrush(Color.Gray)
            axisBrush = New SolidBrush(Color.Gray)
            boldFont = New Font(Me.Font, FontStyle.Bold)
            ' Title sits 35 pixels above the image and the caption 23 pixels above it; columns are
            ' numbered from 1.
            canvas.DrawString(Translations.Tr(Decode("", 7), 1385) & Decode("", 7) & (index + 1), boldFont, titleBrush, CSng(origin.X), CSng(origin.Y - 35))
            valueText = value & Decode("", 7)
            If (Me._data.b()(index).c() IsNot Nothing) Then
                If useFahrenheit Then
                    tempSuffix = ToFahrenheit(Me._data.b()(index).c().h()) & Decode("", 7)
                Else
                    tempSuffix = CInt(Fix(Me._data.b()(index).c().h())) & Decode("", 7)
                End If
                valueText = valueText & Decode("", 7) & tempSuffix
            End If
            textWidth = TextMeasure.a(smallFont, valueText)
            ' Half of the value stored in textWidth is subtracted so the caption is centred on a
            ' point 20 pixels right of the column origin.
            canvas.DrawString(valueText, smallFont, titleBrush, CSng(origin.X + 20 - (textWidth \ 2)), CSng(origin.Y - 23))
            stepHeight = Me._imageHeight \ 5
            For scaleStep = 0 To 5
                ' Six labels from 0 to the maximum; with a maximum of 1500 they read 0, 300, 600,
                ' 900, 1200 and 1500, each placed stepHeight higher than the last.
                scaleValue = scaleStep * Me._maxValue / 5.0!
                scaleText = scaleValue.ToString()
                If (scaleStep = 0) Then
                    scaleText &= Translations.Tr(Decode("", 7), 1386)
                End If
                scaleWidth = TextMeasure.a(smallFont, scaleText)
                canvas.DrawString(scaleText, smallFont, scaleBrush, CSng(origin.X - scaleWidth), CSng(Me._imageHeight + origin.Y - (stepHeight * scaleStep) - 5))
            Next
            ' The limit line is skipped when it would lie above the top of the image.
            If (limit <= Me._maxValue) Then
                lineY = origin.Y + Me._imageHeight - (limit * Me._imageHeight / Me._maxValue)
                canvas.DrawLine(New Pen(Color.Black, 1.0!), CSng(origin.X + 7), lineY, CSng(origin.X + (Me._imageWidth \ 2)), lineY)
            End If
            stepHeight = Me._imageHeight \ 6
            For tempStep = 0 To 6
                ' Integer division gives 0, 20, 40, 60, 80, 100 and 120; in Fahrenheit these are
                ' shown as 32 up to 248.
                tempValue = tempStep * MaxTemperature \ 6
                If useFahrenheit Then
                    tempText = ToFahrenheit(CSng(tempValue)).ToString()
                Else
                    tempText = tempValue.ToString()
                End If
                If (tempStep = 0) Then
                    If useFahrenheit Then
                        tempText = tempText & Decode("", 7)
                    Else
                        tempText = tempText & Decode("", 7)
                    End If
                End If
                canvas.DrawString(tempText, smallFont, axisBrush, CSng(origin.X + Me._imageWidth + 7), CSng(Me._imageHeight + origin.Y - (stepHeight * tempStep) - 5))
            Next
            ' Bar height is the value's share of the left maximum; a value of 750 against 1500
            ' reaches half the image height.
            lineY = Fix(origin.Y + Me._imageHeight - (value * Me._imageHeight / Me._maxValue))
            barX = origin.X + (Me._imageWidth \ 2) + 2
            ' A 6-pixel-wide pen draws the bar upward from the image bottom, 2 pixels right of the
            ' centre.
            canvas.DrawLine(New Pen(Color.Black, 6.0!), CSng(barX), CSng(origin.Y + Me._imageHeight), CSng(barX), lineY)
            If (Me._data.b()(index).c() IsNot Nothing) Then
                maxTemp = Me._data.b()(index).c().h()
                ' Red and green lines use the raw values against MaxTemperature, not the converted
                ' ones, so switching units moves only their labels.
                lineY = origin.Y + Me._imageHeight - (Me._data.b()(index).c().b() * Me._imageHeight / CSng(MaxTemperature))
                canvas.DrawLine(New Pen(Color.Red, 1.0!), CSng(origin.X + (Me._imageWidth \ 2) + 5), lineY, CSng(origin.X + Me._imageWidth - 4), lineY)
                If useFahrenheit Then
                    currentTemp = ToFahrenheit(Me._data.b()(index).c().b())
                Else
                    currentTemp = Me._data.b()(index).c().b()
                End If
                canvas.DrawString(currentTemp.ToString(), smallFont, New SolidBrush(Color.Red), CSng(origin.X + Me._imageWidth - 4), lineY - 12.0!)
                lineY = origin.Y + Me._imageHeight - (Me._data.b()(index).c().f() * Me._imageHeight / CSng(MaxTemperature))
                canvas.DrawLine(New Pen(Color.Green, 1.0!), CSng(origin.X + (Me._imageWidth \ 2) + 5), lineY, CSng(origin.X + Me._imageWidth - 4), lineY)
                If useFahrenheit Then
                    lowTemp = ToFahrenheit(Me._data.b()(index).c().f())
                Else
                    lowTemp = Me._data.b()(index).c().f()
                End If
                canvas.DrawString(lowTemp.ToString(), smallFont, New SolidBrush(Color.Green), CSng(origin.X + Me._imageWidth - 4), lineY)
                ' Clamping keeps the red bar inside the image; a value of 150 is drawn at the 120
                ' mark.
                If (maxTemp <= MaxTemperature) Then
                    barTemp = maxTemp
                Else
                    barTemp = MaxTemperature
                End If
                lineY = Fix(origin.Y + Me._imageHeight - (barTemp * Me._imageHeight / CSng(MaxTemperature)))
                barX = origin.X + (Me._imageWidth \ 2) + 4
                canvas.DrawLine(New Pen(Color.Red, 2.0!), CSng(barX), CSng(origin.Y + Me._imageHeight), CSng(barX), lineY)
            End If
            index += 1
        Loop
    End Sub

    ''' <summary>
    ''' Fix truncates toward zero: 37.5 gives 99.5 and returns 99, and -10 gives 14.
    ''' </summary>
    Private Shared Function ToFahrenheit(ByVal celsius As Single) As Integer
        Return CInt(Fix(((celsius * 9.0) / 5.0) + 32.0))

    End Function

    ''' <summary>
    ''' ShowDialog blocks until the settings form closes; the chart is not invalidated afterwards,
    ''' so a changed unit setting shows on the next repaint.
    ''' </summary>
    Private Sub TemperatureChart_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim dialog As SettingsForm = New SettingsForm
        dialog.ShowDialog()

    End Sub
End Class
