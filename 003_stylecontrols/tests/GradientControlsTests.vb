Imports Xunit
Imports style_controls.GradientControls
Imports style_controls.GradientControls.styles

Public Class GradientControlsTests

    <Fact>
    Public Sub CustomLabelPaintsItsGradientTextAndBorder()
        ' Far alignment puts the text at the right of the label, so its left edge is past x = 70.
        ' It stays near the top.
        Dim label As New custom_label With {.Size = New Size(120, 40), .Text = "Hi", .ForeColor = Color.Black,
                                           .Font = New Font(FontFamily.GenericSansSerif, 14), .BorderSize = 3, .BorderColor = Color.Red,
                                           .TextAlinment_horizantal = StringAlignment.Far}
        Dim bmp As Bitmap = Render(label)
        ' The default fill is darker at the left, with red around 200, than at the right, with red
        ' around 245.
        Assert.InRange(CInt(bmp.GetPixel(10, 30).R), 185, 215)
        Assert.InRange(CInt(bmp.GetPixel(110, 30).R), 235, 255)
        Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(1, 20).ToArgb)
        Dim text As Rectangle = BoundsOf(bmp, Color.Black)
        Assert.True(text.Left > 70 AndAlso text.Top < 15, text.ToString())

        label.UseGradientBorderStyle = True
        label.borderStyle = PredefinedStyles.BaseStyle
        bmp = Render(label)
        ' With BaseStyle as the gradient border, the border is dark at the top left and light at
        ' the bottom left, so it shades from top to bottom.
        Assert.True(bmp.GetPixel(1, 1).R < 60 AndAlso bmp.GetPixel(1, 38).R > 190)
    End Sub

    <Fact>
    Public Sub CustomButtonSwitchesStylesWithTheMouse()
        Dim button As New CustomButton()
        ' Assert.Same shows that the button uses the shared predefined style objects, not copies
        ' of them.
        Assert.Same(PredefinedStyles.ButtonNormal, button.GradientStyle)
        Raise(button, "OnMouseEnter", EventArgs.Empty)
        Assert.Same(PredefinedStyles.ButtonEnter, button.GradientStyle)
        Raise(button, "OnMouseDown", LeftButton(Point.Empty))
        Assert.Same(PredefinedStyles.buttonPressed, button.GradientStyle)
        Raise(button, "OnMouseUp", LeftButton(Point.Empty))
        ' Releasing the mouse goes back to the hover style, not the normal one, because the
        ' pointer is still over the button.
        Assert.Same(PredefinedStyles.ButtonEnter, button.GradientStyle)
        Raise(button, "OnMouseLeave", EventArgs.Empty)
        Assert.Same(PredefinedStyles.ButtonNormal, button.GradientStyle)

        button.DoAnimate = False
        Raise(button, "OnMouseEnter", EventArgs.Empty)
        ' With DoAnimate off, entering the button no longer changes its style.
        Assert.Same(PredefinedStyles.ButtonNormal, button.GradientStyle)
    End Sub

    <Fact>
    Public Sub StyleGivesItsBlendAndBrush()
        ' ToColorBlend and the brush's InterpolationColors give back the colours and positions in
        ' the order they were given.
        Dim s As New style(New List(Of Color) From {Color.Red, Color.Blue}, New List(Of Single) From {0, 1}, 0)
        Dim blend As Drawing2D.ColorBlend = s.ToColorBlend()
        Assert.Equal({Color.Red, Color.Blue}, blend.Colors)
        Assert.Equal({0.0F, 1.0F}, blend.Positions)
        Using brush As Drawing2D.LinearGradientBrush = s.ToLinearGradientBrush(New Rectangle(0, 0, 10, 10))
            Assert.Equal({Color.Red.ToArgb, Color.Blue.ToArgb}, brush.InterpolationColors.Colors.Select(Function(c) c.ToArgb).ToArray())
        End Using
        Assert.Equal({Color.Gray, Color.Black}, PredefinedStyles.ButtonNormal.GradientColorArray.ToArray())
        Assert.Equal(270, PredefinedStyles.buttonPressed.GradientAngle)
    End Sub

    <Fact>
    Public Sub StyleKeepsItsRules()
        Dim s As New style(New List(Of Color) From {Color.Red, Color.Blue}, New List(Of Single) From {0, 1})
        ' A position above 1, and Nothing for either list, are refused, and the earlier lists
        ' stay.
        s.GradientPositions = New List(Of Single) From {0, 1.5F}
        s.GradientColorArray = Nothing
        s.GradientPositions = Nothing
        Assert.Equal({0.0F, 1.0F}, s.GradientPositions.ToArray())
        Assert.Equal(2, s.GradientColorArray.Count)
        s.GradientAngle = 359
        Assert.Equal(359, s.GradientAngle)
        s.GradientAngle = 360
        ' Angles from 0 to 359 are kept. Any other angle is not ignored: it sets the angle to 90,
        ' even straight after 359.
        Assert.Equal(90, s.GradientAngle)
        s.GradientAngle = -1
        Assert.Equal(90, s.GradientAngle)
    End Sub
End Class
