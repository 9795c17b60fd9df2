' A Timer subclass with helpers meant to be called once per animation step: they grow a control,
' shift a colour, or cycle background images. heightC and widthC add up half of each size change.
' When centring is asked for, they move the control back by that sum so it grows around its
' middle. imageIndex keeps the next image position between calls.
Namespace Timers


Public Class CustomAnimation
    Inherits Timer
    Private heightC, widthC, imageIndex As Integer

    Sub New()
        heightC = 0
        widthC = 0
        imageIndex = 0
    End Sub

    Sub HeightAnimator(ByVal control As Control, ByVal changeBY As Integer, ByVal changeCenter As Boolean)
        heightC += changeBY \ 2

        control.Height += changeBY

        If changeCenter = True Then
            ' With changeBY 4 the sum is 2 and 2 <= 2, so Top moves up 2 at once. With changeBY 3
            ' the integer halves add 1 and then 2, so Top moves only on the second call. With
            ' changeBY 1 the half is 0, so Top never moves.
            If changeBY / 2 <= heightC Then
                control.Top -= heightC
                heightC = 0
            End If
        End If
    End Sub
    Sub WidthAnimator(ByVal control As Control, ByVal changeBY As Integer, ByVal changeCenter As Boolean)
        widthC += changeBY \ 2
        control.Width += changeBY

        If changeCenter = True Then
            If changeBY / 2 <= widthC Then
                control.Left -= widthC
                widthC = 0
            End If
        End If



    End Sub
    ''' <summary>
    ''' Each channel changes only if its result stays within 0 to 255; otherwise it is left as it
    ''' was. R 250 with changeR 10 stays 250. The result is written back through ByRef and is always
    ''' opaque.
    ''' </summary>
    Sub color(ByVal changeR As Integer, ByVal changeG As Integer, ByVal changeB As Integer, ByRef ControlColor As Color)

        If ControlColor.R + changeR < 256 And ControlColor.R + changeR >= 0 Then
            ControlColor = Drawing.Color.FromArgb(ControlColor.R + changeR, ControlColor.G, ControlColor.B)
        End If
        If ControlColor.B + changeB <= 255 And ControlColor.B + changeB >= 0 Then
            ControlColor = Drawing.Color.FromArgb(ControlColor.R, ControlColor.G, ControlColor.B + changeB)
        End If
        If ControlColor.G + changeG <= 255 And ControlColor.G + changeG >= 0 Then
            ControlColor = Drawing.Color.FromArgb(ControlColor.R, ControlColor.G + changeG, ControlColor.B)
        End If
    End Sub
    Sub image_animator(ByVal control As Control, ByVal imagelist As ImageList)
        If imageIndex < imagelist.Images.Count Then
            control.BackgroundImage = imagelist.Images(imageIndex)
            imageIndex += 1
        Else
            imageIndex = 0
        End If

    End Sub

End Class
End Namespace
