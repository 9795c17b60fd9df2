Imports style_controls.GradientControls.styles

Namespace controls.templates
<System.ComponentModel.Description("An editable web browser with navigation buttons and a box for an url.")> Public Class FullWebBrowser


    ''' <summary>
    ''' Does nothing when there is no history to go back to.
    ''' </summary>
    Private Sub BackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackButton.Click
        If WebBrowser.CanGoBack Then
            WebBrowser.GoBack()

        End If
    End Sub

    Private Sub ForwardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForwardButton.Click
        If WebBrowser.CanGoForward Then
            WebBrowser.GoForward()

        End If
    End Sub

    Private Sub NavigationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavigationButton.Click
        ' RunWorkerAsync throws if the previous navigation is still running, so a second click
        ' must wait for it to finish.
        BackgroundWorker1.RunWorkerAsync()

    End Sub


    ''' <summary>
    ''' The worker runs on another thread, so the browser and the url box are used on the thread
    ''' that owns them.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Me.Invoke(New MethodInvoker(Sub() WebBrowser.Navigate(UrlContainer.Text)))
    End Sub

    ''' <summary>
    ''' A navigation that failed is shown to the user.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then MessageBox.Show(e.Error.Message)
    End Sub
End Class
End Namespace
