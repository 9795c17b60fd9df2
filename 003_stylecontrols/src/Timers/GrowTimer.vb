Imports System.ComponentModel
Namespace Timers
''' <summary>
''' This timer never stops itself and keeps ticking after reaching the size until disabled.
''' TargetControl must be set before it is enabled.
''' </summary>
<Description("This timer expands a control when enabaled")> Public Class GrowTimer
    Inherits Timer
    Private target As Control
    Private growheight As Integer
    Private growwidth As Integer



    <Description("The the control to be expanded")> Public Property TargetControl() As Control
        Get
            Return target
        End Get
        Set(ByVal value As Control)
            target = value
        End Set
    End Property

    <Description("The desired end height in pixels")> Public Property MaxHeight() As Integer
        Get
            Return growheight
        End Get
        Set(ByVal value As Integer)
            growheight = value

        End Set
    End Property
    <Description("The desired end width in pixels")> Public Property MaxWidth() As Integer
        Get
            Return growwidth
        End Get
        Set(ByVal value As Integer)
            growwidth = value
        End Set
    End Property

    Private Sub growTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Tick
        ' Adds 2 pixels and shifts 1 back, so the control grows evenly on both sides. A step is
        ' taken only while it stays within the target: width 90 with MaxWidth 100 ends at 100.
        If TargetControl.Width + 2 <= MaxWidth Then
            TargetControl.Width += 2
            TargetControl.Left -= 1
        End If
        If TargetControl.Height + 2 <= MaxHeight Then
            TargetControl.Height += 2
            TargetControl.Top -= 1
        End If
    End Sub
End Class
End Namespace
