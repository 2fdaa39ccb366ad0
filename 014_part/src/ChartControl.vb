''' <summary>
''' Draws a chart panel with one gauge per element of the source's b() array, each 100 pixels to the
''' right of the previous one. SetDataSource stores the source and calls Invalidate so that Paint
''' redraws with it. Paint loads the gauge image on its first run and reuses its size for all
''' layout. Each gauge has a black bar measured against scaleMax, with labels on the left, and a
''' fixed 0–120 Celsius scale on the right that a stored Boolean setting switches to Fahrenheit.
''' Clicking opens a SystemInformationForm as a modal dialog.
''' </summary>
Public Class ChartControl

    Dim gaugeImage As Image
    Dim imageWidth As Integer
    Dim imageHeight As Integer
    Dim gauge As Hardware
    ''' <summary>
    ''' Shared by every gauge and kept across repaints; it starts at 500 and can only grow, at the
    ''' check inside the paint loop, so the left scale never shrinks back.
    ''' </summary>
    Dim scaleMax As Single = 500

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub SetDataSource(ByVal gauge As Hardware)
        Me.gauge = gauge
        ' Schedules a repaint so the new source appears without waiting for another paint.
        Me.Invalidate()
    End Sub

    Private Sub ChartControl_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The designer gets a blank surface, and no image is loaded there.
        If Me.DesignMode Then
            Return
        End If

        ' Loaded once and cached, so width and height stay fixed for every later paint.
        If Me.gaugeImage Is Nothing Then
            Me.gaugeImage = ImageLoader.a(DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19))
            Me.imageWidth = Me.gaugeImage.Width
            Me.imageHeight = Me.gaugeImage.Height
        End If

        ' With no source, the image is cached but nothing is drawn.
        If Me.gauge Is Nothing Then
            Return
        End If

        Dim smallFont As Font = New Font(FontFamily.GenericSansSerif, 7)
        Dim g As Graphics = e.Graphics
        ' When the stored flag is True, temperatures are shown in Fahrenheit; it defaults to
        ' False, which means Celsius.
        Dim temptype2 As Boolean = PersistentStore.d(Of Boolean)(DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19), False)

        Dim graph As Integer = 0
        While graph < Me.gauge.b().Length
            'variables
            Dim point0 As Point = New Point(30 + 100 * graph, 40)
            Dim max As Integer = Me.gauge.v()
            Dim value As Single = Me.gauge.b()(graph).a()

            ' Raises the scale to the next multiple of 500 above the value: 1234 gives 1234 - 234
            ' + 500 = 1500, and 1000 gives 1500. A value of exactly 500 leaves it unchanged.
            If Me.scaleMax < value Then
                Me.scaleMax = value - value Mod 500 + 500
            End If

            g.DrawImage(Me.gaugeImage, point0)
            Dim regularBrush As Brush = New SolidBrush(Color.Black)
            Dim minBrush As Brush = New SolidBrush(Color.Gray)
            Dim maxBrush As Brush = New SolidBrush(Color.Gray)

            Dim headerFont As Font = New Font(Me.Font, FontStyle.Bold)
            ' The title uses a 1-based index, so the first gauge is numbered 1.
            g.DrawString(String.Concat(Localizator.SG.Get(1385, DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19), New Object() {}), DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19), (graph + 1)), headerFont, regularBrush, CSng(point0.X), CSng(point0.Y - 35))

            ' The value comes first, and the current temperature is appended only when c() is
            ' present. In Celsius the temperature is truncated by Fix.
            Dim header As String = String.Concat(value, DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19))
            If Me.gauge.b()(graph).c() IsNot Nothing Then
                Dim special As String
                If temptype2 Then
                    special = String.Concat(ToFahrenheit(Me.gauge.b()(graph).c().c()), DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19))
                Else
                    special = String.Concat(CInt(Fix(Me.gauge.b()(graph).c().c())), DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19))
                End If
                header = header & DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19) & special
            End If

            Dim headerWidth As Integer = TextMeasure.a(smallFont, header)
            ' Centred on x + 20 by subtracting half the measured width.
            g.DrawString(header, smallFont, regularBrush, CSng(point0.X + 20 - headerWidth \ 2), CSng(point0.Y - 23))

            ' Six labels, t = 0 to 5, each at t/5 of scaleMax; with 500 they read 0, 100 … 500.
            ' The y offset is integer division, so the top label can fall a few pixels short of
            ' the top.
            Dim spacing As Integer = imageHeight \ 5
            For t As Integer = 0 To 5
                Dim scaleValue As Single = t * Me.scaleMax / 5
                Dim label As String = scaleValue.ToString()
                If t = 0 Then
                    label += Localizator.SG.Get(1386, DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19), New Object() {})
                End If
                Dim labelWidth As Integer = TextMeasure.a(smallFont, label)
                g.DrawString(label, smallFont, minBrush, CSng(point0.X - labelWidth), CSng(imageHeight + point0.Y - spacing * t - 5))
            Next

            ' The black marker is drawn only when v() fits the current scale; its y maps 0 to the
            ' image bottom and scaleMax to its top.
            If max <= Me.scaleMax Then
                Dim maxY As Single = point0.Y + imageHeight - max * imageHeight / Me.scaleMax
                g.DrawLine(New Pen(Color.Black, 1), CSng(point0.X + 7), maxY, CSng(point0.X + imageWidth \ 2), maxY)
            End If

            ' Seven labels in 20 °C steps from 0 to 120; in Fahrenheit they become 32, 68 … 248.
            spacing = imageHeight \ 6
            For th As Integer = 0 To 6
                Dim celsius As Integer = th * 120 \ 6
                Dim yvalue As String
                If temptype2 Then
                    yvalue = ToFahrenheit(CSng(celsius)).ToString()
                Else
                    yvalue = celsius.ToString()
                End If
                If th = 0 Then
                    If temptype2 Then
                        yvalue = yvalue & DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19)
                    Else
                        yvalue = yvalue & DecodeString("ÆŝÒśÖśÒŝƎśƈ", 19)
                    End If
                End If
                g.DrawString(yvalue, smallFont, maxBrush, CSng(point0.X + imageWidth + 7), CSng(imageHeight + point0.Y - spacing * th - 5))
            Next

            ' Because scaleMax was raised first, the bar never rises above the image top for
            ' positive values.
            Dim loadY As Single = CInt(Fix(point0.Y + imageHeight - value * imageHeight / Me.scaleMax))
            Dim loadX As Integer = point0.X + imageWidth \ 2 + 2
            g.DrawLine(New Pen(Color.Black, 6), CSng(loadX), CSng(point0.Y + imageHeight), CSng(loadX), loadY)

            If Me.gauge.b()(graph).c() IsNot Nothing Then
                Dim current As Single = Me.gauge.b()(graph).c().c()
                ' The red and green markers use the fixed 120 scale and are not clamped, unlike
                ' the red bar below.
                Dim lineY As Single = point0.Y + imageHeight - Me.gauge.b()(graph).c().a() * imageHeight / 120
                g.DrawLine(New Pen(Color.Red, 1), CSng(point0.X + imageWidth \ 2 + 5), lineY, CSng(point0.X + imageWidth - 4), lineY)

                Dim maxValue As Single
                If temptype2 Then
                    maxValue = ToFahrenheit(Me.gauge.b()(graph).c().a())
                Else
                    maxValue = Me.gauge.b()(graph).c().a()
                End If
                g.DrawString(maxValue.ToString(), smallFont, New SolidBrush(Color.Red), CSng(point0.X + imageWidth - 4), lineY - 12)

                lineY = point0.Y + imageHeight - Me.gauge.b()(graph).c().f() * imageHeight / 120
                g.DrawLine(New Pen(Color.Green, 1), CSng(point0.X + imageWidth \ 2 + 5), lineY, CSng(point0.X + imageWidth - 4), lineY)

                Dim minValue As Single
                If temptype2 Then
                    minValue = ToFahrenheit(Me.gauge.b()(graph).c().f())
                Else
                    minValue = Me.gauge.b()(graph).c().f()
                End If
                g.DrawString(minValue.ToString(), smallFont, New SolidBrush(Color.Green), CSng(point0.X + imageWidth - 4), lineY)

                Dim shown As Single
                ' Clamped to 120 so the red bar stops at the image top.
                If current <= 120 Then
                    shown = current
                Else
                    shown = 120
                End If

                Dim tempY As Single = CInt(Fix(point0.Y + imageHeight - shown * imageHeight / 120))
                Dim tempX As Integer = point0.X + imageWidth \ 2 + 4
                g.DrawLine(New Pen(Color.Red, 2), CSng(tempX), CSng(point0.Y + imageHeight), CSng(tempX), tempY)
            End If

            graph += 1
        End While
    End Sub

    ''' <summary>
    ''' Fix truncates toward zero: 37.5 °C gives 99.5, which becomes 99.
    ''' </summary>
    Private Shared Function ToFahrenheit(ByVal c As Single) As Integer
        Return CInt(Fix(c * 9.0 / 5.0 + 32.0))
    End Function

    Private Sub ChartControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim info As New SystemInformationForm()
        ' Blocks until the dialog is closed.
        info.ShowDialog()
    End Sub
End Class
