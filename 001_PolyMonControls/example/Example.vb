Imports PolyMonControls

''' <summary>
''' A short tour of the controls: a gradient panel that takes dropped controls, a LED gauge whose
''' value a timer steps, a rotated label, and a button that moves by its glyph and sizes by its
''' handles on the form, as on a design surface.
''' </summary>
Module Example
    Sub Main()
        Dim form As New Form With {.Text = "PolyMonControls example", .ClientSize = New Size(640, 400)}
        Dim panel As New GradientPanel With {.Name = "panel", .AllowDrop = True, .Location = New Point(20, 20), .Size = New Size(280, 140)}
        panel.Border.Width = 3
        panel.Border.Radius = 12
        Dim gauge As New LEDGauge With {.Name = "gauge", .Text = "Load", .Location = New Point(20, 190), .Value = 0}
        Dim label As New RotatedLabel With {.Name = "label", .Text = "Rotated label", .Location = New Point(580, 20),
                                            .LabelOrientation = RotatedLabel.LabelOrientations.Angle270}
        Dim button As New Button With {.Name = "button", .Text = "Drag the glyph", .Location = New Point(360, 280), .Size = New Size(130, 40)}
        form.Controls.AddRange(New Control() {panel, gauge, label, button})

        Dim mover As New MoveControl(form)
        Dim sizer As New SizeControl(form)
        AddHandler form.Shown, Sub()
                                   mover.BoundControl = button
                                   sizer.BoundControl = button
                               End Sub
        Dim ticker As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler ticker.Tick, Sub() gauge.Value = (gauge.Value + 5) Mod 105
        Application.Run(form)
    End Sub
End Module
