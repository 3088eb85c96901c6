' Builds the 32-by-32 pixel tile images for the map editor's parts, the grid overlay and the "NR"
' icon, and turns the mouse position into a grid cell. The shape functions all share one pattern:
' a new bitmap takes its resolution from a throwaway bitmap's Graphics, then gets painted through
' a Graphics of its own. MouseToViewportPos and DrawGrid both use 32 pixels as the cell size.
' DrawOther walks the part strings in Main._MAP_HALLWAYS and stamps the matching tile image from
' Main's IMG_ fields onto the caller's Graphics.
Imports System.Drawing.Drawing2D
Public Class EditorResources
    Public Shared CompileStarted As Boolean = False
    Public Shared Function CreateSelectionMapEditorBox() As Bitmap
        ' The throwaway 32x32 bitmap only supplies a Graphics, so the returned bitmap takes that
        ' Graphics' resolution. Drawing then goes through a second Graphics made from the returned
        ' bitmap. Every Create function below repeats this.
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateSelectionMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateSelectionMapEditorBox)
        Dim NewPen As New Pen(Preferences.Pref_GridSelectionColor, 3)
        ' The pen is 3 pixels wide and centred on the rectangle's outline, which runs along pixel
        ' 0 and pixel 32. Part of each stroke therefore falls outside the 32-pixel tile and is
        ' clipped.
        GHX.DrawRectangle(NewPen, New Rectangle(0, 0, 32, 32))
        Return CreateSelectionMapEditorBox
    End Function
    Public Shared Function CreateHallwayMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateHallwayMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateHallwayMapEditorBox)
        ' The hallway fills the whole tile, so neighbouring hallway cells join with no gap.
        GHX.FillRectangle(Brushes.Blue, New RectangleF(0, 0, 32, 32))
        Return CreateHallwayMapEditorBox
    End Function
    Public Shared Function CreateIntersectionMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateIntersectionMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateIntersectionMapEditorBox)
        ' Two 16-pixel bands centred on the tile (8 to 24) cross to form a plus that reaches all
        ' four sides.
        GHX.FillRectangle(Brushes.Violet, New RectangleF(0, 8, 32, 16))
        GHX.FillRectangle(Brushes.Violet, New RectangleF(8, 0, 16, 32))
        Return CreateIntersectionMapEditorBox
    End Function
    Public Shared Function CreateSmallHallway_HMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateSmallHallway_HMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateSmallHallway_HMapEditorBox)
        ' A horizontal band 16 pixels tall, from y 8 to 24. It lines up with the arms of the
        ' intersection and corner tiles.
        GHX.FillRectangle(Brushes.DarkViolet, New RectangleF(0, 8, 32, 16))
        Return CreateSmallHallway_HMapEditorBox
    End Function
    Public Shared Function CreateSmallHallway_VMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateSmallHallway_VMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateSmallHallway_VMapEditorBox)
        ' The vertical twin of the band above, from x 8 to 24.
        GHX.FillRectangle(Brushes.DarkViolet, New RectangleF(8, 0, 16, 32))
        Return CreateSmallHallway_VMapEditorBox
    End Function
    Public Shared Function CreateCurve_ULMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateCurve_ULMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateCurve_ULMapEditorBox)
        ' FillPie measures angles clockwise from the positive x axis. The 68x68 box starting at
        ' -36 has its centre at (-2, -2) and a radius of 34. Sweeping from 0 to 90 degrees fills
        ' its lower-right quarter, which is the part inside the tile, so the arc bulges out from
        ' the top-left corner.
        GHX.FillPie(Brushes.Green, New Rectangle(-36, -36, 32 * 2 + 4, 32 * 2 + 4), 0, 90)
        Return CreateCurve_ULMapEditorBox
    End Function
    Public Shared Function CreateCurve_DRMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateCurve_DRMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateCurve_DRMapEditorBox)
        ' The box centre is (0 + 68/2, -1 + 65/2) = (34, 31.5), just past the bottom-right corner.
        ' Starting at -90 (straight up) and sweeping -90 counter-clockwise to west fills the
        ' upper-left quarter, the part inside the tile.
        GHX.FillPie(Brushes.Green, New Rectangle(0, -1, 32 * 2 + 4, 32 * 2 + 1), -90, -90)
        Return CreateCurve_DRMapEditorBox
    End Function
    Public Shared Function CreateCurve_DLMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateCurve_DLMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateCurve_DLMapEditorBox)
        ' The centre is (-36 + 34, 31.5) = (-2, 31.5), beyond the bottom-left corner. Sweeping +90
        ' from -90 runs from up to east and fills the upper-right quarter inside the tile.
        GHX.FillPie(Brushes.Green, New Rectangle(-36, -1, 32 * 2 + 4, 32 * 2 + 1), -90, +90)
        Return CreateCurve_DLMapEditorBox
    End Function
    Public Shared Function CreateCurve_URMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateCurve_URMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateCurve_URMapEditorBox)
        ' The 64x64 box at (0, -32) has its centre exactly on the top-right corner (32, 0) and a
        ' radius of 32. Sweeping from 90 (down) to 180 (west) fills the lower-left quarter, which
        ' covers the tile.
        GHX.FillPie(Brushes.Green, New Rectangle(0, -32, 32 * 2, 32 * 2), 90, 90)
        Return CreateCurve_URMapEditorBox
    End Function
    Public Shared Function CreateHallToSmallWay_LRMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateHallToSmallWay_LRMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateHallToSmallWay_LRMapEditorBox)
        ' The full-width hall fills the left half and narrows to the small way on the right.
        GHX.FillRectangle(Brushes.MediumBlue, New RectangleF(0, 0, 16, 32))
        GHX.FillRectangle(Brushes.MediumBlue, New RectangleF(16, 8, 16, 16))
        Return CreateHallToSmallWay_LRMapEditorBox
    End Function
    Public Shared Function CreateHallToSmallWay_RLMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateHallToSmallWay_RLMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateHallToSmallWay_RLMapEditorBox)
        ' The mirror of L->R: the full-height hall takes the right half and the 16-pixel way runs
        ' out to the left edge.
        GHX.FillRectangle(Brushes.MediumBlue, New RectangleF(16, 0, 16, 32))
        GHX.FillRectangle(Brushes.MediumBlue, New RectangleF(0, 8, 16, 16))
        Return CreateHallToSmallWay_RLMapEditorBox
    End Function
    Public Shared Function CreateHallToSmallWay_UDMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateHallToSmallWay_UDMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateHallToSmallWay_UDMapEditorBox)
        ' The full-width hall fills the top half and a 16-pixel arm, x 8 to 24, continues down to
        ' the bottom edge.
        GHX.FillRectangle(Brushes.MediumBlue, New RectangleF(0, 0, 32, 16))
        GHX.FillRectangle(Brushes.MediumBlue, New RectangleF(8, 16, 16, 16))
        Return CreateHallToSmallWay_UDMapEditorBox
    End Function
    Public Shared Function CreateHallToSmallWay_DUMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateHallToSmallWay_DUMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateHallToSmallWay_DUMapEditorBox)
        ' The mirror of U->D: the hall fills the bottom half and the narrow arm runs up to the top
        ' edge.
        GHX.FillRectangle(Brushes.MediumBlue, New RectangleF(0, 16, 32, 16))
        GHX.FillRectangle(Brushes.MediumBlue, New RectangleF(8, 0, 16, 16))
        Return CreateHallToSmallWay_DUMapEditorBox
    End Function
    Public Shared Function CreateCorner_DRMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateCorner_DRMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateCorner_DRMapEditorBox)
        ' Two 16-pixel arms meet in the middle of the tile and run out to the two named sides.
        GHX.FillRectangle(Brushes.DarkOrange, New RectangleF(8, 8, 16, 24))
        GHX.FillRectangle(Brushes.DarkOrange, New RectangleF(8, 8, 24, 16))
        Return CreateCorner_DRMapEditorBox
    End Function
    Public Shared Function CreateCorner_DLMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateCorner_DLMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateCorner_DLMapEditorBox)
        ' The arms overlap on the square from 8 to 24. The horizontal arm here starts at x 0, so
        ' it reaches the left side instead of the right.
        GHX.FillRectangle(Brushes.DarkOrange, New RectangleF(8, 8, 16, 24))
        GHX.FillRectangle(Brushes.DarkOrange, New RectangleF(0, 8, 24, 16))
        Return CreateCorner_DLMapEditorBox
    End Function
    Public Shared Function CreateCorner_URMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateCorner_URMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateCorner_URMapEditorBox)
        ' The vertical arm starts at y 0 and stops at 24, so it reaches the top. The horizontal
        ' arm runs from x 8 to 32, out to the right.
        GHX.FillRectangle(Brushes.DarkOrange, New RectangleF(8, 0, 16, 24))
        GHX.FillRectangle(Brushes.DarkOrange, New RectangleF(8, 8, 24, 16))
        Return CreateCorner_URMapEditorBox
    End Function
    Public Shared Function CreateCorner_ULMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateCorner_ULMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateCorner_ULMapEditorBox)
        ' Up and left: the vertical arm runs from y 0 to 24 and the horizontal arm from x 0 to 24.
        GHX.FillRectangle(Brushes.DarkOrange, New RectangleF(8, 0, 16, 24))
        GHX.FillRectangle(Brushes.DarkOrange, New RectangleF(0, 8, 24, 16))
        Return CreateCorner_ULMapEditorBox
    End Function
    Public Shared Function CreateIntersection3_LURMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateIntersection3_LURMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateIntersection3_LURMapEditorBox)
        ' A full band through the middle and one arm out to the third named side.
        GHX.FillRectangle(Brushes.Violet, New RectangleF(0, 8, 32, 16))
        GHX.FillRectangle(Brushes.Violet, New RectangleF(8, 0, 16, 16))
        Return CreateIntersection3_LURMapEditorBox
    End Function
    Public Shared Function CreateIntersection3_LDRMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateIntersection3_LDRMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateIntersection3_LDRMapEditorBox)
        GHX.FillRectangle(Brushes.Violet, New RectangleF(0, 8, 32, 16))
        ' The arm here covers y 16 to 32, so the third opening is the bottom side.
        GHX.FillRectangle(Brushes.Violet, New RectangleF(8, 16, 16, 16))
        Return CreateIntersection3_LDRMapEditorBox
    End Function
    Public Shared Function CreateIntersection3_ULDMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateIntersection3_ULDMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateIntersection3_ULDMapEditorBox)
        ' The full band is vertical here, and the arm from x 0 to 16 opens the left side.
        GHX.FillRectangle(Brushes.Violet, New RectangleF(8, 0, 16, 32))
        GHX.FillRectangle(Brushes.Violet, New RectangleF(0, 8, 16, 16))
        Return CreateIntersection3_ULDMapEditorBox
    End Function
    Public Shared Function CreateIntersection3_URDMapEditorBox() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateIntersection3_URDMapEditorBox = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateIntersection3_URDMapEditorBox)
        ' The arm from x 16 to 32 opens the right side of the vertical band.
        GHX.FillRectangle(Brushes.Violet, New RectangleF(8, 0, 16, 32))
        GHX.FillRectangle(Brushes.Violet, New RectangleF(16, 8, 16, 16))
        Return CreateIntersection3_URDMapEditorBox
    End Function
    ''' <summary>
    ''' Returns the top-left pixel of the grid cell under the cursor, in Viewport client
    ''' coordinates. As a side effect it rewrites Main.InfoLabel1MousePos with the cell, its pixel
    ''' range and its UED values.
    ''' </summary>
    Public Shared Function MouseToViewportPos(ByVal MousePos As Point) As PointF
        ' The cursor is read from Control.MousePosition at the moment of the call and converted
        ' from screen to Viewport client coordinates. Dividing by 32 then gives fractional cell
        ' units.
        MouseToViewportPos = Main.Viewport.PointToClient(Control.MousePosition)
        MouseToViewportPos.X = MouseToViewportPos.X / 32
        MouseToViewportPos.Y = MouseToViewportPos.Y / 32
        ' Math.Floor picks the containing cell. Client (70, 40) gives 2.1875 and 1.25, so cell
        ' (2, 1). A cell's first pixel belongs to it: pixel 32 gives cell 1 and pixel 64 cell 2.
        Main.InfoLabel1MousePos.Text = "GridX: " & Math.Floor(MouseToViewportPos.X).ToString & "  GridY: " & Math.Floor(MouseToViewportPos.Y).ToString & " | "
        ' Multiplying the floored cell back by 32 snaps the point to the cell's first pixel.
        ' Client (70, 40) becomes (64, 32), and the label shows 64->96 and 32->64.
        MouseToViewportPos.X = Math.Floor(MouseToViewportPos.X) * 32
        MouseToViewportPos.Y = Math.Floor(MouseToViewportPos.Y) * 32
        With Main.InfoLabel1MousePos
            .Text &= "X: " & MouseToViewportPos.X.ToString & "->" & (MouseToViewportPos.X + 32).ToString & "  Y: " & MouseToViewportPos.Y.ToString & "->" & (MouseToViewportPos.Y + 32).ToString
        End With
        With Main.InfoLabel1MousePos
            ' Each cell counts as 256 UED units, shown with a leading minus. Pixel X 64 is cell 2,
            ' so the label reads "-512.000000".
            .Text &= " | UED(X): -" & (MouseToViewportPos.X / 32 * 256).ToString & ".000000  UED(Y): -" & (MouseToViewportPos.Y / 32 * 256).ToString & ".000000"
        End With

    End Function
    ''' <summary>
    ''' Paints grid lines, and optionally a "row:column" label in each cell, onto a new bitmap sized
    ''' MapWidth*32 by MapHeight*32. The caller owns the bitmap it gets back. With a width or height
    ''' of zero the Bitmap constructor throws.
    ''' </summary>
    Public Shared Function DrawGrid(ByVal DrawID As Boolean)
        Dim GridBitmap As Bitmap
        ' Scratch exists only to supply a Graphics whose resolution GridBitmap takes. Both are
        ' disposed right after, since drawing uses a fresh Graphics on GridBitmap.
        Dim Scratch As New Bitmap(Main.MapWidth * 32, Main.MapHeight * 32)
        Dim GHX As Graphics = Graphics.FromImage(Scratch)
        GridBitmap = New Bitmap(Main.MapWidth * 32, Main.MapHeight * 32, GHX)
        GHX.Dispose()
        Scratch.Dispose()
        GHX = Graphics.FromImage(GridBitmap)
        Dim X As Integer = 0
        Dim Y As Integer = 0
        ' The 2-pixel pen is centred on each line, so the line at pixel 0 loses half its width to
        ' clipping.
        Dim GridPen As New Pen(Preferences.Pref_GridForegroundColor, 2)
        Dim GRID_POS As Point
        ' X counts columns and Y counts rows. Lines are drawn only on each cell's left and top
        ' edge, so the right and bottom map borders get none.
        While X < Main.MapWidth
            GRID_POS.X = X * 32
            GHX.DrawLine(GridPen, GRID_POS.X, 0, GRID_POS.X, Main.MapHeight * 32)
            X += 1
        End While
        While Y < Main.MapHeight
            GRID_POS.Y = Y * 32
            GHX.DrawLine(GridPen, 0, GRID_POS.Y, Main.MapWidth * 32, GRID_POS.Y)
            Y += 1
        End While
        If DrawID Then
            X = 0
            Y = 0
            GRID_POS = New Point(0, 0)
            Dim SmallFont As New Font("Arial", 6, FontStyle.Regular)
            Dim IDFont As New Font("Arial", 8, FontStyle.Regular)
            ' The outer loop walks columns and the inner loop walks rows, and Y is reset after
            ' each column. Every cell gets exactly one label, drawn at its top-left pixel.
            While X < Main.MapWidth
                While Y < Main.MapHeight
                    ' Once a row or column index passes 99, the label holds a three-digit number.
                    ' The 6-point font keeps it inside the 32-pixel cell, so cell row 5, column
                    ' 100 draws "5:100" small.
                    If X > 99 Or Y > 99 Then
                        GHX.DrawString("" & Y.ToString & ":" & X.ToString, SmallFont, Brushes.Blue, X * 32, Y * 32)
                    Else
                        GHX.DrawString("" & Y.ToString & ":" & X.ToString, IDFont, Brushes.Blue, X * 32, Y * 32)
                    End If
                    Y += 1
                End While
                Y = 0
                X += 1
            End While
            SmallFont.Dispose()
            IDFont.Dispose()
        End If
        GridPen.Dispose()
        GHX.Dispose()
        Return GridBitmap
    End Function
    ''' <summary>
    ''' Writes "NR" in 15-point blue Arial, 5 pixels down from the top of a 32x32 tile.
    ''' </summary>
    Public Shared Function CreateGridNRicon() As Bitmap
        Dim GHX As Graphics = Graphics.FromImage(New Bitmap(32, 32))
        CreateGridNRicon = New Bitmap(32, 32, GHX)
        GHX = Graphics.FromImage(CreateGridNRicon)
        GHX.DrawString("NR", New Font("Arial", 15, FontStyle.Regular), Brushes.Blue, 0, 5)
        Return CreateGridNRicon
    End Function
    ''' <summary>
    ''' Each entry is read as "X:!:Y:!:Type", with X and Y used as pixel offsets and not as cell
    ''' numbers. "64:!:32:!:Hallway" puts the hallway tile at pixels (64, 32), which is cell (2, 1).
    ''' Tiles already drawn stay on GHX even if a later entry stops the loop.
    ''' </summary>
    Public Shared Sub DrawOther(ByRef GHX As Graphics)
        Dim CurX As Integer = 0
        Dim CurY As Integer = 0
        For Each M As String In Main._MAP_HALLWAYS
            Try
                ' CInt accepts numeric text, so "64" parses. An entry with only one field throws
                ' when GetValue(1) is read and lands in the handler below.
                CurX = CInt(Split(M, ":!:").GetValue(0))
                CurY = CInt(Split(M, ":!:").GetValue(1))

            Catch ex As Exception
                ' An empty entry clears the whole list. Leaving at once stops the loop from going
                ' on over the list it has just cleared. Any other entry whose X or Y is not a
                ' number is skipped.
                If M = "" Then
                    MsgBox("VERY bad map! Sorry but I cannot recover it from here :(", MsgBoxStyle.Critical)
                    Main._MAP_HALLWAYS.Clear()
                    Exit Sub
                End If
                Continue For
            End Try

            Try
                ' The type must equal one of these names exactly. An unmatched name draws nothing
                ' and raises no error. An entry with only two fields makes GetValue(2) throw, and
                ' that is caught by the handler below.
                If Split(M, ":!:").GetValue(2).ToString = "Hallway" Then
                    GHX.DrawImage(Main.IMG_MapHallway, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Intersection" Then
                    GHX.DrawImage(Main.IMG_MapIntersection, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Small Hallway H" Then
                    GHX.DrawImage(Main.IMG_MapSmallHallway_H, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Small Hallway V" Then
                    GHX.DrawImage(Main.IMG_MapSmallHallway_V, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Curve DR" Then
                    GHX.DrawImage(Main.IMG_MapCurve_DR, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Curve DL" Then
                    GHX.DrawImage(Main.IMG_MapCurve_DL, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Curve UR" Then
                    GHX.DrawImage(Main.IMG_MapCurve_UR, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Curve UL" Then
                    GHX.DrawImage(Main.IMG_MapCurve_UL, CurX, CurY)

                ElseIf Split(M, ":!:").GetValue(2).ToString = "HallToSmallWay L->R" Then
                    GHX.DrawImage(Main.IMG_MapHallToSmallWay_LR, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "HallToSmallWay R->L" Then
                    GHX.DrawImage(Main.IMG_MapHallToSmallWay_RL, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "HallToSmallWay U->D" Then
                    GHX.DrawImage(Main.IMG_MapHallToSmallWay_UD, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "HallToSmallWay D->U" Then
                    GHX.DrawImage(Main.IMG_MapHallToSmallWay_DU, CurX, CurY)


                ElseIf Split(M, ":!:").GetValue(2).ToString = "Corner DR" Then
                    GHX.DrawImage(Main.IMG_MapCorner_DR, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Corner DL" Then
                    GHX.DrawImage(Main.IMG_MapCorner_DL, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Corner UR" Then
                    GHX.DrawImage(Main.IMG_MapCorner_UR, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Corner UL" Then
                    GHX.DrawImage(Main.IMG_MapCorner_UL, CurX, CurY)

                ElseIf Split(M, ":!:").GetValue(2).ToString = "Intersection3 L-U-R" Then
                    GHX.DrawImage(Main.IMG_MapIntersection3_LUR, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Intersection3 L-D-R" Then
                    GHX.DrawImage(Main.IMG_MapIntersection3_LDR, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Intersection3 U-L-D" Then
                    GHX.DrawImage(Main.IMG_MapIntersection3_ULD, CurX, CurY)
                ElseIf Split(M, ":!:").GetValue(2).ToString = "Intersection3 U-R-D" Then
                    GHX.DrawImage(Main.IMG_MapIntersection3_URD, CurX, CurY)
                End If
            Catch ex As Exception
                ' Answering Yes clears the whole parts list and leaves at once, so the loop never
                ' resumes over the cleared list. Answering No moves on to the next entry.
                If MsgBox("I don't feel so good :(  That was not very tasty :(" & vbCr & "The reason is that something messed up my map parts list" & vbCr & "of the current map.. Clean it up?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Main._MAP_HALLWAYS.Clear()
                    Exit Sub
                End If
            End Try
        Next
    End Sub
End Class
