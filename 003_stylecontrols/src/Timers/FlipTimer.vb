' A Timer that makes a control look as if it flips. Each tick shrinks its width and/or height by
' one pixel down to zero, then grows it back. Left or Top shifts by half a pixel per tick so the
' middle stays put. TargetControl must be set before the timer runs, because the setter records
' the size the flip returns to. Flip_Width and Flip_Height start each axis, and the tick handler
' clears them when that axis ends.
Imports System.ComponentModel

Namespace Timers
<Description("This timer will appear to flip a control")> Public Class FlipTimer
    Inherits Timer

    Private target As Control
    Private flipheight As Boolean
    Private flipwidth As Boolean

    Private originalHeight As Integer
    Private originalWidth As Integer
    ''' <summary>
    ''' This is 1 while shrinking and -1 while growing. It resets to 1 when an axis finishes, so the
    ''' next flip starts by shrinking.
    ''' </summary>
    Private heightDirection As Integer = 1
    Private widthDirection As Integer = 1
    ''' <summary>
    ''' These add up half pixels. Since the control moves in whole pixels, every second tick moves
    ''' Left or Top by 1, which balances the one-pixel size change per tick.
    ''' </summary>
    Private leftShift, topShift As Double

    <Description("The control to be fliped")> Public Property TargetControl() As Control
        Get
            Return target
        End Get
        Set(value As Control)
            target = value
            ' This reads the new control's size at once, so assigning Nothing throws. If the
            ' control is resized later, set the property again so the flip returns to the new
            ' size.
            originalWidth = target.Width
            originalHeight = target.Height
        End Set
    End Property
    <Description("If true the height will be fliped NOTE: when finished the value will become false")> Public Property Flip_Height() As Boolean
        Get
            Return flipheight
        End Get
        Set(value As Boolean)
            flipheight = value
        End Set
    End Property
    <Description("If true the width will be fliped NOTE: when finished the value will become false")> Public Property Flip_Width() As Boolean
        Get
            Return flipwidth
        End Get
        Set(value As Boolean)
            flipwidth = value
        End Set
    End Property
    ''' <summary>
    ''' Both axes advance independently in the same tick. Once both flags are false the handler does
    ''' nothing, but the timer keeps ticking.
    ''' </summary>
    Private Sub flipTick(sender As Object, e As EventArgs) Handles MyClass.Tick

        If Flip_Width = True Then
            If widthDirection = 1 Then
                TargetControl.Width -= 1
                leftShift += 0.5
                If leftShift = 1 Then
                    TargetControl.Left += leftShift
                    leftShift = 0
                End If
            End If
            ' The grow phase goes one pixel past the original size. The tick that sees original+1
            ' undoes that pixel and resets direction and shift. For width 2 the sequence is 1, 0,
            ' 1, 2, 3, then 2 on the sixth tick, with Left back where it began.
            If originalWidth + 1 = TargetControl.Width Then
                flipwidth = False
                TargetControl.Width -= 1
                widthDirection = 1
                leftShift = 0
            End If
            If widthDirection = -1 Then
                TargetControl.Width += 1
                leftShift += -0.5
                If leftShift = -1 Then
                    TargetControl.Left += leftShift
                    leftShift = 0
                End If
            End If
            ' This is checked after the shrink step, so the tick that reaches 0 also reverses the
            ' direction, and growth begins on the next tick.
            If TargetControl.Width = 0 Then
                widthDirection = -1
            End If
        End If


        If Flip_Height = True Then
            If heightDirection = 1 Then
                TargetControl.Height += -1
                topShift += 0.5
                If topShift = 1 Then
                    TargetControl.Top += topShift
                    topShift = 0
                End If

            End If

            ' The height uses the same overshoot-and-undo ending as the width, applied to Height
            ' and Top.
            If originalHeight + 1 = TargetControl.Height Then
                flipheight = False
                TargetControl.Height -= 1
                heightDirection = 1
                topShift = 0
            End If
            If heightDirection = -1 Then
                TargetControl.Height += 1
                topShift += -0.5
                If topShift = -1 Then
                    TargetControl.Top += topShift
                    topShift = 0
                End If

            End If
            If TargetControl.Height = 0 Then
                heightDirection = -1
            End If
        End If

    End Sub

End Class
End Namespace
