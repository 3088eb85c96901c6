''' <summary>
''' Shows the chat.htm page from the application's own directory in the embedded browser, loading it
''' as soon as the form opens.
''' </summary>
Public Class Chat

    Private Sub Chat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChatBrowser.Navigate(My.Application.Info.DirectoryPath & "\chat.htm")
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' Navigates to the same file again, so the page is reloaded from disk.
        ChatBrowser.Navigate(My.Application.Info.DirectoryPath & "\chat.htm")
    End Sub

End Class
