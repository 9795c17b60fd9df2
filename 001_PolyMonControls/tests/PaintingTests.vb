Imports System.Drawing.Drawing2D
Imports Xunit
Imports PolyMonControls

''' <summary>
''' Each test renders a control to a bitmap and checks the colours of chosen pixels.
''' </summary>
Public Class PaintingTests

    <Fact>
    Public Sub GradientPanelDrawsItsBorderAndBackground()
        Dim panel As New GradientPanel With {.Size = New Size(100, 60)}
        panel.Border.Width = 4
        panel.Border.Color = Color.Red
        panel.Border.Radius = 0
        panel.Background.FillStyle = GradientPanel.BackgroundType.FillStyles.Solid
        panel.Background.BackColor1 = Color.Blue
        Dim square As Bitmap = Render(panel)
        ' With radius 0 the corners are square. So (1, 1) and (1, 30) both lie inside the 4 pixel
        ' red border, and (50, 30) is the blue fill.
        Assert.Equal(Color.Red.ToArgb, square.GetPixel(1, 30).ToArgb)
        Assert.Equal(Color.Red.ToArgb, square.GetPixel(1, 1).ToArgb)
        Assert.Equal(Color.Blue.ToArgb, square.GetPixel(50, 30).ToArgb)

        panel.Border.Radius = 20
        ' A radius of 20 curves the corner away, so the corner pixel is no longer border red.
        Assert.NotEqual(Color.Red.ToArgb, Render(panel).GetPixel(1, 1).ToArgb)

        panel.Background.FillStyle = GradientPanel.BackgroundType.FillStyles.Gradient
        panel.Background.FillGradientStyle = LinearGradientMode.Horizontal
        panel.Background.BackColor1 = Color.White
        panel.Background.BackColor2 = Color.Black
        Dim gradient As Bitmap = Render(panel)
        ' A horizontal gradient from white to black is bright near the left edge, at x = 10, and
        ' dark near the right edge, at x = 90.
        Assert.True(gradient.GetPixel(10, 30).R > 200 AndAlso gradient.GetPixel(90, 30).R < 60)
    End Sub

    <Fact>
    Public Sub GradientPanelTooSmallForItsRadiusDrawsSquareCorners()
        ' The panel is only 10 pixels high and the radius is left at its default. The corner pixel
        ' still comes out border red, so the corners are drawn square.
        Dim panel As New GradientPanel With {.Size = New Size(40, 10)}
        panel.Border.Width = 5
        panel.Border.Color = Color.Red
        Assert.Equal(Color.Red.ToArgb, Render(panel).GetPixel(1, 1).ToArgb)
    End Sub

    <Fact>
    Public Sub LEDGaugeLightsItsLEDsInTheThresholdColours()
        ' Both labels are hidden so that the LEDs take the whole width that LEDColours measures.
        Dim gauge As New LEDGauge With {.LabelPosition = LEDGauge.GaugeLabelPositions.None}
        gauge.ValueLabel.LabelPosition = LEDGauge.GaugeValueLabel.GaugeValuePositions.None
        gauge.LEDStyle.Style = LEDGauge.LEDType.LEDStyles.Rectangular
        gauge.LEDStyle.OnColor = Color.Lime
        gauge.LEDStyle.OffColor = Color.Black
        gauge.Threshold1.Color = Color.Blue
        gauge.Threshold2.Color = Color.Red
        ' LEDs up to the value show OnColor, or a threshold's colour where a threshold covers
        ' them, and the LEDs past the value show OffColor.
        Assert.Equal({"on", "on", "on", "on", "on", "blue", "blue", "red", "off", "off"}, LEDColours(Render(gauge)))

        gauge.Range.Min = 50
        gauge.Range.Max = 150
        gauge.Value = 50
        ' With the range moved to 50 to 150 and the value at its minimum, only the first LED is
        ' lit, and it is lit in Threshold1's colour.
        Assert.Equal({"blue", "off", "off"}, LEDColours(Render(gauge)).Take(3).ToArray())
    End Sub

    ''' <summary>
    ''' Names the colour at the centre of each of ten LEDs 27.2 wide with gaps of 2, which share the
    ''' 290 pixels inside the default padding.
    ''' </summary>
    Private Shared Function LEDColours(ByVal bmp As Bitmap) As String()
        Dim colours As New List(Of String)
        For led As Integer = 0 To 9
            ' The centre of LED n is 5 + n × 29.2 + 13.6. For example LED 3 gives 5 + 87.6 + 13.6
            ' = 106.2, which rounds to x = 106. A colour that fits no name is returned as text, so
            ' a failed assert shows it.
            Dim c As Color = bmp.GetPixel(CInt(5 + led * 29.2 + 13.6), 30)
            colours.Add(If(c.R > 200 AndAlso c.G < 100, "red", If(c.G > 200 AndAlso c.R < 100, "on", If(c.B > 200 AndAlso c.R < 100, "blue", If(Math.Max(c.R, Math.Max(c.G, c.B)) < 100, "off", c.ToString())))))
        Next
        Return colours.ToArray()
    End Function

    <Fact>
    Public Sub LEDGaugeDrawsItsCaptionBesideAndItsValueBelowTheLEDs()
        Dim gauge As New LEDGauge With {.Text = "Level", .ForeColor = Color.Yellow, .Value = 0}
        gauge.Background.FillStyle = LEDGauge.BackgroundType.FillStyles.Solid
        gauge.Background.BackColor1 = Color.Black
        gauge.LEDStyle.OnColor = Color.Green
        gauge.LEDStyle.OffColor = Color.Black
        gauge.ValueLabel.ForeColor = Color.Cyan
        ' Yellow and cyan are used only by the caption and by the value, so each one's bounds can
        ' be found by its colour.
        Dim caption As Rectangle = BoundsOf(Render(gauge), Color.Yellow)
        Dim value As Rectangle = BoundsOf(Render(gauge), Color.Cyan)
        Assert.True(caption.Width > 10 AndAlso caption.Right < 60, caption.ToString())
        Assert.True(value.Width > 0 AndAlso value.Left > caption.Right AndAlso value.Top > 35, value.ToString())

        gauge.LabelPosition = LEDGauge.GaugeLabelPositions.PositionToRight
        Dim moved As Rectangle = BoundsOf(Render(gauge), Color.Yellow)
        ' PositionToRight moves the caption from the left of the LEDs to past x = 240.
        Assert.True(moved.Left > 240, moved.ToString())
    End Sub

    <Fact>
    Public Sub RotatedLabelTurnsItsTextAndAutoSizeFitsIt()
        Dim label As New RotatedLabel With {.Text = "Rotated text", .ForeColor = Color.Black, .AutoSize = True}
        label.Background.FillStyle = RotatedLabel.BackgroundType.FillStyles.Solid
        label.Background.BackColor1 = Color.White
        Render(label)
        ' Size is read after a render, and the test relies on that render having applied AutoSize.
        Dim flat As Size = label.Size
        Assert.True(flat.Width > flat.Height)

        label.LabelOrientation = RotatedLabel.LabelOrientations.Angle90
        Render(label)
        ' Turning the label to 90 degrees swaps its auto-sized width and height exactly.
        Assert.Equal(New Size(flat.Height, flat.Width), label.Size)
        Dim text As Rectangle = BoundsOf(Render(label), Color.Black)
        Assert.True(text.Height > text.Width AndAlso label.ClientRectangle.Contains(text), text.ToString())

        ' The paint event's Graphics belongs to the caller, who can still draw with it afterwards.
        Using bmp As New Bitmap(label.Width, label.Height), g As Graphics = Graphics.FromImage(bmp)
            ' Drawing on g after OnPaint would throw if OnPaint had disposed it, so OnPaint must
            ' leave the Graphics alive.
            Raise(label, "OnPaint", New PaintEventArgs(g, label.ClientRectangle))
            g.FillRectangle(Brushes.Red, 0, 0, 1, 1)
        End Using
    End Sub

    <Fact>
    Public Sub RotatedLabelCentresItsTextBetweenTopAndBottomPadding()
        ' The bottom padding of 40 leaves 60 of the 100 pixels for text. A middle alignment
        ' therefore centres the text near y = 30, not y = 50.
        Dim label As New RotatedLabel With {.AutoSize = False, .Text = "Middle", .ForeColor = Color.Black, .Size = New Size(200, 100),
                                            .Padding = New Padding(0, 0, 0, 40), .TextAlignment = ContentAlignment.MiddleLeft}
        label.Background.FillStyle = RotatedLabel.BackgroundType.FillStyles.Solid
        label.Background.BackColor1 = Color.White
        Dim text As Rectangle = BoundsOf(Render(label), Color.Black)
        Assert.InRange(text.Top + text.Height / 2, 25, 35)
    End Sub
End Class
