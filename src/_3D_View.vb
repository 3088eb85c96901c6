Public Class _3D_View
    ''' <summary>
    ''' Pointer position from the last mouse press on the viewport. The middle-button drag in
    ''' Viewport_MouseMove measures from it.
    ''' </summary>
    Dim m_PanStartPoint As Point
    ''' <summary>
    ''' Drawing surface over a throwaway 800 x 608 bitmap. It exists only so the first canvas can be
    ''' built from it. _3D_View_Load replaces both.
    ''' </summary>
    Dim Pic_Ac_Memory_GHX As Graphics = Graphics.FromImage(New Bitmap(800, 608))
    ''' <summary>
    ''' Canvas holding the whole preview, which ends up as the viewport image. The Bitmap(width,
    ''' height, Graphics) constructor takes its resolution from the Graphics given.
    ''' </summary>
    Dim Pic_Ac_Memory_BMP As Bitmap = New Bitmap(800, 608, Pic_Ac_Memory_GHX)
    Public Sub New()

        ' Tento hovor je vyžadován návrhářem formuláře.
        InitializeComponent()

        ' Přidejte jakékoliv inicializace po hovoru InitializeComponent().
        AddHandler Viewport.MouseDown, AddressOf Viewport_MouseDown

    End Sub

    Private Sub _3D_View_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sizes the canvas to the map, shows the form, then draws synchronously inside Load.
    ''' </summary>
    Private Sub _3D_View_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Pic_Ac_Memory_BMP.Dispose()
        ' The old Graphics is still live here to supply the resolution, which is why it is
        ' disposed only afterwards. For example, a map 10 cells wide gives a 320 pixel wide
        ' canvas.
        Pic_Ac_Memory_BMP = New Bitmap(Main.MapWidth * 32, Main.MapHeight * 32, Pic_Ac_Memory_GHX)
        Pic_Ac_Memory_GHX.Dispose()
        ' From here on, all drawing in Draw3Dview goes to the map-sized canvas.
        Pic_Ac_Memory_GHX = Graphics.FromImage(Pic_Ac_Memory_BMP)
        ' A 1 x 1 placeholder keeps the viewport blank until drawing finishes.
        Viewport.Image = New Bitmap(1, 1)
        ' Showing, refreshing and pumping messages first lets the window paint before the long
        ' drawing loop.
        Me.Show()
        Me.Refresh()
        My.Application.DoEvents()
        Call Draw3Dview()
    End Sub

    Private Sub Viewport_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Every button records the start point, but only the middle button pans.
        m_PanStartPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub Viewport_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Viewport.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            ' AutoScrollPosition reads back negative offsets but is set with positive ones, so
            ' subtracting it adds the current scroll. For example, with the panel scrolled to 100,
            ' a press at 50 and the mouse now at 30, the new position is (50 - 30) - (-100) = 120.
            ViewportPanel.AutoScrollPosition = New Point((m_PanStartPoint.X - e.X) - ViewportPanel.AutoScrollPosition.X, (m_PanStartPoint.Y - e.Y) - ViewportPanel.AutoScrollPosition.Y)
        End If
    End Sub

    ''' <summary>
    ''' Draws every entry of Main._MAP_HALLWAYS onto the canvas at its pixel position, then hands
    ''' the canvas to the viewport. An entry is "x:!:y:!:type". Types are compared exactly, and a
    ''' type that matches no branch draws nothing but still advances the progress bar.
    ''' </summary>
    Private Sub Draw3Dview()
        WaitBar.Owner = Me
        WaitBar.Text = "Compiling 3D preview, please wait..."
        WaitBar.Show()
        ' Black is the background wherever no piece lands.
        Pic_Ac_Memory_GHX.Clear(Color.Black)

        Dim Tile As Bitmap
        ' A 32 x 32 scratch tile for the rotated pieces. RotateFlip changes it in place, so each
        ' branch clears and redraws it before rotating.
        Dim TileGHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        Tile = New Bitmap(32, 32, TileGHX)
        ' TileGHX is repointed at Tile itself, so drawing through it changes Tile.
        TileGHX = Graphics.FromImage(Tile)

        Dim x As Integer = 0
        Dim y As Integer = 0

        Dim EntryCount As Integer = Main._MAP_HALLWAYS.Count
        Dim DoneCount As Integer = 0

        For Each Entry As String In Main._MAP_HALLWAYS
            ' Each piece is drawn on a new tile, and turned on a clone of it: libgdiplus leaves a
            ' bitmap that has had a Graphics unflipped, and can free a rotated one twice.
            Tile = New Bitmap(32, 32)
            TileGHX = Graphics.FromImage(Tile)
            Try
                ' GetValue returns an Object that is converted to Integer on assignment. Text that
                ' is not numeric, or a missing y field, throws and is handled below.
                x = Split(Entry, ":!:").GetValue(0)
                y = Split(Entry, ":!:").GetValue(1)
            Catch ex As Exception
                ' An empty entry stops the drawing and empties the map's hallway list, and the
                ' preview shows what was drawn before it. Any other entry whose x or y is not a
                ' number is skipped.
                If Entry = "" Then
                    MsgBox("VERY bad map! Sorry but I cannot recover it from here :(", MsgBoxStyle.Critical)
                    Main._MAP_HALLWAYS.Clear()
                    Exit For
                End If
                Continue For
            End Try
            ' An entry without a type is skipped too.
            If Split(Entry, ":!:").Length < 3 Then Continue For
            If Split(Entry, ":!:").GetValue(2).ToString = "Hallway" Then
                Pic_Ac_Memory_GHX.DrawImage(My.Resources._3D_Hallway, x, y, 32, 32)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Intersection" Then
                Pic_Ac_Memory_GHX.DrawImage(My.Resources._3D_Intersection, x, y, 32, 32)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Small Hallway H" Then
                TileGHX.Clear(Color.Black)
                ' The art fills the middle strip, columns 8 to 23 of 32. The 90 degree turn lays
                ' that strip horizontally.
                TileGHX.DrawImage(My.Resources._3D_SmallwayConnection, 8, 0, 16, 32)
                ' Tile now names the clone, while TileGHX still draws on the unrotated bitmap. The
                ' next entry gets a fresh tile.
                Tile = Tile.Clone()
                Tile.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Small Hallway V" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_SmallwayConnection, 8, 0, 16, 32)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Curve DR" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_Curve, 0, 0, 32, 32)
                Tile = Tile.Clone()
                ' Rotate180FlipX is a vertical flip, and the extra horizontal flip makes the pair
                ' a half turn.
                Tile.RotateFlip(RotateFlipType.Rotate180FlipX)
                Tile.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Curve DL" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_Curve, 0, 0, 32, 32)
                Tile = Tile.Clone()
                ' A vertical flip alone, unlike Curve DR.
                Tile.RotateFlip(RotateFlipType.Rotate180FlipX)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Curve UR" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_Curve, 0, 0, 32, 32)
                Tile = Tile.Clone()
                ' A horizontal flip alone, so the curve only swaps left for right.
                Tile.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Curve UL" Then
                ' The curve art's own orientation needs no tile, so it is drawn straight onto the
                ' canvas.
                Pic_Ac_Memory_GHX.DrawImage(My.Resources._3D_Curve, x, y, 32, 32)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "HallToSmallWay L->R" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_SmallToHallwayConnection, 0, 0, 32, 32)
                Tile = Tile.Clone()
                ' Rotate270FlipX mirrors the tile across its diagonal from top right to bottom
                ' left. R->L adds a horizontal flip to this.
                Tile.RotateFlip(RotateFlipType.Rotate270FlipX)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "HallToSmallWay R->L" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_SmallToHallwayConnection, 0, 0, 32, 32)
                Tile = Tile.Clone()
                Tile.RotateFlip(RotateFlipType.Rotate270FlipX)
                Tile.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "HallToSmallWay U->D" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_SmallToHallwayConnection, 0, 0, 32, 32)
                Tile = Tile.Clone()
                Tile.RotateFlip(RotateFlipType.Rotate180FlipX)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "HallToSmallWay D->U" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_SmallToHallwayConnection, 0, 0, 32, 32)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Corner DR" Then
                TileGHX.Clear(Color.Black)
                ' The 24 x 24 art sits in the top left of a black tile. The half turn moves it to
                ' the bottom right. DL's vertical flip puts it bottom left, UR's horizontal flip
                ' top right, and UL leaves it in place.
                TileGHX.DrawImage(My.Resources._3D_CornerConnection, 0, 0, 24, 24)
                Tile = Tile.Clone()
                Tile.RotateFlip(RotateFlipType.Rotate180FlipX)
                Tile.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Corner DL" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_CornerConnection, 0, 0, 24, 24)
                Tile = Tile.Clone()
                Tile.RotateFlip(RotateFlipType.Rotate180FlipX)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Corner UR" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_CornerConnection, 0, 0, 24, 24)
                Tile = Tile.Clone()
                Tile.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Corner UL" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_CornerConnection, 0, 0, 24, 24)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Intersection3 L-U-R" Then
                TileGHX.Clear(Color.Black)
                ' The art covers columns 8 to 31, leaving an 8 pixel black strip on the left.
                ' Flipping then turning 90 degrees clockwise moves that strip to the bottom.
                ' L-D-R's turn alone puts it on top, and U-R-D's flip alone puts it on the right.
                TileGHX.DrawImage(My.Resources._3D_Intersection3Connection, 8, 0, 24, 32)
                Tile = Tile.Clone()
                Tile.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Tile.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Intersection3 L-D-R" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_Intersection3Connection, 8, 0, 24, 32)
                Tile = Tile.Clone()
                Tile.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Intersection3 U-L-D" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_Intersection3Connection, 8, 0, 24, 32)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            ElseIf Split(Entry, ":!:").GetValue(2).ToString = "Intersection3 U-R-D" Then
                TileGHX.Clear(Color.Black)
                TileGHX.DrawImage(My.Resources._3D_Intersection3Connection, 8, 0, 24, 32)
                Tile = Tile.Clone()
                Tile.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Pic_Ac_Memory_GHX.DrawImage(Tile, x, y)
            End If
            DoneCount = DoneCount + 1
            ' Division here is floating point, and CInt rounds. For example, entry 1 of 3 gives
            ' 33, and the last entry gives 100. An empty list never enters the loop, so EntryCount
            ' is never zero here.
            WaitBar.ProgressBar.Value = CInt(DoneCount / EntryCount * 100)
            WaitBar.Refresh()
            ' Pumping messages after each entry keeps the window and progress bar repainting
            ' during a long draw.
            My.Application.DoEvents()
        Next

        WaitBar.Text = "Compiling map, please wait..."
        WaitBar.Close()
        ' Hands the finished canvas to the viewport, replacing the 1 x 1 placeholder.
        Viewport.Image = Pic_Ac_Memory_BMP
    End Sub
End Class
