''' <summary>
''' Dialog that resets parts of the main form's shared map state according to which radio option is
''' checked, then hides itself and calls the viewport's mouse-move handler.
''' </summary>
Public Class NewMap

    Private Sub CancelButtonX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButtonX.Click
        Me.Hide()
    End Sub

    Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        ' Options are tested in order, and clearing the entire map covers what the other two
        ' options clear.
        If Radio_ClearEntireMap.Checked Then
            Main._MAP_HALLWAYS.Clear()
            Main.AllAPoints.Clear()
            Main.MyMap_LayerSetting = Main.LayerSettings.One
            Main.MyMap_Song = ""
            Main.LoadedMapFileName = "new.<someone"
            Main.LoadedMapFileFull = "new.<someone"
            My.Forms.Main.Text = Main.GUI_Title
        ElseIf Radio_ClearAllActors.Checked Then
            Main.AllAPoints.Clear()
        ElseIf Radio_ClearMapSettings.Checked Then
            Main.MyMap_LayerSetting = Main.LayerSettings.One
            Main.MyMap_Song = ""
        Else
            ' Reached only when no option is checked.
            MsgBox("L O L, Hacker contact someone@mail.example and join me instead lol", vbExclamation)
        End If

        'exit
        Me.Hide()
        ' A synthetic event with no buttons at (-1, -1) runs that handler without real pointer
        ' input.
        My.Forms.Main.Viewport_MouseMove(sender, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.None, 0, -1, -1, 0))
    End Sub

End Class
