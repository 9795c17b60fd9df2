' A button on gradientBase that changes its GradientStyle to a preset style as the mouse enters,
' presses, releases and leaves it. Each mouse handler checks DoAnimate before it assigns one of
' PredefinedStyles.ButtonNormal, ButtonEnter or buttonPressed. The constructor starts the button
' in ButtonNormal with a fixed size, white text, centred alignment and a silver border.
Imports System.ComponentModel

Namespace GradientControls.styles
Public Class CustomButton
    Inherits gradientBase
    ''' <summary>
    ''' Every handler reads this through DoAnimate. Turning it off stops further style changes but
    ''' keeps whichever style was applied last.
    ''' </summary>
    Private animate As Boolean = True

    <Description("If true the button will animate using preset values.")> _
    <Category("Appearance")> _
     Property DoAnimate As Boolean
        Get
            Return animate
        End Get
        Set(value As Boolean)
            animate = value
        End Set
    End Property


    Private Sub CustomButton_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If DoAnimate = True Then
            GradientStyle = PredefinedStyles.buttonPressed
        End If
    End Sub

    Private Sub CustomButton_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        If DoAnimate = True Then
            GradientStyle = PredefinedStyles.ButtonEnter
        End If
    End Sub

    Private Sub CustomButton_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover
        If DoAnimate = True Then
            GradientStyle = PredefinedStyles.ButtonEnter
        End If
    End Sub

    Private Sub CustomButton_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        If DoAnimate = True Then
            GradientStyle = PredefinedStyles.ButtonNormal
        End If
    End Sub

    ''' <summary>
    ''' Release goes back to ButtonEnter, not ButtonNormal. Only MouseLeave brings back
    ''' ButtonNormal.
    ''' </summary>
    Private Sub CustomButton_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If DoAnimate = True Then
            GradientStyle = PredefinedStyles.ButtonEnter
        End If
    End Sub
    Sub New()
        ' The base constructor runs first, so the values set below replace whatever gradientBase
        ' set for those same properties.
        MyBase.new()
        GradientStyle = PredefinedStyles.ButtonNormal


        ForeColor = Color.White
        Size = New Size(84, 32)
        TextAlinment_horizantal = StringAlignment.Center
        TextAlinment_vertical = StringAlignment.Center
        BorderColor = Color.Silver
        BorderSize = 2



    End Sub
End Class
End Namespace
