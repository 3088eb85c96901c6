Imports System.IO
Imports Program = UnrealED_dungeon_maker.My.MyProject

Public Class PreferencesTests
    ''' <summary>
    ''' This is the folder SavedPreference reads the pref_ files from at start.
    ''' </summary>
    Private ReadOnly Settings As String = Path.Combine(Program.Application.Info.DirectoryPath, "settings")

    ''' <summary>
    ''' Puts the shared Preferences fields back to fixed values and removes the saved files, so no
    ''' test sees another's settings. Choosing size 20 reruns ChangeFrameSkip and redraws, and the
    ''' grid and cursor are rebuilt in the restored colours.
    ''' </summary>
    Private Sub Restore()
        Preferences.Pref_GridBackgroundColor = Color.Gray
        Preferences.Pref_GridForegroundColor = Color.Black
        Preferences.Pref_GridSelectionColor = Color.WhiteSmoke
        Preferences.Pref_FrameSkip20 = 0
        Preferences.Pref_FrameSkip40 = 0
        Preferences.Pref_FrameSkip80 = 0
        If Directory.Exists(Settings) Then Directory.Delete(Settings, True)
        Dim Form As Main = Editor.Shown()
        Form.MapSize20MenuItem.PerformClick()
        Form.IMG_Grid = EditorResources.DrawGrid(False)
        Form.IMG_Cursor = EditorResources.CreateSelectionMapEditorBox()
    End Sub

    <Fact>
    Public Sub SaveWritesTheSettingsAndTheViewShowsTheColours()
        ' Save writes into this folder, so it must exist first.
        Directory.CreateDirectory(Settings)
        Try
            Dim Form As Main = Editor.Shown()
            Form._MAP_HALLWAYS.Clear()
            Form.PreferencesMenuItem.PerformClick()
            Dim Dialog As Preferences = Program.Forms.Preferences
            Dialog.BCOTG_preview.BackColor = Color.Navy
            Dialog.FCOTG_preview.BackColor = Color.Yellow
            Dialog.SCOTG_preview.BackColor = Color.Red
            ' FrameSkip becomes 2 only because Restore leaves the map at size 20, the size whose
            ' value is SkipOf20.
            Dialog.SkipOf20.Value = 2
            Dialog.SkipOf80.Value = 7
            Dialog.SaveButton.PerformClick()
            ' Colours are stored as the decimal ARGB integer, the form that SavedPreference reads
            ' back with CInt.
            Assert.Equal(Color.Yellow.ToArgb().ToString(), File.ReadAllText(Path.Combine(Settings, "pref_gridforegroundcolor.cfg")))
            Assert.Equal("7", File.ReadAllText(Path.Combine(Settings, "pref_frameskip80.cfg")))
            Assert.Equal(2, Form.FrameSkip)
            ' The grid line on the left edge, the cursor's border and the background of the view.
            Assert.Equal(Color.Yellow.ToArgb(), Form.IMG_Grid.GetPixel(0, 5).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), Form.IMG_Cursor.GetPixel(0, 5).ToArgb())
            ' (16, 16) lies in an empty cell, so it shows the saved background colour.
            Assert.Equal(Color.Navy.ToArgb(), CType(Form.Viewport.Image, Bitmap).GetPixel(16, 16).ToArgb())
        Finally
            Restore()
        End Try
    End Sub

    <Fact>
    Public Sub TheStartReadsTheSavedSettingsBack()
        Directory.CreateDirectory(Settings)
        File.WriteAllText(Path.Combine(Settings, "pref_gridbackgroundcolor.cfg"), Color.Navy.ToArgb().ToString())
        File.WriteAllText(Path.Combine(Settings, "pref_gridselectioncolor.cfg"), Color.Red.ToArgb().ToString())
        File.WriteAllText(Path.Combine(Settings, "pref_frameskip20.cfg"), "3")
        ' A new Main, not the shared one, so Main_Load runs again and reads the files; the
        ' foreground has no file and keeps the value already in Preferences.
        Dim Started As New Main()
        Try
            Started.Show()
            Assert.Equal({Color.Navy.ToArgb(), Color.Black.ToArgb(), Color.Red.ToArgb()}, {Preferences.Pref_GridBackgroundColor.ToArgb(), Preferences.Pref_GridForegroundColor.ToArgb(), Preferences.Pref_GridSelectionColor.ToArgb()})
            ' The new instance starts at MapWidth 20, so ChangeFrameSkip takes the frame skip
            ' saved for size 20.
            Assert.Equal(3, Started.FrameSkip)
            Assert.Equal(Color.Red.ToArgb(), Started.IMG_Cursor.GetPixel(0, 5).ToArgb())
        Finally
            Started.Close()
            Restore()
        End Try
    End Sub

    <Fact>
    Public Sub EachMapSizeTakesItsFrameSkipAndMovesRedrawOnlyThatOften()
        ' Only the 40 and 80 values change; Restore sets them back to 0 afterwards.
        Preferences.Pref_FrameSkip40 = 2
        Preferences.Pref_FrameSkip80 = 5
        Try
            Dim Form As Main = Editor.Shown()
            Form.MapSize80MenuItem.PerformClick()
            Assert.Equal({80, 80, 5}, {Form.MapWidth, Form.MapHeight, Form.FrameSkip})
            Form.MapSize40MenuItem.PerformClick()
            Assert.Equal({40, 40, 2}, {Form.MapWidth, Form.MapHeight, Form.FrameSkip})
            Assert.Equal(New Size(40 * 32, 40 * 32), Form.Viewport.Image.Size)
            Assert.Equal(New Size(40 * 32, 40 * 32), Form.IMG_Grid.Size)

            ' The size click redrew at (-1, -1) and reset the count. With FrameSkip 2, moves 1 and
            ' 2 leave early, move 3 redraws and resets, moves 4 and 5 leave, and move 6 redraws,
            ' giving 2.
            Dim Redraws As Integer = 0
            For Moves As Integer = 1 To 6
                Dim Before As Image = Form.Viewport.Image
                Form.Viewport_MouseMove(Form.Viewport, New MouseEventArgs(MouseButtons.None, 0, 10, 10, 0))
                If Form.Viewport.Image IsNot Before Then Redraws += 1
            Next
            Assert.Equal(2, Redraws)
            ' A call at (-1, -1) always redraws.
            Dim Shown As Image = Form.Viewport.Image
            ' At (-1, -1) the counter is skipped, so the view is drawn again right away.
            Form.Viewport_MouseMove(Form, New MouseEventArgs(MouseButtons.None, 0, -1, -1, 0))
            Assert.NotSame(Shown, Form.Viewport.Image)
        Finally
            Restore()
        End Try
    End Sub
End Class
