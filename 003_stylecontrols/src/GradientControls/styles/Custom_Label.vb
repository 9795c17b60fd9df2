' A gradientBase label whose constructor appends a silver-to-white gradient at angle 0, with stops
' 0 and 1, and aligns its text to the near edges.
Namespace GradientControls.styles
Public Class custom_label
    Inherits gradientBase
    Sub New()
        MyBase.new()
        GradientAngle = 0
        GradientColorArray.Add(Color.Silver)
        GradientColorArray.Add(Color.White)
        GradientPositions.Add(0.0F)
        GradientPositions.Add(1.0F)
        TextAlinment_horizantal = StringAlignment.Near
        TextAlinment_vertical = StringAlignment.Near

    End Sub
End Class
End Namespace
