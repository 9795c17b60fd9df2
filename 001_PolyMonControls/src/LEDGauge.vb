' Draws a horizontal row of LEDs as a Windows Forms control, with an optional text label beside
' the row and an optional numeric readout below it; how many LEDs are lit, and in which colors,
' follows a numeric value. The nested BackgroundType, Threshold, GaugeValueLabel, RangeType and
' LEDType objects hold grouped settings. Each raises PropertyChanged from its setters and from
' Reset, and the control, which holds them WithEvents, answers by invalidating so that OnPaint
' runs again. OnPaint splits the padded client area into label, gauge and value rectangles, then
' DrawGauge slices the gauge rectangle into Count slots and asks LEDColor which color each slot
' gets. The nested TypeConverter classes let the property grid expand each grouped object, and the
' paired ResetX and ShouldSerializeX members tell the designer what to reset and what to persist.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

''' <summary>
''' DefaultEvent makes Click the event the designer wires up when the control is double-clicked, and
''' ToolboxBitmap names the embedded bitmap resource shown for this type in the toolbox.
''' </summary>
<DefaultEvent("Click"), ToolboxBitmap(GetType(LEDGauge), "LEDGauge.bmp")> _
Public Class LEDGauge
    Inherits System.Windows.Forms.Control
    ''' <summary>
    ''' Extended window style bit that CreateParams ORs into the window this control creates, so
    ''' Windows paints the sibling windows beneath it first.
    ''' </summary>
    Private Const WS_EX_TRANSPARENT As Short = &H20

    Private Const def_SupportTransparency As Boolean = False
    ''' <summary>
    ''' Applied to ForeColor in the constructor; ForeColor is the brush color for the text label
    ''' drawn by DrawGaugeLabel.
    ''' </summary>
    Private def_ForeColor As Color = Color.White

    'text placement constants
    Private Const def_GaugeLabelPosition As GaugeLabelPositions = GaugeLabelPositions.PositionToLeft
    ''' <summary>
    ''' Pixel gap between the text label and the gauge; OnPaint also adds it when it places the
    ''' value row below the gauge.
    ''' </summary>
    Private def_GaugeLabelPadding As Integer = 3

    ''' <summary>
    ''' Starting gauge value, also named in the Value property's DefaultValue attribute so the
    ''' designer treats 75 as unchanged.
    ''' </summary>
    Private Const def_GaugeValue As Double = 75.0
    ''' <summary>
    ''' Pixels subtracted from the gauge height, together with the value row's height, whenever a
    ''' value label is shown.
    ''' </summary>
    Private def_GaugeValuePadding As Integer = 3

    'threshold constants
    Private Const def_Threshold1_Value As Double = 50.0
    ''' <summary>
    ''' With the default range of 0 to 100 and ten LEDs, the thresholds 50 and 65 give orange to the
    ''' lit LEDs whose bands start at 50 and 60, and red to lit LEDs starting at 70 and above.
    ''' </summary>
    Private def_Threshold1_Color As Color = Color.Orange
    Private Const def_Threshold2_Value As Double = 65.0
    Private def_Threshold2_Color As Color = Color.Red

    'gauge label placement variables 
    Private _GaugeLabelPosition As GaugeLabelPositions = GaugeLabelPositions.PositionToLeft

    'gauge value variables
    Private _GaugeValue As Double = def_GaugeValue

    'background variable
    Private WithEvents _Background As New BackgroundType(Me)

    'gauge value label properties
    Private WithEvents _GaugeValueLabel As GaugeValueLabel
    'gauge range properties
    Private WithEvents _Range As RangeType
    'LED style properties
    Private WithEvents _LEDStyle As LEDType
    'Threshold properties
    Private WithEvents _Threshold1 As Threshold
    Private WithEvents _Threshold2 As Threshold

    ''' <summary>
    ''' OnPaint, DrawGauge and LEDColor read all five settings objects, so every one of them must be
    ''' assigned here before the control can paint.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' AllPaintingInWmPaint and UserPaint route all drawing, background included, through
        ' OnPaint, and ResizeRedraw repaints the whole control on every size change, which is
        ' needed because every rectangle is recomputed from the client size.
        SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(System.Windows.Forms.ControlStyles.ResizeRedraw, True)
        SetStyle(System.Windows.Forms.ControlStyles.UserPaint, True)
        SetTransparencyMode(False)
        ' Each threshold keeps the value and color it is built with as its own defaults, so
        ' calling Reset on it restores 50 with orange or 65 with red.
        _Threshold1 = New Threshold(def_Threshold1_Value, def_Threshold1_Color)
        _Threshold2 = New Threshold(def_Threshold2_Value, def_Threshold2_Color)
        _GaugeValueLabel = New GaugeValueLabel
        _Range = New RangeType
        _LEDStyle = New LEDType

        ForeColor = def_ForeColor

        ' A 300 by 60 control with 5 pixel padding on every side leaves a 290 by 50 area for
        ' OnPaint's layout.
        Me.Size = New Size(300, 60)
        Me.Padding = New Padding(5, 5, 5, 5)
    End Sub

#Region "Control Properties"
    ''' <summary>
    ''' Shadows the base Text so that setting it invalidates the control, which re-measures the
    ''' label and shifts the gauge to make room for it.
    ''' </summary>
    Public Overloads Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = value
            Invalidate()
        End Set
    End Property
    Public Overloads Sub ResetText()
        MyBase.Text = Nothing
    End Sub
    Public Overloads Function ShouldSerializeText() As Boolean
        Return Not (MyBase.Text.Equals(Nothing))
    End Function
    ''' <summary>
    ''' Where the Text label sits. None drops the label and gives its width to the gauge; any change
    ''' invalidates because every rectangle in OnPaint depends on the label width.
    ''' </summary>
    <Category("Appearance"), _
    Browsable(True), _
    Description("Text position relative to gauge.")> _
    Public Property LabelPosition() As GaugeLabelPositions
        Get
            Return _GaugeLabelPosition
        End Get
        Set(ByVal value As GaugeLabelPositions)
            _GaugeLabelPosition = value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' The designer finds this Reset and ShouldSerialize pair by name; PositionToLeft is the
    ''' default, so only other positions are persisted.
    ''' </summary>
    Public Sub ResetLabelPosition()
        LabelPosition = GaugeLabelPositions.PositionToLeft
    End Sub
    Public Function ShouldSerializeLabelPosition() As Boolean
        Return Not (LabelPosition.Equals(GaugeLabelPositions.PositionToLeft))
    End Function
    ''' <summary>
    ''' Assigning a whole new object rewires the WithEvents handler to the new instance, so later
    ''' changes to it still repaint the control.
    ''' </summary>
    <Category("Appearance"), _
    TypeConverter(GetType(BackgroundTypeConverter))> _
    Public Property Background() As BackgroundType
        Get
            Return _Background
        End Get
        Set(ByVal value As BackgroundType)
            _Background = value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Delegates to the object's own Reset, which raises "All" and so reaches
    ''' Background_PropertyChanged.
    ''' </summary>
    Public Sub ResetBackground()
        _Background.Reset()
    End Sub
    Public Function ShouldSerializeBackground() As Boolean
        Return _Background.ShouldSerialize
    End Function
    ''' <summary>
    ''' Count, Gap, shape and the on and off colors used by DrawGauge, DrawLED and LEDColor.
    ''' </summary>
    <Category("Gauge"), _
    TypeConverter(GetType(LEDTypeConverter))> _
    Public Property LEDStyle() As LEDType
        Get
            Return _LEDStyle
        End Get
        Set(ByVal value As LEDType)
            _LEDStyle = value
            Invalidate()
        End Set
    End Property
    Public Sub ResetLEDStyle()
        _LEDStyle.Reset()
    End Sub
    Public Function ShouldSerializeLEDStyle() As Boolean
        Return _LEDStyle.ShouldSerialize
    End Function
    ''' <summary>
    ''' Font, color and alignment of the numeric readout drawn by DrawValueLabel in the row under
    ''' the gauge.
    ''' </summary>
    <Category("Gauge"), _
    TypeConverter(GetType(GaugeValueLabelTypeConverter))> _
    Public Property ValueLabel() As GaugeValueLabel
        Get
            Return _GaugeValueLabel
        End Get
        Set(ByVal value As GaugeValueLabel)
            _GaugeValueLabel = value
            Invalidate()
        End Set
    End Property
    Public Sub ResetValueLabel()
        _GaugeValueLabel.Reset()
    End Sub
    Public Function ShouldSerializeValueLabel() As Boolean
        Return _GaugeValueLabel.ShouldSerialize
    End Function
    ''' <summary>
    ''' LEDColor divides the span from Min to Max evenly among the LEDs; neither bound is checked
    ''' against the other.
    ''' </summary>
    <Category("Gauge"), _
    TypeConverter(GetType(RangeTypeConverter))> _
    Public Property Range() As RangeType
        Get
            Return _Range
        End Get
        Set(ByVal value As RangeType)
            _Range = value
            Invalidate()
        End Set
    End Property
    Public Sub ResetRange()
        _Range.Reset()
    End Sub
    Public Function ShouldSerializeRange() As Boolean
        Return _Range.ShouldSerialize
    End Function
    ''' <summary>
    ''' The value is not clamped to Range. A value at or above the last band's start lights every
    ''' LED, and a value below Min lights none.
    ''' </summary>
    <Category("Gauge"), _
    Browsable(True), _
    Description("The gauge value."), _
    DefaultValue(def_GaugeValue)> _
    Public Property Value() As Double
        Get
            Return _GaugeValue
        End Get
        Set(ByVal value As Double)
            _GaugeValue = value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' LEDColor tests Threshold2 before Threshold1. If Threshold2's value is the lower one, its
    ''' color covers every lit LED at or above it, and Threshold1's color never appears.
    ''' </summary>
    <Category("Gauge"), _
    TypeConverter(GetType(ThresholdTypeConverter))> _
    Public Property Threshold1() As Threshold
        Get
            Return _Threshold1
        End Get
        Set(ByVal value As Threshold)
            _Threshold1 = value
            Invalidate()
        End Set
    End Property
    Public Sub ResetThreshold1()
        _Threshold1.Reset()
    End Sub
    Public Function ShouldSerializeThreshold1() As Boolean
        Return _Threshold1.ShouldSerialize
    End Function
    <Category("Gauge"), _
    TypeConverter(GetType(ThresholdTypeConverter))> _
    Public Property Threshold2() As Threshold
        Get
            Return _Threshold2
        End Get
        Set(ByVal value As Threshold)
            _Threshold2 = value
            Invalidate()
        End Set
    End Property
    Public Sub ResetThreshold2()
        _Threshold2.Reset()
    End Sub
    Public Function ShouldSerializeThreshold2() As Boolean
        Return _Threshold2.ShouldSerialize
    End Function
