' Paints a control with a linear gradient background, its text drawn on top, and a border band
' around the edge. The Gradient properties read and write through one style object. The border
' comes either from a second style or from a solid BorderColor, depending on
' UseGradientBorderStyle. Most property setters, resizing and text changes call Refresh, which
' repaints through OnPaint.
Imports System.ComponentModel
Imports style_controls.GradientControls.styles
Namespace GradientControls
<Description("The base class for all gradient controls can be styled to mimck other controls.")> _
Public Class gradientBase
    Inherits Control

#Region "Vars"
    ''' <summary>
    ''' Width in pixels of the border band. OnPaint insets the inner rectangle by this on every
    ''' side: a 100x40 control with size 3 gives an inner rectangle at (3,3), 94x34.
    ''' </summary>
    Private border_size As Integer
    Private border_color As Color
    ''' <summary>
    ''' _gradientStyle holds the fill gradient. The Gradient properties read and write through it, so replacing
    ''' GradientStyle swaps all of them together.
    ''' </summary>
    Private _gradientStyle As New style_controls.GradientControls.styles.style
    ''' <summary>
    ''' Read only when UseGradientBorderStyle is true. Its brush is built over the paint clip
    ''' rectangle.
    ''' </summary>
    Private _borderStyle As New style_controls.GradientControls.styles.style
    ''' <summary>
    ''' Starts False, so the border is filled with BorderColor.
    ''' </summary>
    Private _UseGradientBorderStyle As Boolean = False
    Private _textAlignmentHorizontal As StringAlignment
    Private _textAlignmentVertical As StringAlignment
#End Region
#Region "Properties"
    <RefreshProperties(RefreshProperties.All), Browsable(False)> Public Property GradientStyle() As style_controls.GradientControls.styles.style
        Get
            Return _gradientStyle
        End Get
        Set(ByVal value As style_controls.GradientControls.styles.style)
            _gradientStyle = value
            ' Refresh repaints at once, so a new style shows without waiting for the next paint.
            Refresh()
        End Set
    End Property

    Public Property borderStyle() As style_controls.GradientControls.styles.style

        Get
            Return _borderStyle
        End Get
        Set(ByVal value As style_controls.GradientControls.styles.style)
            _borderStyle = value
            Refresh()
        End Set
    End Property

    Public Property UseGradientBorderStyle() As Boolean
        Get
            Return _UseGradientBorderStyle
        End Get
        Set(ByVal value As Boolean)
            ' The setter does not call Refresh, so the change appears at the next repaint, such as
            ' a resize, a text change or another property being set.
            _UseGradientBorderStyle = value
        End Set
    End Property
    <Category("Appearance"), Description("The array of positions as a decimal, E.G. 0.75, that corresponds to the gradient color of the same index in the multicolor gradient."), MergableProperty(True)> Public Property GradientPositions() As List(Of Single)
        Get
            Return _gradientStyle.GradientPositions
        End Get
        Set(ByVal value As List(Of Single))
            _gradientStyle.GradientPositions = value
            Refresh()
        End Set
    End Property
    <Category("Appearance"), Description("A generic list of colors that make up the multicolor gradient."), MergableProperty(True)> Public Property GradientColorArray() As List(Of Color)
        Get
            Return _gradientStyle.GradientColorArray
        End Get
        Set(ByVal value As List(Of Color))
            _gradientStyle.GradientColorArray = value
            Refresh()
        End Set
    End Property
    <Category("Appearance"), Description("The angle to rotate the gradient."), DefaultValue(90), MergableProperty(True)> Public Property GradientAngle() As Integer
        Get
            Return _gradientStyle.GradientAngle
        End Get
        Set(ByVal value As Integer)
            _gradientStyle.GradientAngle = value
            Refresh()
        End Set
    End Property
    <Category("Appearance"), Description("The size of the controls border.")> Public Property BorderSize() As Integer
        Get
            Return border_size
        End Get
        Set(ByVal value As Integer)
            border_size = value
            Refresh()
        End Set
    End Property
    <Category("Appearance"), Description("The color of the controls border.")> Public Property BorderColor() As Color
        Get
            Return border_color
        End Get
        Set(ByVal value As Color)
            border_color = value
            Refresh()
        End Set
    End Property
    <Category("Appearance"), Description("The distance of the text from the left.")> Public Property TextAlinment_horizantal() As System.Drawing.StringAlignment
        Get
            Return _textAlignmentHorizontal
        End Get
        Set(ByVal value As System.Drawing.StringAlignment)
            _textAlignmentHorizontal = value
            Refresh()
        End Set
    End Property
    <Category("Appearance"), Description("The distance of the text from the top.")> Public Property TextAlinment_vertical() As System.Drawing.StringAlignment
        Get
            Return _textAlignmentVertical
        End Get
        Set(ByVal value As System.Drawing.StringAlignment)
            _textAlignmentVertical = value
            Refresh()
        End Set
    End Property

#End Region
#Region "Events"
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim r As New Rectangle(0, 0, Me.Width, Me.Height)

        ' This keeps the gradient brush from being built on a zero-width rectangle. Only the width
        ' is checked, but both sides are set to 1.
        If Me.Width < 1 Then
            r.Width = 1
            r.Height = 1
        End If
        Dim cb As New Drawing2D.ColorBlend
        Dim r1 As New Rectangle(Me.BorderSize, Me.BorderSize, Me.Width - (Me.BorderSize * 2), Me.Height - (Me.BorderSize * 2))
        Dim sf As New StringFormat
        sf.LineAlignment = TextAlinment_vertical
        sf.Alignment = TextAlinment_horizantal
        Dim g As Graphics = e.Graphics
        ' Both ends of the brush start as BackColor, so without a usable color blend the fill is
        ' plain BackColor at the style's angle.
        Dim lgbrush As New Drawing2D.LinearGradientBrush(r, BackColor, BackColor, _gradientStyle.GradientAngle)
        Dim font_color As New SolidBrush(Me.ForeColor)
        Try
            ' A blend needs at least two colors and two positions. With fewer, the interpolation
            ' step is skipped. If the lists do not form a valid blend, setting InterpolationColors
            ' throws, and the empty Catch skips the rest of the painting.
            If _gradientStyle.GradientColorArray.Count >= 2 And _gradientStyle.GradientPositions.Count >= 2 Then
                cb.Colors = _gradientStyle.GradientColorArray.ToArray
                cb.Positions = _gradientStyle.GradientPositions.ToArray
                lgbrush.InterpolationColors = cb
            End If
            g.FillRectangle(lgbrush, r)
            g.DrawString(Me.Text, Me.Font, font_color, r, sf)
            ' This removes the inner rectangle from the clip after the background and text are
            ' drawn. The fills below then cover only the BorderSize ring. Doing this before the
            ' first fill would leave the interior unpainted.
            g.ExcludeClip(r1)
            If UseGradientBorderStyle Then
                ' The border gradient spans e.ClipRectangle. After a full Refresh this is the
                ' whole control, but a partial repaint stretches the gradient over the smaller
                ' region.
                Using border_brush As Brush = borderStyle.ToLinearGradientBrush(e.ClipRectangle)
                    g.FillRectangle(border_brush, e.ClipRectangle)
                End Using
            Else
                Using border_brush As New SolidBrush(BorderColor)
                    g.FillRectangle(border_brush, e.ClipRectangle)
                End Using
            End If

        Catch ex As Exception
        End Try
        ' These objects are released after the Try block, so they are freed even when drawing
        ' throws and the exception is swallowed.
        lgbrush.Dispose()
        font_color.Dispose()
        sf.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' The gradient and inner rectangles come from the current size, so every resize repaints.
    ''' </summary>
    Private Sub gradientBase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Refresh()
    End Sub

    ''' <summary>
    ''' The text is drawn in OnPaint, so a text change needs a repaint to show.
    ''' </summary>
    Private Sub gradientBase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Refresh()
    End Sub
End Class
End Namespace
