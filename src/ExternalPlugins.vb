Public Class ExternalPlugins

    Private Sub ExternalPlugins_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FileName As String = ""
        Pl_list.Items.Clear()
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath)
            FileName = My.Computer.FileSystem.GetFileInfo(foundFile).Name
            ' The check is case-sensitive, so only names ending in lowercase ".exe" are listed.
            If FileName.LastIndexOf(".") >= 0 AndAlso FileName.Substring(FileName.LastIndexOf("."), FileName.Length - FileName.LastIndexOf(".")) = ".exe" Then
                'Dont display like its needed
                If (FileName <> "UnrealED dungeon maker.exe") And (FileName <> "UnrealED dungeon maker.vshost.exe") Then
                    Pl_list.Items.Add(Replace(FileName, ".exe", ""))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The list's text changes only with its selection, and Mono raises no TextChanged for that.
    ''' </summary>
    Private Sub Pl_list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pl_list.SelectedIndexChanged
        'show exe icon
        Dim OldIcon As Image = Pl_IconPreview.Image
        Try
            ' A missing file or empty selection throws here, so a blank 32x32 image is shown
            ' instead.
            Using PluginIcon As Icon = System.Drawing.Icon.ExtractAssociatedIcon(My.Application.Info.DirectoryPath & "\" & Pl_list.Text & ".exe"), IconBitmap As Bitmap = PluginIcon.ToBitmap()
                Pl_IconPreview.Image = New Bitmap(IconBitmap)
            End Using
        Catch ex As Exception
            Pl_IconPreview.Image = New Bitmap(32, 32)
        End Try
        If OldIcon IsNot Nothing Then OldIcon.Dispose()

        'Show info file
        Try
            Dim InfoText As String = ""
            If My.Computer.FileSystem.FileExists((My.Application.Info.DirectoryPath & "\" & Pl_list.Text & ".txt")) = True Then
                InfoText = System.IO.File.ReadAllText(My.Application.Info.DirectoryPath & "\" & Pl_list.Text & ".txt", System.Text.Encoding.Default)
                ' The info file holds author and description split by "||"; without a separator
                ' the second read throws and the catch clears both labels.
                Pl_Author.Text = Split(InfoText, "||").GetValue(0)
                Pl_discription.Text = Split(InfoText, "||").GetValue(1)
            Else
                Pl_Author.Text = ""
                Pl_discription.Text = ""
            End If
        Catch ex As Exception
            Pl_Author.Text = ""
            Pl_discription.Text = ""
            MsgBox("Bad plugin information!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Nothing is run, and the editor stays open, until a plugin is chosen. Both values must
        ' be set before Main closes, since the chosen file runs when the tool closes.
        If Pl_list.Text = "" Then Exit Sub
        Main.CheckForUpdatesInTheEndFN = Pl_list.Text & ".exe"
        Main.CheckForToolsThatMustRunInTheEnd = True
        Me.Close()
        Main.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Hiding keeps the form instance and its list.
        Me.Hide()
    End Sub
End Class
