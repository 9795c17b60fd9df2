' Stand-in for the outside dial gauge control. It draws a dial from MinValue to MaxValue over a
' 270 degree sweep, the two threshold arcs, the scale, DialText, the digits and the pointer at Value.
Namespace AquaControls
    Public Class AquaGauge
        Inherits Control

        Private _value As Single

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property MinValue As Single
        Public Property MaxValue As Single = 100
        Public Property DecimalPlaces As Integer
        Public Property DialAlpha As Integer = 255
        Public Property DialColor As Color = Color.Gray
        Public Property DialBorderColor As Color = Color.Gray
        Public Property RimAlpha As Integer = 255
        Public Property RimColor As Color = Color.Gold
        Public Property ScaleColor As Color = Color.Black
        Public Property ScaleFontSizeDivider As Integer = 25
        Public Property PointerColor As Color = Color.Black
        Public Property Glossiness As Single
        Public Property DialText As String
        Public Property DialTextColor As Color = Color.Black
        Public Property DialTextFont As Font = Control.DefaultFont
        Public Property DialTextVOffset As Integer
        Public Property Threshold1Start As Single
        Public Property Threshold1Stop As Single
        Public Property Threshold1Color As Color = Color.Green
        Public Property Threshold2Start As Single
        Public Property Threshold2Stop As Single
        Public Property Threshold2Color As Color = Color.Red
        Public Property ValueToDigital As Boolean
        Public Property DigitalValue As Single
        Public Property DigitalValueColor As Color = Color.Black
        Public Property DigitalValueBackColor As Color = Color.White
        Public Property DigitalValueBackAlpha As Integer = 255
        Public Property DigitalValueDecimalPlaces As Integer

        Public Property Value() As Single
            Get
                Return _value
            End Get
            Set(ByVal value As Single)
                _value = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The dial angle, clockwise from three o'clock, of a value; the sweep runs from 135 to 405
        ''' degrees, and values outside MinValue..MaxValue stay at its ends.
        ''' </summary>
        Private Function AngleOf(ByVal v As Single) As Single
            Dim span As Single = MaxValue - MinValue
            If span <= 0 Then Return 135
            Return 135 + 270 * Math.Min(1, Math.Max(0, (v - MinValue) / span))
        End Function

        Private Sub DrawArc(ByVal g As Graphics, ByVal center As PointF, ByVal radius As Single, ByVal width As Single, ByVal color As Color, ByVal start As Single, ByVal [stop] As Single)
            If [stop] <= start Then Return
            Using arcPen As New Pen(color, width)
                Dim startAngle As Single = AngleOf(start)
                g.DrawArc(arcPen, center.X - radius, center.Y - radius, radius * 2, radius * 2, startAngle, AngleOf([stop]) - startAngle)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim radius As Single = Math.Min(Width, Height) / 2.0F - 1
            If radius < 4 Then Return
            Dim center As New PointF(Width / 2.0F, Height / 2.0F)
            Dim dialRadius As Single = radius * 0.92F

            Using rimBrush As New SolidBrush(Color.FromArgb(RimAlpha, RimColor)),
                  dialBrush As New SolidBrush(Color.FromArgb(DialAlpha, DialColor)),
                  borderPen As New Pen(DialBorderColor, 2)
                g.FillEllipse(rimBrush, center.X - radius, center.Y - radius, radius * 2, radius * 2)
                g.FillEllipse(dialBrush, center.X - dialRadius, center.Y - dialRadius, dialRadius * 2, dialRadius * 2)
                g.DrawEllipse(borderPen, center.X - dialRadius, center.Y - dialRadius, dialRadius * 2, dialRadius * 2)
            End Using

            DrawArc(g, center, dialRadius * 0.8F, dialRadius * 0.08F, Threshold1Color, Threshold1Start, Threshold1Stop)
            DrawArc(g, center, dialRadius * 0.8F, dialRadius * 0.08F, Threshold2Color, Threshold2Start, Threshold2Stop)

            ' Ten scale steps with their values.
            Using scalePen As New Pen(ScaleColor, 1.5F),
                  scaleBrush As New SolidBrush(ScaleColor),
                  scaleFont As New Font(Font.FontFamily, Math.Max(1, 2 * radius / Math.Max(1, ScaleFontSizeDivider)), GraphicsUnit.Pixel),
                  centred As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                For i As Integer = 0 To 10
                    Dim tickValue As Single = MinValue + (MaxValue - MinValue) * i / 10
                    Dim angle As Double = AngleOf(tickValue) * Math.PI / 180
                    Dim cos As Single = CSng(Math.Cos(angle))
                    Dim sin As Single = CSng(Math.Sin(angle))
                    g.DrawLine(scalePen, center.X + cos * dialRadius * 0.86F, center.Y + sin * dialRadius * 0.86F, center.X + cos * dialRadius * 0.96F, center.Y + sin * dialRadius * 0.96F)
                    g.DrawString(tickValue.ToString("F" & DecimalPlaces), scaleFont, scaleBrush, center.X + cos * dialRadius * 0.66F, center.Y + sin * dialRadius * 0.66F, centred)
                Next

                If Not String.IsNullOrEmpty(DialText) Then
                    Using textBrush As New SolidBrush(DialTextColor)
                        g.DrawString(DialText, DialTextFont, textBrush, center.X, center.Y - dialRadius * 0.3F + DialTextVOffset, centred)
                    End Using
                End If

                ' The digits show Value when ValueToDigital is on, else DigitalValue.
                Dim digits As String = If(ValueToDigital, Value, DigitalValue).ToString("F" & DigitalValueDecimalPlaces)
                Dim digitBox As New RectangleF(center.X - dialRadius * 0.35F, center.Y + dialRadius * 0.35F, dialRadius * 0.7F, dialRadius * 0.25F)
                Using backBrush As New SolidBrush(Color.FromArgb(DigitalValueBackAlpha, DigitalValueBackColor)),
                      digitBrush As New SolidBrush(DigitalValueColor),
                      digitFont As New Font(FontFamily.GenericMonospace, Math.Max(1, digitBox.Height * 0.7F), FontStyle.Bold, GraphicsUnit.Pixel)
                    g.FillRectangle(backBrush, digitBox)
                    g.DrawString(digits, digitFont, digitBrush, digitBox, centred)
                End Using
            End Using

            Dim pointerAngle As Double = AngleOf(Value) * Math.PI / 180
            Using pointerPen As New Pen(PointerColor, Math.Max(2, dialRadius * 0.04F)),
                  hubBrush As New SolidBrush(PointerColor)
                pointerPen.EndCap = LineCap.Triangle
                g.DrawLine(pointerPen, center.X, center.Y, center.X + CSng(Math.Cos(pointerAngle)) * dialRadius * 0.78F, center.Y + CSng(Math.Sin(pointerAngle)) * dialRadius * 0.78F)
                g.FillEllipse(hubBrush, center.X - dialRadius * 0.07F, center.Y - dialRadius * 0.07F, dialRadius * 0.14F, dialRadius * 0.14F)
            End Using

            ' Glossiness is the opacity, in percent, of the light over the top half of the dial.
            Dim glossAlpha As Integer = CInt(Math.Min(100, Math.Max(0, Glossiness)) * 255 / 100)
            If glossAlpha > 0 Then
                Dim gloss As New RectangleF(center.X - dialRadius * 0.8F, center.Y - dialRadius * 0.95F, dialRadius * 1.6F, dialRadius)
                Using glossBrush As New LinearGradientBrush(gloss, Color.FromArgb(glossAlpha, Color.White), Color.FromArgb(0, Color.White), LinearGradientMode.Vertical)
                    g.FillEllipse(glossBrush, gloss)
                End Using
            End If
        End Sub
    End Class
End Namespace
