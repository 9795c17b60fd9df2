' Stand-in for the outside digital display control: it draws its Text as digits in DigitColor.
Namespace Owf.Controls
    Public Class DigitalDisplayControl
        Inherits Control

        Private _digitColor As Color = Color.LightGreen

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            Text = "0"
        End Sub

        Public Property DigitColor() As Color
            Get
                Return _digitColor
            End Get
            Set(ByVal value As Color)
                _digitColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using digitFont As New Font(FontFamily.GenericMonospace, Math.Max(1, Height * 0.6F), FontStyle.Bold, GraphicsUnit.Pixel),
                  digitBrush As New SolidBrush(_digitColor),
                  format As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                e.Graphics.DrawString(Text, digitFont, digitBrush, ClientRectangle, format)
            End Using
        End Sub
    End Class
End Namespace