#End Region

    ''' <summary>
    ''' The layout works in bands. The padded client area is split horizontally between the text
    ''' label and the gauge, and vertically between the gauge and the value row, and the value row
    ''' takes the gauge's X and width so the readout lines up under the LEDs.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        With e.Graphics
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            'set limits for entire contol
            Dim ClientRect As RectangleF = New RectangleF(ClientRectangle.Left + Padding.Left, ClientRectangle.Top + Padding.Top, ClientRectangle.Width - Padding.Left - Padding.Right, ClientRectangle.Height - Padding.Top - Padding.Bottom)

            Dim GaugeX As Single = 0
            Dim GaugeY As Single = 0
            Dim GaugeHeight As Single = 0
            Dim GaugeWidth As Single = 0

            Dim TextX As Single = 0
            Dim TextY As Single = 0
            Dim TextHeight As Single = 0
            Dim TextWidth As Single = 0

            Dim ValueX As Single = 0
            Dim ValueY As Single = 0
            Dim ValueHeight As Single = 0
            Dim ValueWidth As Single = 0

            'set the common y coordinate for both the gauge and it's label
            GaugeY = ClientRect.Y
            ' TextHeight is measured even when the label is hidden, because TextY below always
            ' uses it; TextRect is drawn only when a label position is set.
            TextHeight = .MeasureString(Me.Text, Me.Font).Height

            ' With the default 290 pixel area and the label on the left, a label 40 pixels wide
            ' leaves the gauge 290 - 40 - 3 = 247 pixels.
            If _GaugeLabelPosition <> GaugeLabelPositions.None Then
                TextWidth = .MeasureString(Me.Text, Me.Font).Width
                GaugeWidth = ClientRect.Width - TextWidth - def_GaugeLabelPadding
            Else
                TextWidth = 0
                GaugeWidth = ClientRect.Width
            End If

            ' The row height comes from measuring a string of digits in the value font, so it
            ' stays the same as the value changes. ValueY adds def_GaugeLabelPadding while
            ' GaugeHeight subtracts def_GaugeValuePadding; both are 3, so the row starts right
            ' after the reserved gap.
            If _GaugeValueLabel.LabelPosition <> GaugeValueLabel.GaugeValuePositions.None Then
                ValueHeight = .MeasureString("1234567890", _GaugeValueLabel.Font).Height
                GaugeHeight = ClientRect.Height - ValueHeight - def_GaugeValuePadding
                ValueY = ClientRect.Y + GaugeHeight + def_GaugeLabelPadding
            Else
                ValueHeight = 0
                GaugeHeight = ClientRect.Height
                ValueY = 0
            End If


            ' For PositionToRight the label starts after the gauge plus the gap. GaugeWidth
            ' already excludes TextWidth and the gap, so the label's right edge lands on the right
            ' edge of the padded area.
            Select Case _GaugeLabelPosition
                Case GaugeLabelPositions.PositionToLeft
                    TextX = ClientRect.X
                    GaugeX = TextX + TextWidth + def_GaugeLabelPadding
                Case GaugeLabelPositions.PositionToRight
                    GaugeX = ClientRect.X
                    TextX = GaugeX + GaugeWidth + def_GaugeLabelPadding
                Case Else 'GaugeLabelPositions.None
                    GaugeX = ClientRect.X
            End Select

            ValueWidth = GaugeWidth
            ValueX = GaugeX

            'center the label with the gauge
            TextY = GaugeY + (GaugeHeight - TextHeight) / 2

            'set the gauge's and text's rectangles
            Dim GaugeRect As New RectangleF(GaugeX, GaugeY, GaugeWidth, GaugeHeight)
            ' TextY centres the label on the gauge band only, not on the whole area: with
            ' GaugeHeight 33 and TextHeight 13, the label starts 10 pixels below GaugeY.
            Dim TextRect As New RectangleF(TextX, TextY, TextWidth, TextHeight)
            Dim ValueRect As New RectangleF(ValueX, ValueY, ValueWidth, ValueHeight)

            'draw background
            DrawGaugeBackground(e.Graphics, ClientRectangle)

            'draw gauge label
            If _GaugeLabelPosition <> GaugeLabelPositions.None Then
                ' The background was filled first over the whole unpadded client rectangle; the
                ' label, the value and then the LEDs are painted over it, in that order.
                DrawGaugeLabel(e.Graphics, TextRect)
            End If
            'draw gauge value
            If _GaugeValueLabel.LabelPosition <> GaugeValueLabel.GaugeValuePositions.None Then
                DrawValueLabel(e.Graphics, ValueRect)
            End If

            'draw gauge
            DrawGauge(e.Graphics, GaugeRect)
        End With
    End Sub
    ''' <summary>
    ''' The gradient brush spans ClientRectangle itself, so its two colors sit at the control's
    ''' edges whatever Rect is passed in; FillGradientStyle picks a horizontal, vertical or diagonal
    ''' direction.
    ''' </summary>
    Private Sub DrawGaugeBackground(ByRef G As Graphics, ByVal Rect As RectangleF)
        If _Background.FillStyle = BackgroundType.FillStyles.Gradient Then
            Dim GradientBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(ClientRectangle, _Background.BackColor1, _Background.BackColor2, _Background.FillGradientStyle)
            G.FillRectangle(GradientBrush, Rect)
            GradientBrush.Dispose()
        Else
            Using BackBrush As New SolidBrush(_Background.BackColor1)
                G.FillRectangle(BackBrush, Rect)
            End Using
        End If
    End Sub
    ''' <summary>
    ''' TextRect was sized by MeasureString from the same text and font, so the label fits the
    ''' rectangle it is laid out in.
    ''' </summary>
    Private Sub DrawGaugeLabel(ByVal G As Graphics, ByVal RectF As RectangleF)
        'draw gauge label
        Using TextBrush As New SolidBrush(Me.ForeColor)
            G.DrawString(Me.Text, Me.Font, TextBrush, RectF)
        End Using
    End Sub
    ''' <summary>
    ''' _GaugeValue is a Double passed where a String is taken, so it is converted implicitly in its
    ''' default format; 75.0 prints as 75. In a 200 pixel row with a 20 pixel label, Center starts
    ''' the text at X + 90 and Right at X + 180, while Left draws into the full rectangle without
    ''' measuring.
    ''' </summary>
    Private Sub DrawValueLabel(ByVal G As Graphics, ByVal RectF As RectangleF)
        Dim LabelSize As SizeF
        Dim ValueX As Single
        Dim ValueBrush As New SolidBrush(_GaugeValueLabel.ForeColor)

        Select Case _GaugeValueLabel.LabelPosition
            Case GaugeValueLabel.GaugeValuePositions.Left
                G.DrawString(_GaugeValue, _GaugeValueLabel.Font, ValueBrush, RectF)
            Case GaugeValueLabel.GaugeValuePositions.Center
                LabelSize = G.MeasureString(_GaugeValue, _GaugeValueLabel.Font)
                ValueX = RectF.X + (RectF.Width - LabelSize.Width) / 2
                G.DrawString(_GaugeValue, _GaugeValueLabel.Font, ValueBrush, ValueX, RectF.Y)
            Case GaugeValueLabel.GaugeValuePositions.Right
                LabelSize = G.MeasureString(_GaugeValue, _GaugeValueLabel.Font)
                ValueX = (RectF.X + RectF.Width - LabelSize.Width)
                G.DrawString(_GaugeValue, _GaugeValueLabel.Font, ValueBrush, ValueX, RectF.Y)
        End Select
        ValueBrush.Dispose()

    End Sub
    ''' <summary>
    ''' The slots and the gaps together fill the gauge exactly. For width 200, Count 10 and Gap 2, w
    ''' is (200 - 18) / 10 = 18.2; slot 9 starts at X + 181.8 and ends at X + 200. With Count 0 the
    ''' Single division gives infinity, but the loop runs zero times, so nothing is drawn.
    ''' </summary>
    Private Sub DrawGauge(ByVal G As Graphics, ByVal RectF As RectangleF)
        'Adjust the width of the LEDs to account for the number of gaps between the LEDs.
        'The last LED's Right (Left + Width), is less than the total width 
        ' because Gap * Count was not added in as width.
        Dim w As Single = (RectF.Width - (_LEDStyle.Count - 1) * _LEDStyle.Gap) / _LEDStyle.Count
        Dim x As Single
        Dim LED As Integer

        For LED = 0 To _LEDStyle.Count - 1
            x = RectF.X + LED * (w + _LEDStyle.Gap)
            Me.DrawLED(G, New RectangleF(x, RectF.Y, w, RectF.Height), Me.LEDColor(LED))
        Next
    End Sub
    ''' <summary>
    ''' Builds one five-stop blend for every style: white up to 10 percent, the LED color at 60
    ''' percent, and the darker shade from 90 percent to the end, laid along a 25 degree axis so the
    ''' highlight sits at the upper left.
    ''' </summary>
    Private Sub DrawLED(ByVal G As Graphics, ByVal RectF As RectangleF, ByVal LEDColor As Color)
        Dim FillRect As RectangleF
        Dim OrgSmoothingMode As SmoothingMode = G.SmoothingMode
        Dim GradientBrush As LinearGradientBrush
        Dim ColorBalance As ColorBlend
        Dim DarkerColor, LighterColor As Color

        'Set the color balance of the LEDs
        LighterColor = Color.FromArgb(Math.Min(255, LEDColor.R + 220), _
                                 Math.Min(255, LEDColor.G + 220), _
                                 Math.Min(255, LEDColor.B + 220))
        ' Each channel drops by 150 and stops at 0, so yellow (255,255,0) becomes (105,105,0) and
        ' orange (255,165,0) becomes (105,15,0); the three-argument FromArgb makes the result
        ' fully opaque.
        DarkerColor = Color.FromArgb(Math.Max(0, LEDColor.R - 150), _
                                 Math.Max(0, LEDColor.G - 150), _
                                 Math.Max(0, LEDColor.B - 150))

        ColorBalance = New Drawing2D.ColorBlend
        With ColorBalance
            .Colors = New Color() {Color.White, Color.White, LEDColor, DarkerColor, DarkerColor}
            ' GDI+ requires the positions to start at 0, end at 1 and match Colors in count,
            ' otherwise assigning InterpolationColors throws.
            .Positions = New Single() {0, 0.1, 0.6, 0.9, 1}
        End With


        'Draw the LED with the specified color.
        G.SmoothingMode = SmoothingMode.HighQuality

        ' Rectangular and Elliptical fill the whole slot and stretch with the slot width and the
        ' gauge height; Square and Circular use the centred square from LargestSquare, so the
        ' shape keeps equal sides.
        Select Case _LEDStyle.Style
            Case LEDType.LEDStyles.Rectangular
                'Square and Rectangular LEDs are drawn in much the same way.
                'The RectF is filled with a gradient based on the LED
                'and darker colors.

                'Draw the LED with a 3D appearance using brighter colors
                '25 degree linear gradient
                FillRect = RectF
                GradientBrush = New LinearGradientBrush(RectF, Color.White, LEDColor, 25)
                With GradientBrush
                    ' Assigning InterpolationColors replaces the two colors given to the brush
                    ' constructor with the five-stop blend.
                    .InterpolationColors = ColorBalance
                End With
                G.FillRectangle(GradientBrush, FillRect)
                GradientBrush.Dispose()
            Case LEDType.LEDStyles.Square
                'Use LargestSquare to get the size of the largest square
                'that can be contained in RectF.
                FillRect = LargestSquare(RectF)
                'Draw the LED with a 3D appearance using brighter colors
                '25 degree linear gradient
                GradientBrush = New LinearGradientBrush(FillRect, Color.White, LEDColor, 25)
                With GradientBrush
                    .InterpolationColors = ColorBalance
                End With
                G.FillRectangle(GradientBrush, FillRect)
                GradientBrush.Dispose()
            Case LEDType.LEDStyles.Elliptical
                'Elliptical LEDs are filled with a gradient fill.

                'Draw the LED with a 3D appearance using brighter colors
                '25 degree linear gradient
                FillRect = RectF
                GradientBrush = New LinearGradientBrush(RectF, Color.White, LEDColor, 25)
                With GradientBrush
                    .InterpolationColors = ColorBalance
                End With
                G.FillEllipse(GradientBrush, FillRect)
                GradientBrush.Dispose()
            Case LEDType.LEDStyles.Circular
                'Circular LEDs are filled with a gradient fill
                'in the largest square that can be contained in RectF.
                'Using the largest square rather than RectF
                'from which LEDs are drawn makes possible the drawing of
                'circular LEDs with the same height as the gauge but varying
                'width, allowing one gauge to be fit nicely below the
                'other and allowing both to be the same height.

                'Get the largest square that the circle will fit into.
                FillRect = LargestSquare(RectF)

                'Draw the LED with a 3D appearance using brighter colors
                '25 degree linear gradient
                GradientBrush = New LinearGradientBrush(FillRect, Color.White, DarkerColor, 25)
                ' DarkerColor is given as the end color here instead of LEDColor, but the blend
                ' assigned next overrides both constructor colors, so the shading matches the
                ' other styles.
                With GradientBrush
                    .InterpolationColors = ColorBalance
                End With
                G.FillEllipse(GradientBrush, FillRect)
                GradientBrush.Dispose()
        End Select

        'Restore the original SmoothingMode 
        G.SmoothingMode = OrgSmoothingMode
    End Sub
    ''' <summary>
    ''' Splits Range evenly into Count bands and tests the band's start: an LED is lit once Value
    ''' reaches the start of its band. A lit LED takes the color of the highest threshold at or
    ''' below that start. With a range of 0 to 100, ten LEDs and Value 75, LEDs 0 to 4 get OnColor,
    ''' LEDs 5 and 6 (starting at 50 and 60) get Threshold1's color, LED 7 (starting at 70) gets
    ''' Threshold2's, and LEDs 8 and 9 get OffColor.
    ''' </summary>
    Private Function LEDColor(ByVal LED As Integer) As Color
        Dim RangeSize As Double = (_Range.Max - _Range.Min) / _LEDStyle.Count
        Dim StartValue As Double = _Range.Min + LED * RangeSize
        Dim EndValue As Double = StartValue + RangeSize

        'Aligning the threshold values with LEDs as below provide
        'a natural visual indicator when the threshold has been
        'exceeded

        'Test for LED greater than or equal to the value
        'to align the threshold exactly with LED's indicating
        'the value
        If _GaugeValue >= StartValue Then
            If StartValue >= _Threshold2.Value Then
                Return _Threshold2.Color
            ElseIf StartValue >= _Threshold1.Value Then
                Return _Threshold1.Color
            Else
                Return _LEDStyle.OnColor
            End If
        Else
            Return _LEDStyle.OffColor
        End If

    End Function
    ''' <summary>
    ''' For an 18.2 by 40 slot the side is 18.2, and the square moves down (40 - 18.2) / 2 = 10.9,
    ''' so it sits centred in the slot.
    ''' </summary>
    Private Function LargestSquare(ByVal RectF As RectangleF) As RectangleF
        Dim s As Single                         'length of side of square
        Dim x As Single                         'X coordinate of square
        Dim y As Single                         'Y coordinate of square

        'Determine the shorter side
        s = Math.Min(RectF.Width, RectF.Height)

        'Adjust X and Y so LED is centered
        x = RectF.X + (RectF.Width - s) / 2
        y = RectF.Y + (RectF.Height - s) / 2

        'Return largest square to contain LED
        Return New RectangleF(x, y, s, s)
    End Function
    ''' <summary>
    ''' BackColor1 can switch the control between opaque and transparent painting, so the parent
    ''' repaints what shows through; Refresh paints at once, whereas Invalidate waits. Other names,
    ''' including "All" from Reset, only invalidate the control.
    ''' </summary>
    Private Sub Background_PropertyChanged(ByVal PropertyName As String) Handles _Background.PropertyChanged
        Select Case PropertyName
            Case "BackColor1"
                If Me.Parent Is Nothing Then
                    Me.Refresh()
                Else
                    Me.Parent.Refresh()
                End If
            Case Else
                Invalidate()
        End Select
    End Sub
    ''' <summary>
    ''' Threshold, value label and LED style changes, including the "All" raised by their Reset
    ''' methods, need only a repaint of this control.
    ''' </summary>
    Private Sub _Threshold1_PropertyChanged(ByVal PropertyName As String) Handles _Threshold1.PropertyChanged
        Invalidate()
    End Sub
    Private Sub _Threshold2_PropertyChanged(ByVal PropertyName As String) Handles _Threshold2.PropertyChanged
        Invalidate()
    End Sub
    Private Sub _GaugeValueLabel_PropertyChanged(ByVal PropertyName As String) Handles _GaugeValueLabel.PropertyChanged
        Invalidate()
    End Sub
    Private Sub _LEDStyle_PropertyChanged(ByVal PropertyName As String) Handles _LEDStyle.PropertyChanged
        Invalidate()
    End Sub
    ''' <summary>
    ''' Transparent mode turns off double buffering and sets Opaque, so no background is painted and
    ''' the parent's pixels remain wherever OnPaint draws nothing; a solid fill with a transparent
    ''' color leaves them untouched. Opaque mode restores double buffering, and the parent is
    ''' refreshed in both modes because what lies under the control changes.
    ''' </summary>
    Friend Sub SetTransparencyMode(ByVal IsOn As Boolean)
        If IsOn = True Then
            'set transparency on
            SetStyle(System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer, False)
            SetStyle(System.Windows.Forms.ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(System.Windows.Forms.ControlStyles.Opaque, True)
        Else
            SetStyle(System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer, True)
            SetStyle(System.Windows.Forms.ControlStyles.SupportsTransparentBackColor, False)
            SetStyle(System.Windows.Forms.ControlStyles.Opaque, False)
        End If

        If Me.Parent Is Nothing Then
            Me.Refresh()
        Else
            Me.Parent.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Read when the window handle is created, so the extended style is in place from creation; it
    ''' is added in both transparency modes.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim params As System.Windows.Forms.CreateParams = MyBase.CreateParams
            params.ExStyle = params.ExStyle Or WS_EX_TRANSPARENT
            Return params
        End Get
    End Property

