<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The editor's default instance is the one that every part of the program reaches as Main.
''' </summary>
Public Module Editor
    Public Function Shown() As Main
        Dim Form As Main = UnrealED_dungeon_maker.My.MyProject.Forms.Main
        If Not Form.Visible Then Form.Show()
        ' DoEvents lets pending window messages run before the test reads the form.
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>
    ''' Puts the pointer on the viewport's client point, as MouseToViewportPos reads it from there.
    ''' </summary>
    Public Sub PointAt(ByVal Form As Main, ByVal X As Integer, ByVal Y As Integer)
        ' PointToScreen turns the viewport's client point into screen coordinates, the kind
        ' Cursor.Position takes.
        Cursor.Position = Form.Viewport.PointToScreen(New Point(X, Y))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Answers the next save dialog with File, from inside its modal loop: types the name into its
    ''' file name box and presses its Save button.
    ''' </summary>
    Public Sub AnswerSaveDialog(ByVal File As String)
        ' A Windows Forms timer ticks through the message loop, which the modal save dialog keeps
        ' running, so the tick comes while the save click is still blocked; it checks every 300 ms
        ' until a dialog appears.
        Dim Answer As New Timer With {.Interval = 300}
        AddHandler Answer.Tick, Sub()
                                    For Each Dialog As Form In Application.OpenForms
                                        Dim Controls As List(Of Control) = AllControls(Dialog)
                                        ' A dialog is recognised by a button labelled "Save"; the
                                        ' timer stops before anything else so it cannot answer
                                        ' twice.
                                        Dim Save As Control = Controls.FirstOrDefault(Function(C) TypeOf C Is Button AndAlso C.Text = "Save")
                                        If Save IsNot Nothing Then
                                            Answer.Stop()
                                            ' The file name box is the first control of exact type
                                            ' ComboBox in editable DropDown style; First throws if
                                            ' no such box exists.
                                            Controls.First(Function(C) C.GetType() Is GetType(ComboBox) AndAlso CType(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = File
                                            CType(Save, Button).PerformClick()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        Answer.Start()
    End Sub

    ''' <summary>
    ''' Recursive, so controls inside panels are found too, each parent before its children.
    ''' </summary>
    Private Function AllControls(ByVal Parent As Control) As List(Of Control)
        Dim Found As New List(Of Control)
        For Each Child As Control In Parent.Controls
            Found.Add(Child)
            Found.AddRange(AllControls(Child))
        Next
        Return Found
    End Function

    Public Sub Press(ByVal Form As Main, ByVal Button As MouseButtons, ByVal X As Integer, ByVal Y As Integer)
        PointAt(Form, X, Y)
        ' The cell comes from the pointer that PointAt has set; e's X and Y, not being -1, make
        ' the call count as a move for FrameSkip.
        Form.Viewport_MouseMove(Form.Viewport, New MouseEventArgs(Button, 1, X, Y, 0))
    End Sub
End Module

Public Class EditorTests
    <Fact>
    Public Sub LeftButtonPlacesTheChosenPieceAndRightButtonRemovesIt()
        Dim Form As Main = Editor.Shown()
        Form._MAP_HALLWAYS.Clear()
        Press(Form, MouseButtons.Left, 70, 40)
        ' X 70 falls in column 2 (64..95) and Y 40 in row 1 (32..63), so the key holds the cell's
        ' top-left pixel, 64 and 32.
        Assert.Equal({"64:!:32:!:Hallway"}, Form._MAP_HALLWAYS.ToArray())
        Assert.Equal(Color.Blue.ToArgb(), CType(Form.Viewport.Image, Bitmap).GetPixel(80, 50).ToArgb())

        ' Choosing another piece in the tool strip and pressing on the same cell replaces the piece.
        Dim CurveButton As ToolStripItem = Form.PiecesToolStrip.Items.Cast(Of ToolStripItem)().First(Function(I) "Curve DR".Equals(I.Tag))
        CurveButton.PerformClick()
        ' This press removes the entry keyed "64:!:32:!:" and appends the new one; the press at
        ' (10, 10) then adds cell (0, 0) after it.
        Press(Form, MouseButtons.Left, 70, 40)
        Press(Form, MouseButtons.Left, 10, 10)
        Assert.Equal({"64:!:32:!:Curve DR", "0:!:0:!:Curve DR"}, Form._MAP_HALLWAYS.ToArray())

        ' The right button removes the entry for the cell and adds nothing.
        Press(Form, MouseButtons.Right, 70, 40)
        Assert.Equal({"0:!:0:!:Curve DR"}, Form._MAP_HALLWAYS.ToArray())
        Assert.Equal(Preferences.Pref_GridBackgroundColor.ToArgb(), CType(Form.Viewport.Image, Bitmap).GetPixel(80, 50).ToArgb())
        ' Choosing Hallway again gives later tests on the shared editor the default piece.
        Form.PiecesToolStrip.Items.Cast(Of ToolStripItem)().First(Function(I) "Hallway".Equals(I.Tag)).PerformClick()
    End Sub

    <Fact>
    Public Sub PressesOutsideTheMapChangeNothing()
        Dim Form As Main = Editor.Shown()
        Form._MAP_HALLWAYS.Clear()
        ' Both points lie outside 0..MapWidth * 32 - 1, so the bounds check lets neither press
        ' change the list.
        Press(Form, MouseButtons.Left, -5, 40)
        Press(Form, MouseButtons.Left, Form.MapWidth * 32 + 5, 40)
        Assert.Empty(Form._MAP_HALLWAYS)
    End Sub

    <Fact>
    Public Sub MouseToViewportPosGivesTheTopLeftPixelOfTheCellUnderThePointer()
        Dim Form As Main = Editor.Shown()
        PointAt(Form, 70, 40)
        ' Point.Empty is passed, yet the result is the cell under the pointer, because the
        ' position is read from the cursor.
        Assert.Equal(New PointF(64, 32), EditorResources.MouseToViewportPos(Point.Empty))
        ' UED(X) is -512 for pixel 64, the same minus eight per pixel that the export's Location
        ' lines show.
        Assert.StartsWith("GridX: 2  GridY: 1 | X: 64->96  Y: 32->64 | UED(X): -512.000000", Form.InfoLabel1MousePos.Text)
    End Sub

    <Fact>
    Public Sub TheGridIdToggleDrawsTheIds()
        Dim Form As Main = Editor.Shown()
        Form._MAP_HALLWAYS.Clear()
        Form.GridIDButton.Checked = False
        Dim Plain As Bitmap = New Bitmap(Form.Viewport.Image)
        ' Setting Checked fires CheckedChanged, which redraws at (-1, -1); each state's image is
        ' copied before the next redraw.
        Form.GridIDButton.Checked = True
        Dim WithIDs As Bitmap = New Bitmap(Form.Viewport.Image)
        Form.GridIDButton.Checked = False
        Dim Blue As Integer = 0
        ' The ids are looked for in the upper part of cell (0, 0); more than ten changed pixels
        ' count as drawn ids.
        For X As Integer = 2 To 30
            For Y As Integer = 2 To 14
                If WithIDs.GetPixel(X, Y) <> Plain.GetPixel(X, Y) Then Blue += 1
            Next
        Next
        Assert.True(Blue > 10)
    End Sub
End Class
