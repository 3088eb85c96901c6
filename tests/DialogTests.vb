Imports System.IO
Imports Program = UnrealED_dungeon_maker.My.MyProject

''' <summary>
''' Each dialog is opened from Main's menu, as the user opens it, and driven through its own buttons.
''' </summary>
Public Class DialogTests
    <Fact>
    Public Sub NewMapClearsTheChosenPartAndRedraws()
        ' Editor.Shown hands back the one shared editor, so the map lists carry over from other
        ' tests; clearing first lets the counts below start from nothing.
        Dim Form As Main = Editor.Shown()
        Form._MAP_HALLWAYS.Clear()
        ' The press at (70, 40) adds one entry for the cell whose top-left pixel is (64, 32),
        ' giving the piece list the test then expects to survive the first two clears.
        Press(Form, MouseButtons.Left, 70, 40)
        Form.AllAPoints.Add("actor")
        Form.MyMap_LayerSetting = Main.LayerSettings.SkipOne
        Form.MyMap_Song = "song"

        ' Each round opens NewMap from the menu, then picks a radio and clears. The first two
        ' rounds check that one choice clears only its own part: actors leave the pieces and the
        ' song alone, and map settings reset the layer setting and song but keep the piece.
        Form.NewMapMenuItem.PerformClick()
        Program.Forms.NewMap.Radio_ClearAllActors.Checked = True
        Program.Forms.NewMap.ClearButton.PerformClick()
        Assert.Empty(Form.AllAPoints)
        Assert.Single(Form._MAP_HALLWAYS)
        Assert.Equal("song", Form.MyMap_Song)

        Form.NewMapMenuItem.PerformClick()
        Program.Forms.NewMap.Radio_ClearMapSettings.Checked = True
        Program.Forms.NewMap.ClearButton.PerformClick()
        Assert.Equal(Main.LayerSettings.One, Form.MyMap_LayerSetting)
        Assert.Equal("", Form.MyMap_Song)
        Assert.Single(Form._MAP_HALLWAYS)

        Form.NewMapMenuItem.PerformClick()
        Program.Forms.NewMap.Radio_ClearEntireMap.Checked = True
        ' Only the entire-map choice is expected to empty _MAP_HALLWAYS, put the title back to
        ' GUI_Title and hide the dialog.
        Program.Forms.NewMap.ClearButton.PerformClick()
        Assert.Empty(Form._MAP_HALLWAYS)
        Assert.Equal(Form.GUI_Title, Form.Text)
        Assert.False(Program.Forms.NewMap.Visible)
        ' Pixel (80, 50) lies in the cleared cell (64..95, 32..63), so background colour there
        ' shows the view was redrawn after the clear.
        Assert.Equal(Preferences.Pref_GridBackgroundColor.ToArgb(), CType(Form.Viewport.Image, Bitmap).GetPixel(80, 50).ToArgb())
    End Sub

    <Fact>
    Public Sub TheExportDialogDisablesMainUntilItGoes()
        Dim Form As Main = Editor.Shown()
        ' ExportT3dMenuItem_Click disables Main and hooks FormClosed before showing the dialog, so
        ' Cancel is expected to close the dialog and bring Main back through that handler.
        Form.ExportT3dMenuItem.PerformClick()
        Assert.False(Form.Enabled)
        Program.Forms.Exportt3dForm.Cancel_Button.PerformClick()
        Assert.True(Form.Enabled)

        Form.ExportT3dMenuItem.PerformClick()
        ' Closing the form directly, not through a button, checks that Main is enabled however the
        ' dialog goes.
        Program.Forms.Exportt3dForm.Close()
        Assert.True(Form.Enabled)
    End Sub

    <Fact>
    Public Sub ExportBitmapSavesTheViewToTheChosenFile()
        Dim Form As Main = Editor.Shown()
        Dim File As String = Path.Combine(Path.GetTempPath(), "export-test.bmp")
        ' Deleting first means the Bitmap load below only succeeds if the export really wrote the
        ' file; File.Delete does not throw for a missing file.
        IO.File.Delete(File)
        Form.ExportBMPMenuItem.PerformClick()
        Program.Forms.ExportBMP.RadioButton1.Checked = True
        ' The timer must be started before the click, because the save dialog's modal loop keeps
        ' SaveButton.PerformClick from returning until the dialog is answered.
        AnswerSaveDialog(File)
        Program.Forms.ExportBMP.SaveButton.PerformClick()
        Assert.False(Program.Forms.ExportBMP.Visible)
        Using Saved As New Bitmap(File)
            Assert.Equal(Form.Viewport.Image.Size, Saved.Size)
            Assert.Equal(Imaging.ImageFormat.Bmp, Saved.RawFormat)
        End Using
    End Sub

    <Fact>
    Public Sub ExportT3dWritesTheChosenFileWithPathNodes()
        Dim Form As Main = Editor.Shown()
        Form._MAP_HALLWAYS.Clear()
        ' One Hallway at the origin gives the export exactly one piece, so its node is expected to
        ' be PathNode0.
        Form._MAP_HALLWAYS.Add("0:!:0:!:Hallway")
        Dim File As String = Path.Combine(Path.GetTempPath(), "export-dialog-test.t3d")
        IO.File.Delete(File)
        Form.ExportT3dMenuItem.PerformClick()
        Program.Forms.Exportt3dForm.CreatePathNodes_CheckBox.Checked = True
        AnswerSaveDialog(File)
        Program.Forms.Exportt3dForm.Export_Button.PerformClick()
        Assert.True(Form.Enabled)
        Assert.Contains("Begin Actor Class=PathNode Name=PathNode0", IO.File.ReadAllText(File))
        Form._MAP_HALLWAYS.Clear()
    End Sub

    <Fact>
    Public Sub The3DViewDrawsEachPieceOnItsCell()
        Dim Form As Main = Editor.Shown()
        Form._MAP_HALLWAYS.Clear()
        ' The last two entries cannot be read: "x" is no number and "0:!:32" has no type. The test
        ' expects the view still to be drawn, with nothing for them.
        Form._MAP_HALLWAYS.AddRange({"0:!:0:!:Hallway", "32:!:0:!:Small Hallway V", "64:!:0:!:Small Hallway H", "96:!:0:!:Corner DR", "x:!:0:!:Hallway", "0:!:32"})
        Form.View3DMenuItem.PerformClick()
        ' The image is taken before Close so it stays readable; pixels no piece covers are
        ' expected to be black.
        Dim View As Bitmap = CType(Program.Forms._3D_View.Viewport.Image, Bitmap)
        Program.Forms._3D_View.Close()
        ' The top-left pixel of the hallway resource is the colour every piece is expected to show
        ' in the view.
        Dim Piece As Integer = UnrealED_dungeon_maker.My.Resources.Resources._3D_Hallway.GetPixel(0, 0).ToArgb()
        Assert.Equal(New Size(Form.MapWidth * 32, Form.MapHeight * 32), View.Size)
        Assert.Equal(Piece, View.GetPixel(2, 2).ToArgb())
        ' The small hallways are 16 pixels wide, across or along their cell.
        Assert.Equal({Color.Black.ToArgb(), Piece, Color.Black.ToArgb()}, {View.GetPixel(34, 16).ToArgb(), View.GetPixel(48, 16).ToArgb(), View.GetPixel(80, 2).ToArgb()})
        ' (80, 16) is in the across band of the horizontal hallway in the cell 64..95, while (80,
        ' 2) above it stays black.
        Assert.Equal(Piece, View.GetPixel(80, 16).ToArgb())
        ' The corner piece is turned into the bottom-right of its cell, and the entries after it
        ' that cannot be read draw nothing there.
        Assert.Equal({Color.Black.ToArgb(), Piece}, {View.GetPixel(98, 2).ToArgb(), View.GetPixel(126, 30).ToArgb()})
        ' The shared editor is emptied so the six entries do not reach other tests.
        Form._MAP_HALLWAYS.Clear()
    End Sub

    <Fact>
    Public Sub LayerSettingSetsTheMapsLayerSetting()
        Dim Form As Main = Editor.Shown()
        Form.LayerSettingsMenuItem.PerformClick()
        Program.Forms.LayerSetting.MergeHeightSkipLayerForNewFloorRadio.Checked = True
        ' Pressing UseSettingForMapB twice on the same dialog expects it to apply the radio
        ' without closing; CancelB closes it at the end.
        Program.Forms.LayerSetting.UseSettingForMapB.PerformClick()
        Assert.Equal(Main.LayerSettings.SkipOne, Form.MyMap_LayerSetting)
        Program.Forms.LayerSetting.EveryLayerNewFloorRadio.Checked = True
        Program.Forms.LayerSetting.UseSettingForMapB.PerformClick()
        Assert.Equal(Main.LayerSettings.One, Form.MyMap_LayerSetting)
        Program.Forms.LayerSetting.CancelB.PerformClick()
    End Sub

    <Fact>
    Public Sub ThePluginListShowsTheOtherProgramsAndTheirInformation()
        ' The plugin list is read from the program's own folder, so the fake files are written
        ' there and deleted in Finally even when an assert fails.
        Dim Folder As String = Program.Application.Info.DirectoryPath
        File.WriteAllText(Path.Combine(Folder, "TestPlugin.exe"), "")
        ' The information file holds author and description split by "||", which the test expects
        ' in Pl_Author and Pl_discription.
        File.WriteAllText(Path.Combine(Folder, "TestPlugin.txt"), "Sam Example||Draws more rooms")
        File.WriteAllText(Path.Combine(Folder, "OtherPlugin.exe"), "")
        Try
            Dim Form As Main = Editor.Shown()
            Form.ExternalPluginsMenuItem.PerformClick()
            Dim Plugins As ExternalPlugins = Program.Forms.ExternalPlugins
            ' With no plugin chosen yet, "Run plugin" leaves the editor open.
            Plugins.Button2.PerformClick()
            Assert.True(Form.Visible And Plugins.Visible)
            Assert.Contains("TestPlugin", Plugins.Pl_list.Items.Cast(Of String)())
            ' The editor's own executable is expected to be left out of the list.
            Assert.DoesNotContain("UnrealED dungeon maker", Plugins.Pl_list.Items.Cast(Of String)())
            Plugins.Pl_list.SelectedItem = "TestPlugin"
            Assert.Equal({"Sam Example", "Draws more rooms"}, {Plugins.Pl_Author.Text, Plugins.Pl_discription.Text})
            ' An .exe with no icon in it shows a blank picture.
            Assert.Equal(New Size(32, 32), Plugins.Pl_IconPreview.Image.Size)
            ' A plugin with no information file shows none, not the last one's.
            Plugins.Pl_list.SelectedItem = "OtherPlugin"
            Assert.Equal({"", ""}, {Plugins.Pl_Author.Text, Plugins.Pl_discription.Text})
            ' Button1 is expected to close the plugin dialog.
            Plugins.Button1.PerformClick()
            Assert.False(Plugins.Visible)
        Finally
            File.Delete(Path.Combine(Folder, "TestPlugin.exe"))
            File.Delete(Path.Combine(Folder, "TestPlugin.txt"))
            File.Delete(Path.Combine(Folder, "OtherPlugin.exe"))
        End Try
    End Sub
End Class
