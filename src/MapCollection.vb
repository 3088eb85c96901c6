''' <summary>
''' Hosts a web browser on the server's shared map pages: loading the form or pressing Download
''' opens the listing page, and Upload opens the upload page with scroll bars off. The browser's
''' events drive the window title, status label and progress bar.
''' </summary>
Public Class MapCollection

    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        MainBrowser.Refresh()
    End Sub

    Private Sub MainBrowser_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainBrowser.DocumentTitleChanged
        ' Runs on every title change, so the window caption follows whatever page is loaded.
        Me.Text = "[" & MainBrowser.Document.Title & "] UnrealED Dungeon Maker - Map Collection"
    End Sub

    Private Sub MainBrowser_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles MainBrowser.ProgressChanged
        Try
            ' Turns progress into a percentage; 50 of 200 gives 25. A zero maximum gives Infinity,
            ' which is set to 100, or NaN, whose CInt throws. A negative result makes setting
            ' Value throw. The empty Catch swallows both throws and leaves the bar unchanged.
            Dim progress As Double = (e.CurrentProgress / e.MaximumProgress) * 100
            If Not progress > 100 Then
                StatusProgress.Value = CInt(progress)
            Else
                StatusProgress.Value = 100
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MainBrowser_StatusTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainBrowser.StatusTextChanged
        StatusLabel.Text = MainBrowser.StatusText
    End Sub

    Private Sub MapCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainBrowser.ScrollBarsEnabled = True
        ' Same page as DownloadButton_Click.
        MainBrowser.Navigate(Main.ServerLink & "Norvinex\00UDC\dungeon maker\shared\index.php")
    End Sub

    Private Sub DownloadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadButton.Click
        MainBrowser.ScrollBarsEnabled = True
        MainBrowser.Navigate(Main.ServerLink & "Norvinex\00UDC\dungeon maker\shared\index.php")
    End Sub

    Private Sub UploadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadButton.Click
        ' Scroll bars are on for the listing page but off here.
        MainBrowser.ScrollBarsEnabled = False
        MainBrowser.Navigate(Main.ServerLink & "Norvinex\00UDC\dungeon maker\shared\upload.php")
    End Sub
End Class
