Imports style_controls.GradientControls.styles
Imports style_controls.Imaging
Imports style_controls.Timers
Imports style_controls.controls
Imports style_controls.controls.templates

''' <summary>
''' A short tour of the controls: a gradient label, scrolling text, the colour picker and the web
''' browser template, and three gradient buttons that flip, grow and shrink a target label.
''' </summary>
Module Example
    ''' <summary>
    ''' Each button only switches which timer drives the target label. Flip turns both size timers
    ''' off before it starts, and Grow and Shrink each turn the other one off, so two of them never
    ''' change the label's bounds at once.
    ''' </summary>
    Sub Main()
        Dim form As New Form With {.Text = "stylecontrols example", .ClientSize = New Size(800, 460)}
        Dim target As New custom_label With {.Text = "Target", .Location = New Point(130, 80), .Size = New Size(120, 40),
                                            .BorderSize = 1, .BorderColor = Color.Gray}
        Dim scroller As New scrolling_text With {.Initial_Text = "Scrolling text, one character a tick", .Interval = 150,
                                                 .Location = New Point(20, 20), .Size = New Size(360, 30)}
        Dim picker As New ColorPicker With {.Location = New Point(20, 220)}
        Dim browser As New FullWebBrowser With {.Location = New Point(440, 20), .Size = New Size(340, 420)}
        form.Controls.AddRange(New Control() {target, scroller, picker, browser})

        ' The flip timer starts enabled with no target; the Flip action gives it the target and
        ' starts a width flip.
        Dim flip As New FlipTimer With {.Interval = 20, .Enabled = True}
        ' The maximum, 200 by 80, and the minimum, 120 by 40, bracket the label's starting size of
        ' 120 by 40, so Shrink returns it to where it began.
        Dim grow As New GrowTimer With {.Interval = 20, .TargetControl = target, .MaxWidth = 200, .MaxHeight = 80}
        Dim shrink As New ShrinkTimer With {.Interval = 20, .TargetControl = target, .MinimumWidth = 120, .MinimumHeight = 40}
        Dim actions As New Dictionary(Of String, Action) From {
            {"Flip", Sub()
                         grow.Enabled = False
                         shrink.Enabled = False
                         flip.TargetControl = target
                         flip.Flip_Width = True
                     End Sub},
            {"Grow", Sub()
                         shrink.Enabled = False
                         grow.Enabled = True
                     End Sub},
            {"Shrink", Sub()
                           grow.Enabled = False
                           shrink.Enabled = True
                       End Sub}}
        Dim x As Integer = 20
        For Each pair In actions
            Dim act As Action = pair.Value
            ' The buttons go in a row at y = 170, with x rising by 100 for each one.
            Dim button As New CustomButton With {.Text = pair.Key, .Location = New Point(x, 170)}
            AddHandler button.Click, Sub() act()
            form.Controls.Add(button)
            x += 100
        Next
        ' Scrolling starts only once its text and interval are set.
        scroller.Run = True
        Application.Run(form)
    End Sub
End Module
