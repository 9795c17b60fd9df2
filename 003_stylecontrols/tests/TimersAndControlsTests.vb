Imports Xunit
Imports style_controls.Timers
Imports style_controls.controls
Imports style_controls.controls.templates

Public Class TimersAndControlsTests

    ''' <summary>
    ''' Ticks are raised directly, so no timer has to run and no message loop is needed.
    ''' </summary>
    Private Shared Sub Tick(ByVal timer As Timer, ByVal times As Integer)
        For i As Integer = 1 To times
            Raise(timer, "OnTick", EventArgs.Empty)
        Next
    End Sub

    <Fact>
    Public Sub CustomAnimationStepsSizeColourAndImage()
        Dim animation As New CustomAnimation()
        Dim panel As New Panel With {.Bounds = New Rectangle(100, 100, 40, 20)}
        animation.HeightAnimator(panel, 10, True)
        animation.WidthAnimator(panel, 6, True)
        ' Height grows by 10 and stays centred, so the top goes from 100 to 95. Width grows by 6
        ' and also stays centred, so the left goes from 100 to 97.
        Assert.Equal(New Rectangle(97, 95, 46, 30), panel.Bounds)
        animation.WidthAnimator(panel, 4, False)
        ' With False the width grows by 4 but the left edge stays at 97.
        Assert.Equal(New Rectangle(97, 95, 50, 30), panel.Bounds)

        Dim shade As Color = Color.FromArgb(100, 100, 100)
        animation.color(10, -20, 200, shade)
        ' Color is a structure, so shade changes only because the method takes it ByRef. Red rises
        ' by 10, green falls by 20, and blue stays at 100.
        Assert.Equal(Color.FromArgb(110, 80, 100).ToArgb, shade.ToArgb)

        Dim images As New ImageList()
        For Each fill As Color In {Color.Red, Color.Blue}
            Dim frame As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(frame)
                g.Clear(fill)
            End Using
            images.Images.Add(frame)
        Next
        Dim shownColours As New List(Of Integer)
        For i As Integer = 1 To 4
            ' The frames come in the order red, blue, blue, red. The extra blue is the rewind call
            ' that the existing comment describes.
            animation.image_animator(panel, images)
            shownColours.Add(DirectCast(panel.BackgroundImage, Bitmap).GetPixel(8, 8).ToArgb)
        Next
        ' The call after the last image only rewinds, so the last image stays for that call.
        Assert.Equal({Color.Red.ToArgb, Color.Blue.ToArgb, Color.Blue.ToArgb, Color.Red.ToArgb}, shownColours.ToArray())
    End Sub

    <Fact>
    Public Sub FlipTimerFlipsThereAndBackInPlace()
        Dim panel As New Panel With {.Bounds = New Rectangle(100, 50, 4, 6)}
        Dim flip As New FlipTimer With {.TargetControl = panel}
        For round As Integer = 1 To 2
            flip.Flip_Width = True
            flip.Flip_Height = True
            Dim ticks As Integer = 0
            ' The 100 tick cap stops the loop if a flag never clears.
            Do While (flip.Flip_Width OrElse flip.Flip_Height) AndAlso ticks < 100
                Tick(flip, 1)
                ticks += 1
                ' After three ticks the width has gone from 4 to 1 and the height from 6 to 3,
                ' with the left and top each moved in by 1.
                If ticks = 3 Then Assert.Equal(New Rectangle(101, 51, 1, 3), panel.Bounds)
            Loop
            ' A full flip ends at the starting bounds, and the second round shows that a flip can
            ' be run again.
            Assert.Equal(New Rectangle(100, 50, 4, 6), panel.Bounds)
        Next
    End Sub

    <Fact>
    Public Sub GrowAndShrinkTimersStopAtTheirSizes()
        Dim panel As New Panel With {.Bounds = New Rectangle(100, 100, 90, 40)}
        Dim grow As New GrowTimer With {.TargetControl = panel, .MaxWidth = 100, .MaxHeight = 46}
        Tick(grow, 20)
        ' Growing keeps the centre: 90 by 40 at (100, 100) becomes 100 by 46 at (95, 97). Ticks
        ' past the maximum change nothing.
        Assert.Equal(New Rectangle(95, 97, 100, 46), panel.Bounds)

        Dim shrink As New ShrinkTimer With {.TargetControl = panel, .MinimumWidth = 50, .MinimumHeight = 0}
        Tick(shrink, 40)
        ' The centre stays at (145, 120). A width of 50 puts the left at 120, and a height of 0
        ' puts the top at 120.
        Assert.Equal(New Rectangle(120, 120, 50, 0), panel.Bounds)
    End Sub

    <Fact>
    Public Sub ScrollingTextScrollsOneCharacterATickOverAndOver()
        ' With Run False the real timer does not tick, so only the raised ticks change the text.
        Dim scroller As New scrolling_text With {.Run = False, .Initial_Text = "abc"}
        Dim label As Control = scroller.Controls.Find("Label1", True)(0)
        Dim timer As Timer = DirectCast(PrivateField(scroller, "_Timer1"), Timer)
        Dim shown As New List(Of String)
        For i As Integer = 1 To 5
            Tick(timer, 1)
            shown.Add(label.Text)
        Next
        ' Each tick drops the first character. After the empty text the next tick starts again
        ' from the full text.
        Assert.Equal({"bc", "c", "", "abc", "bc"}, shown.ToArray())
        scroller.Run = True
        Assert.True(timer.Enabled)
    End Sub

    <Fact>
    Public Sub FullWebBrowserNavigatesAndGoesThroughItsHistory()
        Using form As New Form()
            Dim browser As New FullWebBrowser With {.Dock = DockStyle.Fill}
            form.Controls.Add(browser)
            form.Show()
            Dim back As style_controls.GradientControls.styles.CustomButton = DirectCast(browser.Controls.Find("BackButton", True)(0), style_controls.GradientControls.styles.CustomButton)
            ' The back button has the colours of the predefined ButtonNormal style.
            Assert.Equal({Color.Gray, Color.Black}, back.GradientColorArray.ToArray())

            Dim worker As ComponentModel.BackgroundWorker = DirectCast(PrivateField(browser, "_BackgroundWorker1"), ComponentModel.BackgroundWorker)
            Dim outcome As ComponentModel.RunWorkerCompletedEventArgs = Nothing
            AddHandler worker.RunWorkerCompleted, Sub(sender, e) outcome = e
            browser.Controls.Find("UrlContainer", True)(0).Text = "about:blank"
            Raise(browser.Controls.Find("NavigationButton", True)(0), "OnClick", EventArgs.Empty)
            Dim waited As Integer = 0
            ' Navigation runs on a BackgroundWorker. Messages are pumped for up to 100 × 50 ms,
            ' about 5 seconds, while waiting for it to finish.
            Do While outcome Is Nothing AndAlso waited < 100
                Application.DoEvents()
                Threading.Thread.Sleep(50)
                waited += 1
            Loop
            Assert.NotNull(outcome)
            Assert.Null(outcome.Error)
            ' Back and forward are checked only in that the clicks do not throw.
            Raise(back, "OnClick", EventArgs.Empty)
            Raise(browser.Controls.Find("ForwardButton", True)(0), "OnClick", EventArgs.Empty)
        End Using
    End Sub
End Class
