''' <summary>
''' Dialog that exports the project to an Unreal text file. Cancel re-enables the main form and
''' closes. Export hides this dialog, asks for a target file, and passes it to Exportt3d.Export
''' along with the path-node checkbox state.
''' </summary>
Public Class Exportt3dForm

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The main form is expected to be disabled while this dialog is open, so cancelling must
        ' re-enable it.
        Main.Enabled = True
        Me.Close()
    End Sub

    Private Sub Export_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export_Button.Click
        Me.Hide()
        Main.Select()

        Dim SaveFile_Dialog As New SaveFileDialog
        Dim File As String

        SaveFile_Dialog.Title = "UnrealED dungeon maker - Export project as..."
        SaveFile_Dialog.Filter = "Unreal text(*.t3d)|*.t3d"

        SaveFile_Dialog.ShowDialog()

        File = SaveFile_Dialog.FileName

        ' A cancelled save dialog leaves FileName empty, so nothing is exported in that case.
        If File <> "" Then
            Call Exportt3d.Export(File, CreatePathNodes_CheckBox.Checked)
        End If
        Me.Close()
        Main.Focus()
    End Sub

    Private Sub HelpOnPathNodes_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpOnPathNodes_Button.Click
        MsgBox("Pathnodes form pathlines inside the map." + vbCr + _
        "By using these pathlines bots and other AI can find their way.", MsgBoxStyle.Information, "Information")
    End Sub
End Class
