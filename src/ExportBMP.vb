''' <summary>
''' Exports the viewport image from Main either to a bitmap file or to the clipboard, depending on
''' RadioButton1. The form hides itself first, and any failure is reported in a message box.
''' </summary>
Public Class ExportBMP

    Private Sub CancelButtonX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButtonX.Click
        Me.Hide()
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Me.Hide()

        If RadioButton1.Checked = True Then
            Dim Saver As New SaveFileDialog
            Dim File As String
            Saver.Title = "UnrealED dungeon maker - Export dungeon bitmap image..."
            Saver.Filter = "Bitmap(*.bmp)|*.bmp"
            Saver.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop

            ' The dialog's result is ignored; cancelling leaves FileName empty, which the check
            ' below skips.
            Saver.ShowDialog()

            File = Saver.FileName

            If File <> "" Then
                Try
                    ' The format is named: Save(path) alone would pick PNG for an image drawn in
                    ' memory, whatever the extension.
                    Main.Viewport.Image.Save(File, Imaging.ImageFormat.Bmp)
                Catch ex As Exception
                    MsgBox("Unable to save the image!" & vbCr & ex.Message)
                End Try
                ' Focus returns to Main only after a save attempt, not after a cancel.
                Main.Focus()
            End If
        Else
            ' RadioButton1 is unchecked here, so the image is copied to the clipboard without any
            ' dialog.
            Try
                Clipboard.SetImage(Main.Viewport.Image)
            Catch ex As Exception
                MsgBox("Unable to save the image!" & vbCr & ex.Message)
            End Try
            Main.Focus()
        End If
    End Sub

End Class
