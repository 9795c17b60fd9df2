Imports System.ComponentModel

Namespace Timers
    <Description("Shrinks the desired control to a certain size")>
    Public Class ShrinkTimer
        Inherits Timer

        Sub New()
            MyBase.New()
        End Sub

        <Description("The control to shrink")>
        Public Property TargetControl As Control
            Get
                Return target
            End Get
            Set(value As Control)
                target = value
            End Set
        End Property

        <Description("The desired end height in pixels")>
        Public Property MinimumHeight As Integer
            Get
                Return shrinkheight
            End Get
            Set(value As Integer)
                shrinkheight = value
            End Set
        End Property

        <Description("The desired end width in pixels")>
        Public Property MinimumWidth As Integer
            Get
                Return shrinkwidth
            End Get
            Set(value As Integer)
                shrinkwidth = value
            End Set
        End Property

        ''' <summary>
        ''' Each tick takes 2 pixels off width and height and moves Left and Top 1 pixel, keeping
        ''' the centre fixed. A step is taken only while it stays within the minimum: width 100
        ''' with MinimumWidth 50 ends at 50 after 25 ticks. The timer is never stopped here, and
        ''' TargetControl must be set before it ticks.
        ''' </summary>
        Private Sub shrinkTimer_Tick(sender As Object, e As EventArgs) Handles MyBase.Tick
            If TargetControl.Width - 2 >= MinimumWidth Then
                TargetControl.Width -= 2
                TargetControl.Left += 1

            End If
            If TargetControl.Height - 2 >= MinimumHeight Then
                TargetControl.Height -= 2
                TargetControl.Top += 1
            End If
        End Sub
        Private shrinkheight As Integer
        Private shrinkwidth As Integer
        Private target As Control

    End Class
End Namespace
