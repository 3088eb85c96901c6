''' <summary>
''' Lets the user choose how map layers become floors: applying stores One in Main's layer setting
''' when the every-layer radio is checked, otherwise SkipOne, while Cancel closes without storing
''' anything.
''' </summary>
Public Class LayerSetting

    Private Sub CancelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelB.Click
        Me.Close()
    End Sub

    Private Sub UseSettingForMapB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseSettingForMapB.Click
        If EveryLayerNewFloorRadio.Checked = True Then
            Main.MyMap_LayerSetting = Main.LayerSettings.One
        Else
            Main.MyMap_LayerSetting = Main.LayerSettings.SkipOne
        End If
    End Sub
End Class
