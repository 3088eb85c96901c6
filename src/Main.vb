''' <summary>
''' The map editor. The map is a grid of 32-pixel cells drawn in Viewport; the left button puts the
''' piece type chosen in the tool strip on a cell and the right button takes it away.
''' </summary>
Public Class Main
    Public MapWidth As Integer = 20
    Public MapHeight As Integer = 20
    ''' <summary>
    ''' One entry a placed piece, "X:!:Y:!:Type", with X and Y the top-left pixel of its cell.
    ''' </summary>
    Public _MAP_HALLWAYS As New List(Of String)
    ''' <summary>
    ''' The actors placed on the map.
    ''' </summary>
    Public AllAPoints As New List(Of String)
    Public Enum LayerSettings
        One
        SkipOne
    End Enum
    Public MyMap_LayerSetting As LayerSettings = LayerSettings.One
    Public MyMap_Song As String = ""
    Public LoadedMapFileName As String = "new.<someone"
    Public LoadedMapFileFull As String = "new.<someone"
    Public GUI_Title As String = "UnrealED dungeon maker"
    Public ServerLink As String = My.Settings.ServerLink
    Public CheckForUpdatesInTheEndFN As String = ""
    Public CheckForToolsThatMustRunInTheEnd As Boolean = False

    Public IMG_Grid As Bitmap
    Public IMG_GridWithID As Bitmap
    Public IMG_Cursor As Bitmap
    Public IMG_MapHallway As Bitmap
    Public IMG_MapIntersection As Bitmap
    Public IMG_MapSmallHallway_H As Bitmap
    Public IMG_MapSmallHallway_V As Bitmap
    Public IMG_MapCurve_DR As Bitmap
    Public IMG_MapCurve_DL As Bitmap
    Public IMG_MapCurve_UR As Bitmap
    Public IMG_MapCurve_UL As Bitmap
    Public IMG_MapHallToSmallWay_LR As Bitmap
    Public IMG_MapHallToSmallWay_RL As Bitmap
    Public IMG_MapHallToSmallWay_UD As Bitmap
    Public IMG_MapHallToSmallWay_DU As Bitmap
    Public IMG_MapCorner_DR As Bitmap
    Public IMG_MapCorner_DL As Bitmap
    Public IMG_MapCorner_UR As Bitmap
    Public IMG_MapCorner_UL As Bitmap
    Public IMG_MapIntersection3_LUR As Bitmap
    Public IMG_MapIntersection3_LDR As Bitmap
    Public IMG_MapIntersection3_ULD As Bitmap
    Public IMG_MapIntersection3_URD As Bitmap

    ''' <summary>
    ''' The piece types that DrawOther, the 3D view and the export know, in tool strip order.
    ''' </summary>
    Public Shared ReadOnly PieceTypes() As String = {"Hallway", "Intersection", "Small Hallway H", "Small Hallway V", _
        "Curve DR", "Curve DL", "Curve UR", "Curve UL", _
        "HallToSmallWay L->R", "HallToSmallWay R->L", "HallToSmallWay U->D", "HallToSmallWay D->U", _
        "Corner DR", "Corner DL", "Corner UR", "Corner UL", _
        "Intersection3 L-U-R", "Intersection3 L-D-R", "Intersection3 U-L-D", "Intersection3 U-R-D"}
    Public SelectedPiece As String = "Hallway"
    ''' <summary>
    ''' How many viewport moves are left out between two redraws; ChangeFrameSkip sets it.
    ''' </summary>
    Public FrameSkip As Integer = 0
    Private MovesSinceRedraw As Integer = 0

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GUI_Title
        Preferences.Pref_GridBackgroundColor = Color.FromArgb(SavedPreference("gridbackgroundcolor", Preferences.Pref_GridBackgroundColor.ToArgb()))
        Preferences.Pref_GridForegroundColor = Color.FromArgb(SavedPreference("gridforegroundcolor", Preferences.Pref_GridForegroundColor.ToArgb()))
        Preferences.Pref_GridSelectionColor = Color.FromArgb(SavedPreference("gridselectioncolor", Preferences.Pref_GridSelectionColor.ToArgb()))
        Preferences.Pref_FrameSkip20 = SavedPreference("frameskip20", Preferences.Pref_FrameSkip20)
        Preferences.Pref_FrameSkip40 = SavedPreference("frameskip40", Preferences.Pref_FrameSkip40)
        Preferences.Pref_FrameSkip80 = SavedPreference("frameskip80", Preferences.Pref_FrameSkip80)
        ChangeFrameSkip()
        IMG_MapHallway = EditorResources.CreateHallwayMapEditorBox()
        IMG_MapIntersection = EditorResources.CreateIntersectionMapEditorBox()
        IMG_MapSmallHallway_H = EditorResources.CreateSmallHallway_HMapEditorBox()
        IMG_MapSmallHallway_V = EditorResources.CreateSmallHallway_VMapEditorBox()
        IMG_MapCurve_DR = EditorResources.CreateCurve_DRMapEditorBox()
        IMG_MapCurve_DL = EditorResources.CreateCurve_DLMapEditorBox()
        IMG_MapCurve_UR = EditorResources.CreateCurve_URMapEditorBox()
        IMG_MapCurve_UL = EditorResources.CreateCurve_ULMapEditorBox()
        IMG_MapHallToSmallWay_LR = EditorResources.CreateHallToSmallWay_LRMapEditorBox()
        IMG_MapHallToSmallWay_RL = EditorResources.CreateHallToSmallWay_RLMapEditorBox()
        IMG_MapHallToSmallWay_UD = EditorResources.CreateHallToSmallWay_UDMapEditorBox()
        IMG_MapHallToSmallWay_DU = EditorResources.CreateHallToSmallWay_DUMapEditorBox()
        IMG_MapCorner_DR = EditorResources.CreateCorner_DRMapEditorBox()
        IMG_MapCorner_DL = EditorResources.CreateCorner_DLMapEditorBox()
        IMG_MapCorner_UR = EditorResources.CreateCorner_URMapEditorBox()
        IMG_MapCorner_UL = EditorResources.CreateCorner_ULMapEditorBox()
        IMG_MapIntersection3_LUR = EditorResources.CreateIntersection3_LURMapEditorBox()
        IMG_MapIntersection3_LDR = EditorResources.CreateIntersection3_LDRMapEditorBox()
        IMG_MapIntersection3_ULD = EditorResources.CreateIntersection3_ULDMapEditorBox()
        IMG_MapIntersection3_URD = EditorResources.CreateIntersection3_URDMapEditorBox()
        Dim Tiles() As Bitmap = {IMG_MapHallway, IMG_MapIntersection, IMG_MapSmallHallway_H, IMG_MapSmallHallway_V, _
            IMG_MapCurve_DR, IMG_MapCurve_DL, IMG_MapCurve_UR, IMG_MapCurve_UL, _
            IMG_MapHallToSmallWay_LR, IMG_MapHallToSmallWay_RL, IMG_MapHallToSmallWay_UD, IMG_MapHallToSmallWay_DU, _
            IMG_MapCorner_DR, IMG_MapCorner_DL, IMG_MapCorner_UR, IMG_MapCorner_UL, _
            IMG_MapIntersection3_LUR, IMG_MapIntersection3_LDR, IMG_MapIntersection3_ULD, IMG_MapIntersection3_URD}
        For i As Integer = 0 To PieceTypes.Length - 1
            Dim PieceButton As New ToolStripButton(PieceTypes(i), Tiles(i), AddressOf PieceButton_Click)
            PieceButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            ' The Tag tells the piece buttons from the grid toggle.
            PieceButton.Tag = PieceTypes(i)
            PieceButton.Checked = (PieceTypes(i) = SelectedPiece)
            PiecesToolStrip.Items.Add(PieceButton)
        Next
        GridIDButton.Image = EditorResources.CreateGridNRicon()
        IMG_Grid = EditorResources.DrawGrid(False)
        IMG_GridWithID = EditorResources.DrawGrid(True)
        IMG_Cursor = EditorResources.CreateSelectionMapEditorBox()
        Viewport_MouseMove(Me, New MouseEventArgs(MouseButtons.None, 0, -1, -1, 0))
    End Sub

    ''' <summary>
    ''' The whole number that Preferences' Save wrote to settings\pref_Name.cfg, or Current when
    ''' there is no such file.
    ''' </summary>
    Private Function SavedPreference(ByVal Name As String, ByVal Current As Integer) As Integer
        Dim File As String = My.Application.Info.DirectoryPath & "\settings\pref_" & Name & ".cfg"
        If Not IO.File.Exists(File) Then Return Current
        Return CInt(IO.File.ReadAllText(File, System.Text.Encoding.Default))
    End Function

    Private Sub PieceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectedPiece = CType(sender, ToolStripButton).Tag
        For Each Item As ToolStripItem In PiecesToolStrip.Items
            If Item.Tag IsNot Nothing Then
                CType(Item, ToolStripButton).Checked = (Item.Tag = SelectedPiece)
            End If
        Next
    End Sub

    Private Sub GridIDButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridIDButton.CheckedChanged
        Viewport_MouseMove(sender, New MouseEventArgs(MouseButtons.None, 0, -1, -1, 0))
    End Sub

    Private Sub NewMapMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewMapMenuItem.Click
        NewMap.Show(Me)
    End Sub

    ''' <summary>
    ''' Main stays disabled while the export dialog is up, and comes back however the dialog goes.
    ''' </summary>
    Private Sub ExportT3dMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportT3dMenuItem.Click
        Me.Enabled = False
        AddHandler Exportt3dForm.FormClosed, AddressOf Exportt3dForm_FormClosed
        Exportt3dForm.Show(Me)
    End Sub

    Private Sub Exportt3dForm_FormClosed(ByVal sender As System.Object, ByVal e As FormClosedEventArgs)
        Me.Enabled = True
    End Sub

    Private Sub ExportBMPMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportBMPMenuItem.Click
        ExportBMP.Show(Me)
    End Sub

    Private Sub ExitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        Me.Close()
    End Sub

    Private Sub View3DMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles View3DMenuItem.Click
        _3D_View.Show(Me)
    End Sub

    Private Sub LayerSettingsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LayerSettingsMenuItem.Click
        LayerSetting.Show(Me)
    End Sub

    Private Sub ExternalPluginsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExternalPluginsMenuItem.Click
        ExternalPlugins.Show(Me)
    End Sub

    Private Sub MapCollectionMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapCollectionMenuItem.Click
        MapCollection.Show(Me)
    End Sub

    Private Sub ChatMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChatMenuItem.Click
        Chat.Show(Me)
    End Sub

    Private Sub MapSizeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapSize20MenuItem.Click, MapSize40MenuItem.Click, MapSize80MenuItem.Click
        MapWidth = CInt(CType(sender, ToolStripMenuItem).Tag)
        MapHeight = MapWidth
        For Each Item As ToolStripMenuItem In {MapSize20MenuItem, MapSize40MenuItem, MapSize80MenuItem}
            Item.Checked = (Item Is sender)
        Next
        IMG_Grid = EditorResources.DrawGrid(False)
        IMG_GridWithID = EditorResources.DrawGrid(True)
        ChangeFrameSkip()
        Viewport_MouseMove(sender, New MouseEventArgs(MouseButtons.None, 0, -1, -1, 0))
    End Sub

    Private Sub PreferencesMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesMenuItem.Click
        Preferences.Show(Me)
    End Sub

    ''' <summary>
    ''' A plugin chosen in ExternalPlugins runs once the editor has closed.
    ''' </summary>
    Private Sub Main_FormClosed(ByVal sender As System.Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        If CheckForToolsThatMustRunInTheEnd Then
            Process.Start(My.Application.Info.DirectoryPath & "\" & CheckForUpdatesInTheEndFN)
        End If
    End Sub

    ''' <summary>
    ''' Takes the frame skip that Preferences holds for the current map size: 20x20, 40x40 or 80x80.
    ''' </summary>
    Public Sub ChangeFrameSkip()
        If MapWidth >= 80 Then
            FrameSkip = Preferences.Pref_FrameSkip80
        ElseIf MapWidth >= 40 Then
            FrameSkip = Preferences.Pref_FrameSkip40
        Else
            FrameSkip = Preferences.Pref_FrameSkip20
        End If
    End Sub

    ''' <summary>
    ''' Handles the viewport's mouse moves and presses. The left button puts the chosen piece on the
    ''' cell under the pointer, replacing a piece already there, and the right button removes the
    ''' piece there. Then the view is drawn again, on every (FrameSkip + 1)-th move: background,
    ''' pieces, grid and cursor. A call with no button at (-1, -1) only redraws, and always.
    ''' </summary>
    Public Sub Viewport_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewport.MouseMove, Viewport.MouseDown
        Dim Cell As PointF = EditorResources.MouseToViewportPos(e.Location)
        ' While a button is held the viewport keeps the mouse, so a drag can go past the map's edge.
        If (e.Button = MouseButtons.Left Or e.Button = MouseButtons.Right) And Cell.X >= 0 And Cell.Y >= 0 And Cell.X < MapWidth * 32 And Cell.Y < MapHeight * 32 Then
            Dim CellKey As String = Cell.X.ToString & ":!:" & Cell.Y.ToString & ":!:"
            _MAP_HALLWAYS.RemoveAll(Function(M As String) M.StartsWith(CellKey))
            If e.Button = MouseButtons.Left Then
                _MAP_HALLWAYS.Add(CellKey & SelectedPiece)
            End If
        End If

        If e.X <> -1 Or e.Y <> -1 Then
            MovesSinceRedraw += 1
            If MovesSinceRedraw <= FrameSkip Then Exit Sub
        End If
        MovesSinceRedraw = 0

        Dim Frame As New Bitmap(MapWidth * 32, MapHeight * 32)
        Dim GHX As Graphics = Graphics.FromImage(Frame)
        GHX.Clear(Preferences.Pref_GridBackgroundColor)
        EditorResources.DrawOther(GHX)
        If GridIDButton.Checked Then
            GHX.DrawImage(IMG_GridWithID, 0, 0)
        Else
            GHX.DrawImage(IMG_Grid, 0, 0)
        End If
        GHX.DrawImage(IMG_Cursor, Cell.X, Cell.Y)
        GHX.Dispose()
        Viewport.Image = Frame
    End Sub
End Class
