' Stand-in for the outside bar gauge control. It fills Value out of MaxValue with a gradient from
' GradientColor1 to GradientColor2, plain or in segments, with its overlay text and a 3D border.
Namespace ProGauge
    Public Class ProBarGauge
        Inherits UserControl

        Public Enum GradientModeEnum
            MergeToLeft
        End Enum

        ''' <summary>
        ''' The preset the gauge's colours came from. The stand-in keeps it and draws the colours
        ''' that GradientColor1 and GradientColor2 hold.
        ''' </summary>
        Public Enum GradientPresetEnum
            Red
        End Enum

        Public Enum OverlayStyleEnum
            ShowBorder
        End Enum

        Public Enum TextAlignEnum
            MiddleCenter
        End Enum

        Private _value As Integer

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property MaxValue As Integer = 100
        Public Property GradientColor1 As Color = Color.White
        Public Property GradientColor2 As Color = Color.Black
        Public Property GradientMode As GradientModeEnum
        Public Property GradientPreset As GradientPresetEnum
        Public Property OverlayStyle As OverlayStyleEnum
        Public Property OverLayText As String = String.Empty
        Public Property TextAlign As TextAlignEnum
        Public Property RoundCorners As Boolean
        Public Property Segmented As Boolean
        Public Property SegmentGap As Integer = 1
        Public Property SegmentSize As Integer = 6
        Public Property BorderSides As Border3DSide = Border3DSide.All
        Public Shadows Property BorderStyle As Border3DStyle = Border3DStyle.Flat

        Public Property Value() As Integer
            Get
                Return _value
            End Get
            Set(ByVal value As Integer)
                _value = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            ' Mono's flat 3D border fills what it frames, so the border is drawn first.
            ControlPaint.DrawBorder3D(g, ClientRectangle, BorderStyle, BorderSides)
            Dim inner As Rectangle = ClientRectangle
            inner.Inflate(-2, -2)
            If inner.Width < 1 OrElse inner.Height < 1 Then Return
            Dim fillWidth As Integer = If(MaxValue > 0, CInt(inner.Width * Math.Min(1.0, Math.Max(0.0, Value / MaxValue))), 0)
            If fillWidth > 0 Then
                ' MergeToLeft: GradientColor2 at the left merges into GradientColor1 at the right.
                Using fillBrush As New LinearGradientBrush(inner, GradientColor2, GradientColor1, LinearGradientMode.Horizontal)
                    Dim fill As New Rectangle(inner.X, inner.Y, fillWidth, inner.Height)
                    If Segmented AndAlso SegmentSize > 0 Then
                        For x As Integer = fill.Left To fill.Right - 1 Step SegmentSize + SegmentGap
                            g.FillRectangle(fillBrush, x, fill.Y, Math.Min(SegmentSize, fill.Right - x), fill.Height)
                        Next
                    ElseIf RoundCorners Then
                        Using path As New GraphicsPath()
                            Dim d As Integer = Math.Max(2, Math.Min(fill.Width, fill.Height) \ 2)
                            path.AddArc(fill.X, fill.Y, d, d, 180, 90)
                            path.AddArc(fill.Right - d, fill.Y, d, d, 270, 90)
                            path.AddArc(fill.Right - d, fill.Bottom - d, d, d, 0, 90)
                            path.AddArc(fill.X, fill.Bottom - d, d, d, 90, 90)
                            g.FillPath(fillBrush, path)
                        End Using
                    Else
                        g.FillRectangle(fillBrush, fill)
                    End If
                    If OverlayStyle = OverlayStyleEnum.ShowBorder Then
                        g.DrawRectangle(Pens.DimGray, fill.X, fill.Y, fill.Width - 1, fill.Height - 1)
                    End If
                End Using
            End If
            If Not String.IsNullOrEmpty(OverLayText) Then
                Using textBrush As New SolidBrush(ForeColor),
                      centred As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    g.DrawString(OverLayText, Font, textBrush, inner, centred)
                End Using
            End If
        End Sub
    End Class
End Namespace
