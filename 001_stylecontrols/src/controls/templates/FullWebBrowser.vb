Namespace controls.templates
    ''' <summary>
    ''' A mini WebBroswer meant to be used in small applications due to the applications's inability to display full webpages
    ''' </summary>
    <ComponentModel.Description("An editable web browser with navigation buttons and a box for an url.")> _
    Public Class FullWebBrowser

        Private Sub BackButton_Click(sender As Object, e As System.EventArgs) Handles BackButton.Click
            If WebBrowser.CanGoBack Then WebBrowser.GoBack()
        End Sub

        Private Sub ForwardButton_Click(sender As Object, e As System.EventArgs) Handles ForwardButton.Click
            If WebBrowser.CanGoForward Then WebBrowser.GoForward()
        End Sub

        Private Sub NavigationButton_Click(sender As Object, e As System.EventArgs) Handles NavigationButton.Click
            ' RunWorkerAsync throws InvalidOperationException while the worker is busy, so a
            ' second click before DoWork ends is let go; the running navigation reads the box then.
            If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync()
        End Sub

        Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            ' The WebBrowser must be used on its UI thread, so Navigate is marshalled back with
            ' Invoke. The worker thread only waits.
            Invoke(New MethodInvoker(Sub() WebBrowser.Navigate(UrlContainer.Text)))
        End Sub
    End Class
End Namespace