#Region "Hidden properties"
    ''' <summary>
    ''' These members shadow the base ones and are marked Browsable(False), so the property grid
    ''' does not list them; the control's fill colors come from Background instead.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads Property BackColor() As Color
        Get

        End Get
        Set(ByVal value As Color)

        End Set
    End Property
    <Browsable(False)> _
    Public Overloads Property BackgroundImage() As Color
        Get

        End Get
        Set(ByVal value As Color)

        End Set
    End Property
    <Browsable(False)> _
    Public Overloads Property BackgroundImageLayout() As Color
        Get

        End Get
        Set(ByVal value As Color)

        End Set
    End Property
#End Region

    ''' <summary>
    ''' Holds the control's fill settings and a reference to the owning gauge, so that changes to
    ''' color and fill style can switch the gauge's transparency mode directly; all changes are also
    ''' announced through PropertyChanged.
    ''' </summary>
    Public Class BackgroundType
        Private Const def_SupportTransparency As Boolean = False

        Private def_BackColor1 As Color = Color.DarkBlue
        Private def_BackColor2 As Color = Color.DodgerBlue
        Private def_FillStyle As FillStyles = FillStyles.Gradient
        Private def_FillGradientStyle As LinearGradientMode = LinearGradientMode.Horizontal

        Private _SupportTransparency As Boolean = def_SupportTransparency
        Private _BackColor1 As Color = def_BackColor1
        Private _BackColor2 As Color = def_BackColor2
        Private _FillStyle As FillStyles = def_FillStyle
        Private _GradientOrientation As LinearGradientMode = def_FillGradientStyle
        ''' <summary>
        ''' Set only by the Friend constructor; the BackColor1 and FillStyle setters call
        ''' SetTransparencyMode on it.
        ''' </summary>
        Private _ParentCtl As LEDGauge = Nothing

        Public Event PropertyChanged(ByVal PropertyName As String)
        Friend Sub New(ByVal Control As LEDGauge)
            _ParentCtl = Control
        End Sub

        <Browsable(True), _
        Description("The background color of the control. Primary color if FillStyle is set to Solid or gradient start color if FillStyle is set to Gradient.")> _
        Public Property BackColor1() As Color
            Get
                Return _BackColor1
            End Get
            Set(ByVal value As Color)
                _BackColor1 = value
                ' Transparent painting is used only when the fill is Solid and BackColor1 is
                ' Transparent; a gradient is painted opaque, even when it starts from a
                ' transparent color.
                If (_BackColor1 = Color.Transparent) And (_FillStyle = FillStyles.Solid) Then
                    _ParentCtl.SetTransparencyMode(True)
                Else
                    _ParentCtl.SetTransparencyMode(False)
                End If
                ' Raised after the mode change, so the gauge's handler refreshes with the new
                ' styles already set.
                RaiseEvent PropertyChanged("BackColor1")
            End Set
        End Property
        Public Sub ResetBackColor1()
            Me.BackColor1 = def_BackColor1
        End Sub
        Public Function ShouldSerializeBackColor1() As Boolean
            Return Not Me.BackColor1.Equals(def_BackColor1)
        End Function

        <Browsable(True), _
        Description("The secondary color of the control background when FillStyle is set to Gradient.")> _
        Public Property BackColor2() As Color
            Get
                Return _BackColor2
            End Get
            Set(ByVal value As Color)
                _BackColor2 = value
                RaiseEvent PropertyChanged("BackColor2")
            End Set
        End Property
        Public Sub ResetBackColor2()
            BackColor2 = def_BackColor2
        End Sub
        Public Function ShouldSerializeBackColor2() As Boolean
            Return Not Me.BackColor2.Equals(def_BackColor2)
        End Function

        <Browsable(True), _
        Description("The FillStyle for the Background of this control.")> _
        Public Property FillStyle() As FillStyles
            Get
                Return _FillStyle
            End Get
            Set(ByVal value As FillStyles)
                _FillStyle = value
                ' Same rule as in BackColor1, checked here too because either property can
                ' complete the Solid-and-Transparent pair.
                If (_FillStyle = FillStyles.Solid) And (_BackColor1 = Color.Transparent) Then
                    _ParentCtl.SetTransparencyMode(True)
                Else
                    _ParentCtl.SetTransparencyMode(False)
                End If
                RaiseEvent PropertyChanged("FillStyle")
            End Set
        End Property
        Public Sub ResetFillStyle()
            FillStyle = def_FillStyle
        End Sub
        Public Function ShouldSerializeFillStyle() As Boolean
            Return Not FillStyle.Equals(def_FillStyle)
        End Function

        <Browsable(True), _
        Description("The gradient style of the control background when FillStyle is set to Gradient.")> _
        Public Property FillGradientStyle() As LinearGradientMode
            Get
                Return _GradientOrientation
            End Get
            Set(ByVal value As LinearGradientMode)
                _GradientOrientation = value
                RaiseEvent PropertyChanged("FillGradientStyle")
            End Set
        End Property
        Public Sub ResetFillGradientStyle()
            Me.FillGradientStyle = def_FillGradientStyle
        End Sub
        Public Function ShouldSerializeFillGradientStyle() As Boolean
            Return Not Me.FillGradientStyle.Equals(def_FillGradientStyle)
        End Function

        ''' <summary>
        ''' Assigns the fields directly, so no transparency switch happens here; the single "All"
        ''' event makes the gauge invalidate.
        ''' </summary>
        Public Sub Reset()
            Me._BackColor1 = def_BackColor1
            Me._BackColor2 = def_BackColor2
            Me._FillStyle = def_FillStyle
            Me._GradientOrientation = def_FillGradientStyle
            RaiseEvent PropertyChanged("All")
        End Sub

        ''' <summary>
        ''' Returns False only when all four settings equal their defaults; the gauge's
        ''' ShouldSerializeBackground returns this result.
        ''' </summary>
        Public Function ShouldSerialize() As Boolean
            If (_BackColor1.Equals(def_BackColor1)) AndAlso _
               (_BackColor2.Equals(def_BackColor2)) AndAlso _
               (_FillStyle.Equals(def_FillStyle)) AndAlso _
               (_GradientOrientation.Equals(def_FillGradientStyle)) Then
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Text shown beside the collapsed entry in the property grid.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "(Background)"
        End Function

        Public Enum FillStyles
            Solid
            Gradient
        End Enum


    End Class
    ''' <summary>
    ''' Reporting properties as supported makes the property grid show Background as an expandable
    ''' node. The listed properties are all those of BackgroundType, whatever value, context or
    ''' attribute filter is passed in.
    ''' </summary>
    Public Class BackgroundTypeConverter
        Inherits TypeConverter

        Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
            Return TypeDescriptor.GetProperties(GetType(BackgroundType))
        End Function
    End Class

    ''' <summary>
    ''' A value and color pair. The values given to the two-argument constructor become the targets
    ''' of Reset and the baseline for ShouldSerialize; the parameterless constructor leaves the
    ''' value at 0 and both colors at the empty default Color.
    ''' </summary>
    Public Class Threshold
        Private def_Value As Double = 0.0
        Private def_Color As Color

        Private _Value As Double = 0.0
        Private _Color As Color
        Public Event PropertyChanged(ByVal PropertyName As String)
        Friend Sub New()
        End Sub
        Friend Sub New(ByVal DefaultValue As Double, ByVal DefaultColor As Color)
            def_Value = DefaultValue
            _Value = DefaultValue
            def_Color = DefaultColor
            _Color = DefaultColor
        End Sub
        Public Property Value() As Double
            Get
                Return _Value
            End Get
            Set(ByVal value As Double)
                _Value = value
                RaiseEvent PropertyChanged("Value")
            End Set
        End Property
        Public Sub ResetValue()
            Value = def_Value
        End Sub
        Public Function ShouldSerializeValue() As Boolean
            Return Not Me.Value.Equals(def_Value)
        End Function
        Public Property Color() As Color
            Get
                Return _Color
            End Get
            Set(ByVal value As Color)
                _Color = value
                RaiseEvent PropertyChanged("Color")
            End Set
        End Property
        Public Sub ResetColor()
            Color = def_Color
        End Sub
        Public Function ShouldSerializeColor() As Boolean
            Return Not Me.Color.Equals(def_Color)
        End Function

        ''' <summary>
        ''' Restores the construction values directly and raises one "All" event instead of separate
        ''' Value and Color events.
        ''' </summary>
        Public Sub Reset()
            Me._Value = def_Value
            Me._Color = def_Color
            RaiseEvent PropertyChanged("All")
        End Sub

        ''' <summary>
        ''' Returns False only when both the value and the color match what the constructor set.
        ''' </summary>
        Public Function ShouldSerialize() As Boolean
            If (Me.Value.Equals(def_Value)) AndAlso _
               (Me.Color.Equals(def_Color)) Then
                Return False
            End If
            Return True
        End Function

        Public Overrides Function ToString() As String
            Return "(Threshold)"
        End Function
    End Class
    ''' <summary>
    ''' Shared by Threshold1 and Threshold2, so both expand to the same Value and Color entries.
    ''' </summary>
    Public Class ThresholdTypeConverter
        Inherits TypeConverter

        Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
            Return TypeDescriptor.GetProperties(GetType(Threshold))
        End Function
    End Class

    ''' <summary>
    ''' Settings for the numeric readout under the gauge. A LabelPosition of None makes OnPaint give
    ''' the row's height back to the gauge.
    ''' </summary>
    Public Class GaugeValueLabel
        Private def_Font As Font = New Font("Microsoft Sans Serif", 7, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Private def_Color As Color = Color.White
        Private def_Position As GaugeValuePositions = LEDGauge.GaugeValueLabel.GaugeValuePositions.Center

        ''' <summary>
        ''' The default Font instance doubles as the initial font, so ShouldSerializeFont compares
        ''' against that same object until a new font is assigned.
        ''' </summary>
        Private _Font As Font = def_Font
        Private _Color As Color = def_Color
        Private _Position As GaugeValuePositions = def_Position

        Public Enum GaugeValuePositions
            None
            Left
            Center
            Right
        End Enum

        Public Event PropertyChanged(ByVal PropertyName As String)
        Friend Sub New()

        End Sub
        Public Property Font() As Font
            Get
                Return _Font
            End Get
            Set(ByVal value As Font)
                _Font = value
                RaiseEvent PropertyChanged("Font")
            End Set
        End Property
        Public Sub ResetFont()
            Me._Font = def_Font
        End Sub
        Public Function ShouldSerializeFont() As Boolean
            Return Not Me.Font.Equals(def_Font)
        End Function
        Public Property ForeColor() As Color
            Get
                Return _Color
            End Get
            Set(ByVal value As Color)
                _Color = value
                RaiseEvent PropertyChanged("ForeColor")
            End Set
        End Property
        Public Sub ResetForeColor()
            Me.ForeColor = def_Color
        End Sub
        Public Function ShouldSerializeForeColor() As Boolean
            Return Not Me.ForeColor.Equals(def_Color)
        End Function

        Public Property LabelPosition() As GaugeValuePositions
            Get
                Return _Position
            End Get
            Set(ByVal value As GaugeValuePositions)
                _Position = value
                RaiseEvent PropertyChanged("LabelPosition")
            End Set
        End Property
        Public Sub ResetLabelPosition()
            _Position = def_Position
        End Sub
        Public Function ShouldSerializeLabelPosition() As Boolean
            Return Not _Position.Equals(def_Position)
        End Function

        ''' <summary>
        ''' Restores all three settings at once and raises a single "All", which the gauge answers
        ''' with Invalidate.
        ''' </summary>
        Public Sub Reset()
            Me._Font = def_Font
            Me._Color = def_Color
            Me._Position = def_Position
            RaiseEvent PropertyChanged("All")
        End Sub

        Public Function ShouldSerialize() As Boolean
            If (Me.Font.Equals(def_Font)) AndAlso _
               (Me.ForeColor.Equals(def_Color)) AndAlso _
               (Me.LabelPosition.Equals(def_Position)) Then
                Return False
            End If
            Return True
        End Function

        Public Overrides Function ToString() As String
            Return "(Value Label)"
        End Function
    End Class
    Public Class GaugeValueLabelTypeConverter
        Inherits TypeConverter

        Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
            Return TypeDescriptor.GetProperties(GetType(GaugeValueLabel))
        End Function
    End Class

    ''' <summary>
    ''' Min and Max are neither ordered nor validated; LEDColor divides their difference by the LED
    ''' count to size each band.
    ''' </summary>
    Public Class RangeType
        Private def_Min As Double = 0
        Private def_Max As Double = 100

        Private _Min As Double = def_Min
        Private _Max As Double = def_Max

        Public Event PropertyChanged(ByVal PropertyName As String)
        Friend Sub New()

        End Sub
        Public Property Min() As Double
            Get
                Return _Min
            End Get
            Set(ByVal value As Double)
                _Min = value
                RaiseEvent PropertyChanged("Min")
            End Set
        End Property
        Public Sub ResetMin()
            Me.Min = def_Min
        End Sub
        Public Function ShouldSerializeMin() As Boolean
            Return Not Me.Min.Equals(def_Min)
        End Function

        Public Property Max() As Double
            Get
                Return _Max
            End Get
            Set(ByVal value As Double)
                _Max = value
                RaiseEvent PropertyChanged("Max")
            End Set
        End Property
        Public Sub ResetMax()
            _Max = def_Max
        End Sub
        Public Function ShouldSerializeMax() As Boolean
            Return Not Me.Max.Equals(def_Max)
        End Function

        ''' <summary>
        ''' Restores 0 and 100 together and raises one "All" event.
        ''' </summary>
        Public Sub Reset()
            Me._Min = def_Min
            Me._Max = def_Max
            RaiseEvent PropertyChanged("All")
        End Sub

        Public Function ShouldSerialize() As Boolean
            If (Me.Min.Equals(def_Min)) AndAlso _
               (Me.Max.Equals(def_Max)) Then
                Return False
            End If
            Return True
        End Function
        Public Overrides Function ToString() As String
            Return "(Range)"
        End Function
    End Class
    Public Class RangeTypeConverter
        Inherits TypeConverter

        Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
            Return TypeDescriptor.GetProperties(GetType(RangeType))
        End Function
    End Class

    ''' <summary>
    ''' Count sets how many slots DrawGauge lays out, Gap the pixels between slots, Style the shape
    ''' DrawLED draws, and OnColor and OffColor the lit and unlit colors used below any threshold.
    ''' </summary>
    Public Class LEDType
        Private def_Count As Integer = 10
        Private def_Gap As Integer = 2
        Private def_Style As LEDStyles = LEDStyles.Circular
        Private def_OnColor As Color = Color.Yellow
        Private def_OffColor As Color = Color.LightGray

        Private _Count As Integer = def_Count
        Private _Gap As Integer = def_Gap
        Private _Style As LEDStyles = def_Style
        Private _OnColor As Color = def_OnColor
        Private _OffColor As Color = def_OffColor
        Public Enum LEDStyles
            Square
            Rectangular
            Circular
            Elliptical
        End Enum
        Public Event PropertyChanged(ByVal PropertyName As String)
        Friend Sub New()
        End Sub
        ''' <summary>
        ''' A Count of 0 or less makes DrawGauge's loop run zero times, so no LEDs appear.
        ''' </summary>
        Public Property Count() As Integer
            Get
                Return _Count
            End Get
            Set(ByVal value As Integer)
                _Count = value
                RaiseEvent PropertyChanged("Count")
            End Set
        End Property
        Public Sub ResetCount()
            Me.Count = def_Count
        End Sub
        Public Function ShouldSerializeCount() As Boolean
            Return Not Me.Count.Equals(def_Count)
        End Function

        ''' <summary>
        ''' Subtracted Count - 1 times from the gauge width before the slots are sized, so a wide
        ''' gap with many LEDs makes each LED narrower.
        ''' </summary>
        Public Property Gap() As Integer
            Get
                Return _Gap
            End Get
            Set(ByVal value As Integer)
                _Gap = value
                RaiseEvent PropertyChanged("Gap")
            End Set
        End Property
        Public Sub ResetGap()
            Me._Gap = def_Gap
        End Sub
        Public Function ShouldSerializeGap() As Boolean
            Return Not Me.Gap.Equals(def_Gap)
        End Function

        Public Property Style() As LEDStyles
            Get
                Return _Style
            End Get
            Set(ByVal value As LEDStyles)
                _Style = value
                RaiseEvent PropertyChanged("Style")
            End Set
        End Property
        Public Sub ResetStyle()
            Me.Style = def_Style
        End Sub
        Public Function ShouldSerializeStyle() As Boolean
            Return Not Me.Style.Equals(def_Style)
        End Function

        Public Property OnColor() As Color
            Get
                Return _OnColor
            End Get
            Set(ByVal value As Color)
                _OnColor = value
                RaiseEvent PropertyChanged("OnColor")
            End Set
        End Property
        Public Sub ResetOnColor()
            Me.OnColor = def_OnColor
        End Sub
        Public Function ShouldSerializeOnColor() As Boolean
            Return Not Me.OnColor.Equals(def_OnColor)
        End Function

        Public Property OffColor() As Color
            Get
                Return _OffColor
            End Get
            Set(ByVal value As Color)
                _OffColor = value
                RaiseEvent PropertyChanged("OffColor")
            End Set
        End Property
        Public Sub ResetOffColor()
            Me.OffColor = def_OffColor
        End Sub
        Public Function ShouldSerializeOffColor() As Boolean
            Return Not Me.OffColor.Equals(def_OffColor)
        End Function

        Public Sub Reset()
            Me._Count = Me.def_Count
            Me._Gap = Me.def_Gap
            Me._Style = Me.def_Style
            Me._OnColor = Me.def_OnColor
            Me._OffColor = Me.def_OffColor
            RaiseEvent PropertyChanged("All")
        End Sub

        ''' <summary>
        ''' Returns False only when all five settings equal their defaults; the gauge's
        ''' ShouldSerializeLEDStyle returns this result.
        ''' </summary>
        Public Function ShouldSerialize() As Boolean
            If (Me.Count.Equals(Me.def_Count)) AndAlso _
                   (Me.Gap.Equals(Me.def_Gap)) AndAlso _
                   (Me.Style.Equals(Me.def_Style)) AndAlso _
                   (Me.OnColor.Equals(Me.def_OnColor)) AndAlso _
                   (Me.OffColor.Equals(Me.def_OffColor)) Then
                Return False
            End If
            Return True
        End Function
        Public Overrides Function ToString() As String
            Return "(LED Style)"
        End Function
    End Class
    ''' <summary>
    ''' Lets the property grid expand LEDStyle into its five entries, listing all properties of
    ''' LEDType whatever value is passed in.
    ''' </summary>
    Public Class LEDTypeConverter
        Inherits TypeConverter

        Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
            Return TypeDescriptor.GetProperties(GetType(LEDType))
        End Function
    End Class

    ''' <summary>
    ''' PositionToLeft is the default. None removes the text label and gives both its width and the
    ''' label gap to the gauge.
    ''' </summary>
    Public Enum GaugeLabelPositions
        None
        PositionToLeft
        PositionToRight
    End Enum
End Class
