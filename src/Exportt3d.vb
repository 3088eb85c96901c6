''' <summary>
''' Turns the piece list in Main._MAP_HALLWAYS into a .t3d text map of subtracting brush actors,
''' each optionally followed by a PathNode actor. Export writes a LevelInfo header, then parses each
''' X:!:Y:!:Type entry, scales its position and calls one brush sub plus AddPathNode. The Add subs
''' share state with Export only through the Shared AllTheText buffer: they append to it, and Export
''' writes it out and clears it after every piece. Each brush sub emits a fixed polygon list around
''' its own origin, so a piece is placed by its Location and, for rotatable shapes, a Yaw. Export
''' also disables Main, shows WaitBar and sets EditorResources.CompileStarted, undoing all three on
''' both exit paths.
''' </summary>
Public Class Exportt3d

    ''' <summary>
    ''' Shared text buffer. Every Add sub appends to it, and Export writes it to the file and
    ''' empties it. The Add subs never touch the file, so anything they append stays here until
    ''' Export flushes it. Calling an Add sub outside Export just grows this string. Because it is
    ''' Shared, two exports running at once would mix their text.
    ''' </summary>
    Public Shared AllTheText As String = ""

    ''' <summary>
    ''' Writes the whole map to Filepath in this order: header, Brush0 when needed, then one brush
    ''' per entry of Main._MAP_HALLWAYS (two for an Intersection). Each brush is followed by a
    ''' PathNode when CreatePathNodes is True, and End Map closes the file. Brush and Model names
    ''' come from CubeNumber and node names from NodeNumber, and both sets must stay unique within
    ''' the file. The export runs on the UI thread while the progress window is shown.
    ''' </summary>
    Public Shared Sub Export(Filepath As String, CreatePathNodes As Boolean)
        ' AllTheText is Shared and keeps its value between calls, so it is cleared before the
        ' header is built.
        AllTheText = ""
        ' Every line in the file ends with a carriage return only (vbCr), not CR LF. Every Add sub
        ' follows the same rule, so new lines should use vbCr too to keep the file uniform. This
        ' Begin Map is closed by the End Map written at the end of Export.
        AllTheText = AllTheText & "Begin Map" & vbCr
        ' LevelInfo0 and MyLevel named here are referred to by the Level, XLevel and Region lines
        ' of every actor below, and MyLevel also appears in each Brush=Model line. Renaming either
        ' one means changing all of those strings.
        AllTheText = AllTheText & "Begin Actor Class=LevelInfo Name=LevelInfo0" & vbCr
        ' The LevelInfo property values written here are fixed text that depends on nothing passed
        ' to Export. Every exported file therefore starts with the same header lines, and on a
        ' given machine the same bytes, since the header goes through WriteAllText with
        ' Encoding.Default.
        AllTheText = AllTheText & "    TimeSeconds=124.273033" & vbCr
        ' Each doubled quote inside the VB string literal produces a single quote character in the
        ' output, so this value reaches the file enclosed in plain quote marks. Removing one quote
        ' of a pair would end the literal early and the line would no longer compile.
        AllTheText = AllTheText & "    LevelEnterText=""Created using Unreal dungeon maker, by Sam Example""" & vbCr
        AllTheText = AllTheText & "    AIProfile(0)=2298" & vbCr
        AllTheText = AllTheText & "    Level=LevelInfo'MyLevel.LevelInfo0'" & vbCr
        AllTheText = AllTheText & "    XLevel=Level'MyLevel.MyLevel'" & vbCr
        AllTheText = AllTheText & "    Tag=LevelInfo" & vbCr
        ' This same Region text is written into every brush actor and every PathNode below, so all
        ' actors in the file name LevelInfo0 as their zone. Renaming the LevelInfo actor means
        ' editing the string here and again inside each Add sub.
        AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
        ' Name repeats the name given on the Begin Actor line for this actor. The two strings are
        ' typed separately, so nothing in code keeps them equal; a rename has to touch both, plus
        ' every reference to LevelInfo0 elsewhere in the class.
        AllTheText = AllTheText & "    Name=LevelInfo0" & vbCr
        ' Only the LevelInfo actor ends here. Begin Map stays open across every piece that
        ' follows, so everything the Add subs produce lands inside the map block.
        AllTheText = AllTheText & "End Actor" & vbCr

        ' X and Y are declared once and reassigned from the current entry at the start of each
        ' loop pass, before any use, so no value carries from one entry into the next. They hold
        ' raw map values; the scaling to brush units happens inside each call's argument list, not
        ' in these variables.
        Dim X As Integer = 0
        Dim Y As Integer = 0
        ' CubeNumber counts brush numbers and NodeNumber counts path node numbers, and they
        ' advance separately. An Intersection uses two brush numbers but one node number, and
        ' Brush0 has no node.
        Dim CubeNumber As Integer = 0
        ' NodeNumber starts at 0 whatever happens with Brush0, because Brush0 gets no PathNode, so
        ' the first recognised entry always produces PathNode0. When Brush0 is written the first
        ' piece is Brush1, so brush and node numbers are offset by one from the very first piece.
        Dim NodeNumber As Integer = 0
        ' Owner keeps the progress window in front of Main and makes it minimise together with
        ' Main.
        WaitBar.Owner = Main
        ' Show returns at once instead of waiting for the window to close, so Export keeps running
        ' on the same thread while the window is visible. The window repaints during the Refresh
        ' and DoEvents calls below rather than on its own, since this thread is busy with the
        ' export in between.
        WaitBar.Show()
        ' Disabled so the progress window takes no input; it only shows progress, and it is enabled
        ' again and closed from code on both paths, since a disabled form does not close.
        WaitBar.Enabled = False
        ' The Owner and Show calls sit before this Try, so an exception from them is not caught
        ' here; at that point Main is still enabled and CompileStarted untouched. From here on,
        ' any exception lands in the Catch at the bottom, which re-enables Main, closes the window
        ' and resets CompileStarted.
        Try
            ' Main is disabled before the first DoEvents. DoEvents handles waiting window messages
            ' in the middle of this method, so an enabled Main could start a second Export. That
            ' second run would share AllTheText and reset CompileStarted, CubeNumber and the file
            ' under the first one.
            Main.Enabled = False
            ' Refresh and DoEvents let the now disabled Main and the new progress window paint
            ' before the long work starts.
            Main.Refresh()
            ' This is the only DoEvents before the file work starts. The others run once per entry
            ' inside the loop, each just before that entry is parsed, so every pass gives the
            ' windows one chance to handle their queued messages.
            System.Windows.Forms.Application.DoEvents()
            ' The Catch below swallows the exception, so nothing after End Try can tell whether
            ' the delete worked. The code relies on WriteAllText replacing the file's contents
            ' either way, rather than on the file actually being gone.
            Try
                ' A failed delete only gives a warning and the export carries on. WriteAllText
                ' then replaces the file's contents. If the file still cannot be written, that
                ' exception goes to the outer Catch.
                If My.Computer.FileSystem.FileExists(Filepath) = True Then
                    ' FileExists is checked first so DeleteFile runs only when a file is present
                    ' at the path. For a new path the check is False, nothing is deleted, and
                    ' WriteAllText below creates the file.
                    My.Computer.FileSystem.DeleteFile(Filepath)
                End If
            Catch ex As Exception
                ' MsgBox is modal, so the export waits here until the warning is dismissed and no
                ' map text is written meanwhile. The fixed text and ex.Message are joined with
                ' vbCr, the same line break the map text uses.
                MsgBox("I doubt this will go right, but lets give it a try.. :S" & vbCr & ex.Message, MsgBoxStyle.Critical)
            End Try
            'Starting compiling
            System.IO.File.WriteAllText(Filepath, AllTheText, System.Text.Encoding.Default)
            ' The header is written with WriteAllText, which creates the file or replaces its
            ' contents. Everything after it is added with AppendAllText. Clearing the buffer here
            ' keeps the header from being written a second time by the first append.
            AllTheText = ""
            ' Brush0 is a full cube written at Location (-200,-200), and it is added only when
            ' CompileStarted is False. Brush numbering then continues at 1. Brush0 is appended to
            ' AllTheText after the header has already gone to the file. It therefore reaches the
            ' file with the first piece's flush, or with End Map when the list is empty.
            If EditorResources.CompileStarted = False Then
                ' The 200 values are brush units passed straight in, not map values run through X
                ' / 32 * 256. Brush0's centre at (-200,-200) therefore falls off the 256 grid the
                ' pieces use: map entries at 0 and 32 land at 0 and -256, so Brush0 sits between
                ' those two positions on both axes.
                AddACube(0, 200, 200)
                ' Setting CubeNumber to 1 right after Brush0 makes the first list piece Brush1
                ' with Model1. Left at 0, that piece would reuse the Brush0 and Model0 names
                ' already waiting in the buffer.
                CubeNumber = 1
                ' CompileStarted is set back to False on both the normal path and the error path.
                ' Brush0 is therefore written at the start of every export that begins from the
                ' normal state.
                EditorResources.CompileStarted = True
            End If
            ' Count is read once, before the loop. Only the Intersection branch changes this total
            ' afterwards.
            Dim ProgressBarItemsTotal As Integer = Main._MAP_HALLWAYS.Count
            ' Entries are read as Strings in list order, and that order alone decides each piece's
            ' Brush and PathNode numbers. Moving one entry to another position renumbers every
            ' actor written after it, while the geometry of each piece stays the same because it
            ' depends only on the entry's own fields.
            For Each Item As String In Main._MAP_HALLWAYS
                ' The bar is set before each piece is written, from a Double ratio. Math.Round
                ' rounds halves to the even whole number, and the result becomes an Integer for
                ' Value: 1/8 of 100 is 12.5 and shows 12, while 3/8 is 37.5 and shows 38. An empty
                ' map list never enters the loop, so Total is never zero at this division. If
                ' CompileStarted was already True on entry, Brush0 is skipped, CubeNumber starts
                ' at 0 and the bar runs one step behind.
                WaitBar.ProgressBar.Value = Math.Round((CubeNumber / ProgressBarItemsTotal) * 100)
                ' Without this repaint and the DoEvents after it, the bar would stay still until
                ' the whole export finished.
                WaitBar.Refresh()
                ' The messages handled here include paint requests for WaitBar and Main. Both
                ' windows are disabled at this point, so they can repaint but take no clicks or
                ' key presses while the loop runs.
                Application.DoEvents()
                ' Each entry has the form X:!:Y:!:Type, and Split uses the whole ":!:" text as the
                ' separator. X and Y are turned from text into Integer by late binding. A field
                ' that is not a number, or an entry with fewer than three fields, raises an
                ' exception. That exception ends the whole export in the outer Catch, leaving a
                ' file with no End Map.
                X = Split(Item, ":!:").GetValue(0)
                ' Each field gets its own fresh Split of the whole entry, and only indexes 0, 1
                ' and 2 are ever read. An entry with extra fields, such as
                ' 64:!:32:!:Hallway:!:extra, therefore exports exactly like 64:!:32:!:Hallway,
                ' with the fourth field ignored.
                Y = Split(Item, ":!:").GetValue(1)
                ' Types are matched by whole-string equality, tested top to bottom, so Small
                ' Hallway H never falls into this Hallway branch, and a type with a trailing space
                ' matches nothing and reaches the Else warning. Every recognised branch follows
                ' the same steps: shape sub, AddPathNode at the same spot, append, clear, advance
                ' both counters.
                If Split(Item, ":!:").GetValue(2).ToString = "Hallway" Then
                    ' X / 32 * 256 is floating division, and the result is rounded to Integer when
                    ' passed in. One 32-unit map cell therefore becomes one 256-unit brush cell,
                    ' matching the ±128 extent of every piece. Examples: X=64 gives 512, X=48
                    ' gives 384, X=40 gives 320. The same expression is repeated in every branch,
                    ' and brush and node must get the same value so the node lands on the piece.
                    AddACube(CubeNumber, X / 32 * 256, Y / 32 * 256)
                    ' The node gets the same rounded position as the brush, so it sits at the
                    ' centre of the piece whatever the piece's shape or yaw.
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    ' NodeNumber advances for every recognised piece even when CreatePathNodes is
                    ' False. The names used are therefore PathNode0, PathNode1 and so on, in piece
                    ' order.
                    NodeNumber = NodeNumber + 1
                    ' Writing to the file after every piece keeps AllTheText down to one piece's
                    ' text. Each Add sub rebuilds the whole string for every line it appends, so a
                    ' buffer holding the whole map would grow slower with every piece.
                    ' AppendAllText opens and closes the file on each call. The buffer must be
                    ' cleared right after each call or the same text would be written twice.
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    ' CubeNumber moves on only after the append, so the number the brush just used
                    ' is already in the file. Example: with Brush0 written, a first Hallway
                    ' becomes Brush1 and leaves CubeNumber at 2 for the next piece.
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Intersection" Then
                    ' Both actors written by this call get the same Location. For example, with
                    ' CubeNumber 3 the entry 64:!:96:!:Intersection gives X=512 and Y=768, so
                    ' Brush3 and Brush4 are both written at (X=-512,Y=-768).
                    AddAnIntersection(CubeNumber, X / 32 * 256, Y / 32 * 256)
                    ' The single node uses the same scaled centre as both crossing brushes. In the
                    ' example above it is written at X=-512, Y=-768 and Z=-90, inside the square
                    ' where the two halves overlap.
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    ' NodeNumber rises by one here while CubeNumber rises by two a few lines down,
                    ' so after each Intersection the gap between brush numbers and node numbers
                    ' grows by one more.
                    NodeNumber = NodeNumber + 1
                    ' This one append carries both crossing actors and, when CreatePathNodes is
                    ' True, the node, so all of the crossing's text reaches the file in a single
                    ' write.
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    ' AddAnIntersection writes both Brush{n} and Brush{n+1}, so two numbers are
                    ' used up here. Advancing by one would give the next piece the same Brush and
                    ' Model name as the second half of the crossing.
                    CubeNumber = CubeNumber + 2
                    ' Total grows by one for every Intersection because that piece uses two brush
                    ' numbers. Brush0 takes number 0 first, so before the k-th piece (k from 0)
                    ' CubeNumber is 1 + k + (Intersections so far) and Total is Count +
                    ' (Intersections so far). The ratio therefore never goes above 1 and the bar
                    ' never passes 100. Example with two pieces, the first an Intersection: 1/2
                    ' shows 50, then 3/3 shows 100. Without this line the same map would reach 3/2
                    ' and ask for 150.
                    ProgressBarItemsTotal = ProgressBarItemsTotal + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Small Hallway H" Then
                    ' Small hallways and the four-way Intersection carry no Rotation line. The two
                    ' directions of a small hallway are separate subs instead of one sub with a
                    ' yaw.
                    AddASmallHallway_H(CubeNumber, X / 32 * 256, Y / 32 * 256)
                    ' For example, 16:!:48:!:Small Hallway H gives X=128 and Y=384, so brush and
                    ' node are both written at (X=-128,Y=-384). The node, at the brush's centre,
                    ' lies inside the narrow passage, which spans y ±64 around that same centre.
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    ' AppendAllText is called without an encoding, so it writes UTF-8, while the
                    ' header went through Encoding.Default. Every string this class writes is
                    ' plain ASCII, for which both encodings give the same bytes; a non-ASCII
                    ' character added to the header or to an Add sub could come out differently in
                    ' the two parts.
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    ' Every single-brush branch, this one included, advances CubeNumber by exactly
                    ' one; only the Intersection branch uses two numbers per entry.
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Small Hallway V" Then
                    ' For example, 32:!:0:!:Small Hallway V gives X=256 and Y=0, so Location is
                    ' written as (X=-256.000000,Y=-0.000000). A zero coordinate still gets the
                    ' leading minus sign, because the sign is added as text and is not part of the
                    ' number.
                    AddASmallHallway_V(CubeNumber, X / 32 * 256, Y / 32 * 256)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Curve DR" Then
                    ' Curve labels map to yaw as follows: UL 0, UR 16384, DR 32768, DL 49152.
                    ' Labels at opposite corners (DR and UL, UR and DL) differ by 32768. The brush
                    ' shape never changes; only the Yaw written on the actor does.
                    AddACurve(CubeNumber, X / 32 * 256, Y / 32 * 256, 32768)
                    ' The node sits at the cell centre, which is inside the curve's footprint at
                    ' every yaw: in the brush's own frame the centre is about 181 units from the
                    ' fan corner (128,128), while every point of the cut chain is at least about
                    ' 253 units from that corner.
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    ' NodeNumber is raised only after AddPathNode has put the old value into the
                    ' node's name, so each piece's node carries the count as it stood before that
                    ' piece.
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Curve DL" Then
                    ' For example, 96:!:32:!:Curve DL gives X=768 and Y=256, so the curve is
                    ' written at (X=-768,Y=-256) with Rotation=(Yaw=49152), and its node uses the
                    ' same X and Y.
                    AddACurve(CubeNumber, X / 32 * 256, Y / 32 * 256, 49152)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Curve UR" Then
                    ' Curve UR's actor text differs from Curve DR's only in the Rotation line,
                    ' (Yaw=16384) against (Yaw=32768); the name, Location and polygon list are
                    ' produced the same way.
                    AddACurve(CubeNumber, X / 32 * 256, Y / 32 * 256, 16384)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Curve UL" Then
                    ' Curve UL passes 0, and the Rotation line is still written as (Yaw=0) rather
                    ' than left out, so every curve actor in the file carries a Rotation line.
                    AddACurve(CubeNumber, X / 32 * 256, Y / 32 * 256, 0)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "HallToSmallWay L->R" Then
                    ' HallToSmallWay yaw values: L->R 0, U->D 16384, R->L 32768, D->U 49152. The
                    ' two labels of the same axis differ by 32768.
                    AddAHallToSmallWay(CubeNumber, X / 32 * 256, Y / 32 * 256, 0)
                    ' For example, 0:!:64:!:HallToSmallWay L->R gives X=0 and Y=512, so the piece
                    ' is written at (X=-0.000000,Y=-512.000000) with Yaw 0, the facing in which
                    ' AddAHallToSmallWay's polygon list is written.
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "HallToSmallWay R->L" Then
                    ' Entries need not sit on multiples of 32: 8:!:8:!:HallToSmallWay R->L gives 8
                    ' / 32 * 256 = 64 on each axis, placing the piece a quarter cell off the grid
                    ' at (X=-64,Y=-64) with Yaw 32768.
                    AddAHallToSmallWay(CubeNumber, X / 32 * 256, Y / 32 * 256, 32768)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "HallToSmallWay U->D" Then
                    ' U->D writes Yaw=16384, the same number that Curve UR and Corner DR write;
                    ' between those three branches only the shape sub differs.
                    AddAHallToSmallWay(CubeNumber, X / 32 * 256, Y / 32 * 256, 16384)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "HallToSmallWay D->U" Then
                    ' D->U writes Yaw=49152; with L->R, U->D and R->L this completes the set, so
                    ' each of the four yaw values is used by exactly one HallToSmallWay branch.
                    AddAHallToSmallWay(CubeNumber, X / 32 * 256, Y / 32 * 256, 49152)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Corner DR" Then
                    ' Corner labels map to yaw as UR 0, DR 16384, DL 32768, UL 49152. This pairing
                    ' is not the same as the curve labels', so one table cannot serve both.
                    AddACorner(CubeNumber, X / 32 * 256, Y / 32 * 256, 16384)
                    ' The node at the cell centre is inside the corner's L: the horizontal arm
                    ' spans y ±64 across x -128 to 64, which contains the centre, and a yaw about
                    ' that centre leaves it in place.
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Corner DL" Then
                    ' Corner DL writes Yaw=32768, the same number Curve DR writes; the yaw numbers
                    ' are shared between piece types even though the labels that select them
                    ' differ.
                    AddACorner(CubeNumber, X / 32 * 256, Y / 32 * 256, 32768)
                    ' For example, 160:!:0:!:Corner DL gives X=1280 and Y=0, so the corner and its
                    ' node are placed at (X=-1280,Y=-0).
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Corner UR" Then
                    ' Corner UR writes Yaw=0, which leaves AddACorner's polygon list facing as
                    ' written: horizontal arm reaching local -X, vertical arm reaching local +Y.
                    AddACorner(CubeNumber, X / 32 * 256, Y / 32 * 256, 0)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Corner UL" Then
                    ' Corner UL writes Yaw=49152, the same number as Curve DL and HallToSmallWay
                    ' D->U.
                    AddACorner(CubeNumber, X / 32 * 256, Y / 32 * 256, 49152)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Intersection3 L-D-R" Then
                    ' Intersection3 yaw values: L-D-R 0, U-R-D 16384, L-U-R 32768, U-L-D 49152.
                    AddAnIntersection3(CubeNumber, X / 32 * 256, Y / 32 * 256, 0)
                    ' The node at the centre lies in the T's bar, which spans y ±64 across the
                    ' whole cell width, so it stays inside the three-way piece at every yaw.
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Intersection3 L-U-R" Then
                    ' L-U-R writes Yaw=32768, exactly 32768 more than L-D-R; both use the same
                    ' AddAnIntersection3 polygon list, so only the Rotation line tells them apart
                    ' in the file.
                    AddAnIntersection3(CubeNumber, X / 32 * 256, Y / 32 * 256, 32768)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Intersection3 U-L-D" Then
                    AddAnIntersection3(CubeNumber, X / 32 * 256, Y / 32 * 256, 49152)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                ElseIf Split(Item, ":!:").GetValue(2).ToString = "Intersection3 U-R-D" Then
                    ' U-R-D writes Yaw=16384; across the four Intersection3 branches each of the
                    ' four yaw values is used exactly once.
                    AddAnIntersection3(CubeNumber, X / 32 * 256, Y / 32 * 256, 16384)
                    AddPathNode(NodeNumber, X / 32 * 256, Y / 32 * 256, CreatePathNodes)
                    NodeNumber = NodeNumber + 1
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                Else
                    ' An unknown type only produces a warning, shown once for each such entry, and
                    ' the loop goes on. No brush and no node is written for it, but a pending
                    ' Brush0 is. CubeNumber still advances, leaving that brush number unused, while
                    ' NodeNumber does not.
                    MsgBox("Sorry, but this map is somehow invalid.. Don't expect it to work.." & vbCr & "What the heck is a/an " & Split(Item, ":!:").GetValue(2).ToString & vbCr & "?!", MsgBoxStyle.Exclamation)
                    System.IO.File.AppendAllText(Filepath, AllTheText)
                    AllTheText = ""
                    CubeNumber = CubeNumber + 1
                End If
            Next
            ' End Map closes the Begin Map from the header. It is written only on the normal path.
            ' After an exception the file keeps the header and the pieces flushed so far, without
            ' End Map.
            AllTheText = AllTheText & "End Map" & vbCr
            ' AllTheText is not cleared after this last append, so it keeps the End Map text until
            ' the next Export empties it at its start; any code that reads AllTheText between
            ' exports sees that leftover.
            System.IO.File.AppendAllText(Filepath, AllTheText)
            ' The Catch below repeats these same restores. Any new way out of this Try needs them as
            ' well, or Main stays disabled and the next export skips Brush0.
            WaitBar.Enabled = True
            WaitBar.Close()
            ' Main is enabled again only after End Map has been appended and the progress window
            ' closed, so on the normal path Main takes no input while the file is still
            ' incomplete.
            Main.Enabled = True
            EditorResources.CompileStarted = False
        Catch ex As Exception
            WaitBar.Enabled = True
            WaitBar.Close()
            Main.Enabled = True
            EditorResources.CompileStarted = False
            ' The message box comes after all the restores, so when it appears Main is usable and
            ' the progress window is already gone. ex.Message is whatever the failing step
            ' reported; for an entry such as abc:!:0:!:Hallway it is the message of the failed
            ' string-to-Integer conversion.
            MsgBox("Compilation failed!" & vbCr & ex.Message, MsgBoxStyle.Critical, "Fatal error")
        End Try


    End Sub



    ''' <summary>
    ''' Appends one carving brush: a 256-unit cube centred on its Location, with every vertex at
    ''' ±128 on each axis. It is used for plain Hallway pieces and for Brush0. CubeNumber sets both
    ''' Brush{n} and Model{n}, and the Brush= line near the end must name the same Model as the
    ''' Begin Brush line.
    ''' </summary>
    Public Shared Sub AddACube(ByVal CubeNumber As Integer, ByVal X As Integer, ByVal Y As Integer)
        'This sub adds a cube to the .t3d file
        AllTheText = AllTheText & "Begin Actor Class=Brush Name=Brush" & CubeNumber.ToString & vbCr
        ' CSG_Subtract makes the brush cut empty space out of the level instead of adding solid
        ' matter. Every piece in this file uses it.
        AllTheText = AllTheText & "    CsgOper=CSG_Subtract" & vbCr
        ' MainScale, PostScale, bDynamicLight, Level, XLevel, Tag and Region are the same fixed
        ' lines in AddACube, both small-hallway subs and both actors of AddAnIntersection; only
        ' the Brush and Model numbers and the Location change from actor to actor.
        AllTheText = AllTheText & "    MainScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    PostScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    bDynamicLight=True" & vbCr
        AllTheText = AllTheText & "    Level=LevelInfo'MyLevel.LevelInfo0'" & vbCr
        AllTheText = AllTheText & "    XLevel=Level'MyLevel.MyLevel'" & vbCr
        ' Tag=Brush is identical on every brush, so it does not tell pieces apart; only Name and
        ' the Model reference carry the per-brush number.
        AllTheText = AllTheText & "    Tag=Brush" & vbCr
        AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
        ' The minus sign is added as text in front of the number, so X and Y must be zero or more.
        ' No Z is written, so the brush keeps its default height, and the cube spans Z -128 to
        ' +128 around it.
        AllTheText = AllTheText & "    Location=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000)" & vbCr
        ' The model gets the same number as the actor, so Brush5 always owns Model5; Export's
        ' counter is what keeps those numbers unique across the file.
        AllTheText = AllTheText & "    Begin Brush Name=Model" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "       Begin PolyList" & vbCr
        ' Each polygon gives Origin, Normal, the texture axes TextureU and TextureV, then its
        ' vertices. In every polygon in this file Origin repeats the first Vertex. Normal,
        ' TextureU and TextureV are unit vectors at right angles to each other. Moving a vertex
        ' means checking all of these for each face that uses it.
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The first face is the -X side at x=-128. The four side faces run around the cube as -X,
        ' +Y, +X, -Y, and each begins at the bottom corner where the previous one ended: this face
        ' ends at (-128,128,-128), and the +Y face starts there.
        AllTheText = AllTheText & "             Origin   -00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        ' On all six cube faces TextureU × TextureV equals the Normal; here (0,1,0) × (0,0,-1) =
        ' (-1,0,0). Swapping U and V, or flipping one of them, would make that product point into
        ' the cube instead.
        AllTheText = AllTheText & "             TextureU +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        ' Vertex order follows the Normal: the first edge here is (0,0,256) and the second
        ' (0,256,0), and their cross product (-65536,0,0) points along -X like the Normal. The
        ' same check holds on all six faces of the cube.
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        ' The +Y face at y=128 shares its edge from (-128,128,-128) to (-128,128,128) with the -X
        ' face, so moving either of those corners means editing both faces.
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00001.000000,+00000.000000" & vbCr
        ' Parts written as -00000.000000 are negative zero, the same value as +0, so the sign in
        ' front of a zero part does not change the direction.
        AllTheText = AllTheText & "             TextureU +00001.000000,-00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The +X face at x=128 starts at (128,128,-128), where the +Y face ended.
        AllTheText = AllTheText & "             Origin   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,-00001.000000,+00000.000000" & vbCr
        ' On each side face TextureU is the Normal turned within the XY plane as (Ny, -Nx): the -Y
        ' Normal (0,-1,0) gives (-1,0,0) here, and TextureV points straight down on all four side
        ' faces.
        AllTheText = AllTheText & "             TextureU -00001.000000,-00000.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The top face at z=128 uses the world X and Y directions as TextureU and TextureV; its
        ' edges, (0,-256,0) then (256,0,0), cross to (0,0,65536), pointing up like its Normal.
        AllTheText = AllTheText & "             Origin   -00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The bottom face at z=-128 keeps TextureU along +X but turns TextureV to -Y, so that U ×
        ' V = (0,0,-1) points down with the Normal.
        AllTheText = AllTheText & "             Origin   -00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        ' The cube's list holds six four-sided faces, one per side; the small hallways and each
        ' half of an intersection keep the same six faces with narrower spans.
        AllTheText = AllTheText & "       End PolyList" & vbCr
        AllTheText = AllTheText & "    End Brush" & vbCr
        ' Ties this actor to the brush model defined above, so the number here must match the
        ' Begin Brush Name line.
        AllTheText = AllTheText & "    Brush=Model'MyLevel.Model" & CubeNumber.ToString & "'" & vbCr
        ' Name and the Begin Actor line both come from CubeNumber, so they agree as long as
        ' neither string is edited on its own.
        AllTheText = AllTheText & "    Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "End Actor" & vbCr
    End Sub

    ''' <summary>
    ''' Same layout as AddACube, but Y spans only ±64. The result is a passage 128 wide running the
    ''' full 256 along X, open at both X ends of its cell. Only the Y values differ from the cube;
    ''' the faces, normals and texture axes are the same.
    ''' </summary>
    Public Shared Sub AddASmallHallway_H(ByVal CubeNumber As Integer, ByVal X As Integer, ByVal Y As Integer)
        'This sub adds a small horizontal hallway to the .t3d file
        AllTheText = AllTheText & "Begin Actor Class=Brush Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "    CsgOper=CSG_Subtract" & vbCr
        AllTheText = AllTheText & "    MainScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    PostScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    bDynamicLight=True" & vbCr
        AllTheText = AllTheText & "    Level=LevelInfo'MyLevel.LevelInfo0'" & vbCr
        AllTheText = AllTheText & "    XLevel=Level'MyLevel.MyLevel'" & vbCr
        AllTheText = AllTheText & "    Tag=Brush" & vbCr
        AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
        ' The Location text is the same as AddACube's, so a small and a full hallway from the same
        ' map position share one centre. The narrower Y span is centred on it, leaving 64 units
        ' uncut on each side of the passage within the cell.
        AllTheText = AllTheText & "    Location=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000)" & vbCr
        AllTheText = AllTheText & "    Begin Brush Name=Model" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "       Begin PolyList" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The -X end face spans only y -64 to 64. Its Origin and vertices are the cube's with 128
        ' replaced by 64 in the Y part; the X and Z parts are unchanged.
        AllTheText = AllTheText & "             Origin   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The +Y face here is a side wall at y=64, not the cell edge; with the -Y wall at y=-64 it
        ' sets the passage's width of 128.
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,-00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,+00064.000000,-00128.000000" & vbCr
        ' The +X end face at x=128 mirrors the -X end, again spanning only y ±64, so both ends of
        ' the passage are the same 128 by 256 rectangle.
        AllTheText = AllTheText & "             Normal   +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00001.000000,-00000.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,+00128.000000" & vbCr
        ' The top face keeps the cube's vertex order with ±64 in Y; its edges (0,-128,0) then
        ' (256,0,0) cross to (0,0,32768), still pointing up with the Normal.
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "       End PolyList" & vbCr
        AllTheText = AllTheText & "    End Brush" & vbCr
        AllTheText = AllTheText & "    Brush=Model'MyLevel.Model" & CubeNumber.ToString & "'" & vbCr
        AllTheText = AllTheText & "    Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "End Actor" & vbCr
    End Sub


    ''' <summary>
    ''' The horizontal hallway with the axes swapped: X spans ±64 and Y the full ±128, so the
    ''' passage runs along Y.
    ''' </summary>
    Public Shared Sub AddASmallHallway_V(ByVal CubeNumber As Integer, ByVal X As Integer, ByVal Y As Integer)
        'This sub adds a small vertical hallway to the .t3d file
        AllTheText = AllTheText & "Begin Actor Class=Brush Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "    CsgOper=CSG_Subtract" & vbCr
        AllTheText = AllTheText & "    MainScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    PostScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    bDynamicLight=True" & vbCr
        AllTheText = AllTheText & "    Level=LevelInfo'MyLevel.LevelInfo0'" & vbCr
        AllTheText = AllTheText & "    XLevel=Level'MyLevel.MyLevel'" & vbCr
        AllTheText = AllTheText & "    Tag=Brush" & vbCr
        AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
        AllTheText = AllTheText & "    Location=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000)" & vbCr
        AllTheText = AllTheText & "    Begin Brush Name=Model" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "       Begin PolyList" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' Here the side walls are the ±X faces at x=±64, and the ±Y faces at y=±128 are the end
        ' faces on the cell edges, the reverse of the horizontal version.
        AllTheText = AllTheText & "             Origin   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The +Y end face spans x ±64; it begins at (-64,128,-128), the -X wall's last vertex,
        ' keeping the cube's ring order around the sides.
        AllTheText = AllTheText & "             Origin   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,-00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,+00128.000000,-00128.000000" & vbCr
        ' The +X wall at x=64 keeps the cube's +X texture axes unchanged, since only the face's
        ' position moved, not its direction.
        AllTheText = AllTheText & "             Normal   +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00001.000000,-00000.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The top face spans x ±64 and y ±128; its first edge (0,-256,0) and second edge (128,0,0)
        ' cross to (0,0,32768), upward like its Normal.
        AllTheText = AllTheText & "             Origin   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "       End PolyList" & vbCr
        AllTheText = AllTheText & "    End Brush" & vbCr
        AllTheText = AllTheText & "    Brush=Model'MyLevel.Model" & CubeNumber.ToString & "'" & vbCr
        AllTheText = AllTheText & "    Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "End Actor" & vbCr
    End Sub


    ''' <summary>
    ''' Writes two actors at the same Location: the horizontal small hallway as Brush{n} and the
    ''' vertical one as Brush{n+1}. Together they form a plus-shaped crossing open on all four sides
    ''' of the cell. The caller must advance CubeNumber by 2 after this call.
    ''' </summary>
    Public Shared Sub AddAnIntersection(ByVal CubeNumber As Integer, ByVal X As Integer, ByVal Y As Integer)
        'This sub adds a crossing of two small hallways to the .t3d file
        AllTheText = AllTheText & "Begin Actor Class=Brush Name=Brush" & CubeNumber.ToString & vbCr
        ' Both actors written by this sub repeat the full set of property lines; the only values
        ' they share are X and Y, and their numbers differ by one.
        AllTheText = AllTheText & "    CsgOper=CSG_Subtract" & vbCr
        AllTheText = AllTheText & "    MainScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    PostScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    bDynamicLight=True" & vbCr
        AllTheText = AllTheText & "    Level=LevelInfo'MyLevel.LevelInfo0'" & vbCr
        AllTheText = AllTheText & "    XLevel=Level'MyLevel.MyLevel'" & vbCr
        AllTheText = AllTheText & "    Tag=Brush" & vbCr
        AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
        ' Both halves print the same X and Y, so they always share one centre and overlap in the
        ' square x ±64, y ±64 across the full height.
        AllTheText = AllTheText & "    Location=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000)" & vbCr
        ' Model{CubeNumber} belongs to the first half; the second half opens Model{CubeNumber +
        ' 1}.
        AllTheText = AllTheText & "    Begin Brush Name=Model" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "       Begin PolyList" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The first actor's polygon list is the same text as AddASmallHallway_H's, so a change to
        ' the horizontal small hallway's shape has to be copied here too if crossings and straight
        ' pieces are to keep matching widths.
        AllTheText = AllTheText & "             Origin   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,-00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00001.000000,-00000.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "       End PolyList" & vbCr
        AllTheText = AllTheText & "    End Brush" & vbCr
        AllTheText = AllTheText & "    Brush=Model'MyLevel.Model" & CubeNumber.ToString & "'" & vbCr
        AllTheText = AllTheText & "    Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "End Actor" & vbCr
        ' The second actor uses CubeNumber + 1 in all four places where the name appears. Its
        ' shape below matches AddASmallHallway_V exactly.
        AllTheText = AllTheText & "Begin Actor Class=Brush Name=Brush" & (CubeNumber + 1).ToString & vbCr
        ' The second actor is also CSG_Subtract, so both halves cut space in the same way; their
        ' shared middle square is covered by both brushes.
        AllTheText = AllTheText & "    CsgOper=CSG_Subtract" & vbCr
        AllTheText = AllTheText & "    MainScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    PostScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    bDynamicLight=True" & vbCr
        AllTheText = AllTheText & "    Level=LevelInfo'MyLevel.LevelInfo0'" & vbCr
        AllTheText = AllTheText & "    XLevel=Level'MyLevel.MyLevel'" & vbCr
        AllTheText = AllTheText & "    Tag=Brush" & vbCr
        AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
        ' Same X and Y as the first actor's Location, taken from the same parameters, so the two
        ' halves cannot end up at different centres.
        AllTheText = AllTheText & "    Location=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000)" & vbCr
        ' (CubeNumber + 1) is added before ToString, so CubeNumber 3 gives Model4.
        AllTheText = AllTheText & "    Begin Brush Name=Model" & (CubeNumber + 1).ToString & vbCr
        AllTheText = AllTheText & "       Begin PolyList" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,-00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00001.000000,-00000.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "       End PolyList" & vbCr
        AllTheText = AllTheText & "    End Brush" & vbCr
        ' This line names Model{n+1}, the model opened by the second Begin Brush line, not the
        ' first actor's Model{n}.
        AllTheText = AllTheText & "    Brush=Model'MyLevel.Model" & (CubeNumber + 1).ToString & "'" & vbCr
        AllTheText = AllTheText & "    Name=Brush" & (CubeNumber + 1).ToString & vbCr
        AllTheText = AllTheText & "End Actor" & vbCr
    End Sub



    ''' <summary>
    ''' The footprint is the whole 256 cell with the -X,-Y corner cut away along a chain of straight
    ''' segments. The chain runs from (96,-128) through (48,-112), (-16,-80), (-39,-69), (-64,-47),
    ''' (-80,-16) and (-112,48) to (-128,96). All vertex coordinates are whole numbers, so every
    ''' decimal in this sub is a ratio of whole numbers scaled to length 1. Unlike AddACube, this
    ''' actor writes no bDynamicLight line.
    ''' </summary>
    Public Shared Sub AddACurve(ByVal CubeNumber As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal Rotation As Integer)
        'This sub adds a curved hallway to the .t3d file
        AllTheText = AllTheText & "Begin Actor Class=Brush Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "    CsgOper=CSG_Subtract" & vbCr & vbCr
        AllTheText = AllTheText & "    MainScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    PostScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    Level=LevelInfo'MyLevel.LevelInfo0'" & vbCr
        AllTheText = AllTheText & "    XLevel=Level'MyLevel.MyLevel'" & vbCr
        AllTheText = AllTheText & "    Tag=Brush" & vbCr
        AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
        ' The Location is the point the Yaw turns about, and Export puts the PathNode at the same
        ' X and Y, so the node stays at the cell centre whatever facing the curve is given.
        AllTheText = AllTheText & "    Location=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000)" & vbCr
        ' Yaw turns the brush around its Location. Export passes only 0, 16384, 32768 or 49152,
        ' evenly spaced by 16384.
        AllTheText = AllTheText & "    Rotation=(Yaw=" & Rotation.ToString & ")" & vbCr
        AllTheText = AllTheText & "    Begin Brush Name=Model" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "       Begin PolyList" & vbCr
        ' The top caps (Normal +Z) and bottom caps (Normal -Z) come in pairs of triangles with the
        ' same x,y points. The bottom one lists its points in the opposite order to match its
        ' opposite normal. Most triangles fan out from the point (128,128). The last two pairs
        ' instead hang off the segment from (-16,-80) to (-80,-16).
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The chain points all lie between about 253 and 260 units from (128,128): (48,-112) is
        ' √64000 ≈ 253 away and (-64,-47) is √67489 ≈ 260. The cut therefore follows a rough
        ' quarter circle of radius about 256 centred on that corner, and the caps fan out from
        ' that same corner.
        AllTheText = AllTheText & "             Origin   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        ' The first triangle's edges (0,256,0) and (-32,-256,0) cross to z = 0·(-256) − 256·(-32)
        ' = 8192, positive, matching its +Z Normal.
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00096.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' Its bottom partner lists (128,128), (128,-128), (96,-128); the edges (0,-256,0) and
        ' (-32,0,0) cross to z = -8192, matching the -Z Normal.
        AllTheText = AllTheText & "             Origin   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00096.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr

        AllTheText = AllTheText & "             Origin   +00096.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (-0.992278, 0.124035) is (-8, 1)/√65. That is at right angles to the triangle edge from
        ' (96,-128) to (128,128), whose direction is (32, 256), or 32·(1, 8). If either point
        ' moves, both texture axes of both triangles in this pair must be worked out again.
        AllTheText = AllTheText & "             TextureU -00000.992278,+00000.124035,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.124035,-00000.992278,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00096.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00048.000000,-00112.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.992278,+00000.124035,+00000.000000" & vbCr
        ' Only TextureV changes sign from the top triangle, so U × V in Z is (-0.992278)(0.992278)
        ' − (0.124035)(0.124035) ≈ -1, pointing down with the Normal.
        AllTheText = AllTheText & "             TextureV +00000.124035,+00000.992278,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00096.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00048.000000,-00112.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' This pair is the narrow triangle along the +Y edge, from (128,128) to (-128,128) and
        ' down to (-128,96), the top of the short -X wall.
        AllTheText = AllTheText & "             Origin   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' One edge runs exactly along X, so world-aligned texture axes fit this triangle: U is -Y
        ' and V is +X, whose product (0,0,1) matches the upward Normal.
        AllTheText = AllTheText & "             TextureU +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00001.000000,+00000.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00096.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,-00001.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00096.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr


        AllTheText = AllTheText & "             Origin   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (0.124035, -0.992278) is (1, -8)/√65, at right angles to the edge from (128,128) to
        ' (-128,96), a change of (-256, -32) = -32·(8, 1). It is the (-8, 1) pair of the first
        ' triangles with X and Y swapped.
        AllTheText = AllTheText & "             TextureU +00000.124035,-00000.992278,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.992278,+00000.124035,-00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00096.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00112.000000,+00048.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00096.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.124035,-00000.992278,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.992278,-00000.124035,-00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00096.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00112.000000,+00048.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' Apart from its two middle points, the chain is symmetric across the line x = y:
        ' (96,-128) pairs with (-128,96), (48,-112) with (-112,48) and (-16,-80) with (-80,-16).
        ' The middle points (-39,-69) and (-64,-47) are not mirror images, so the triangles and
        ' walls that use them have their own ratios.
        AllTheText = AllTheText & "             Origin   +00048.000000,-00112.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (0.948683, 0.316228) is (3, 1)/√10, and the 0.894427 / 0.447214 pairs elsewhere are (2,
        ' 1)/√5. Each one follows from the edge of its own triangle in the same way as the pair
        ' above.
        AllTheText = AllTheText & "             TextureU -00000.948683,+00000.316228,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.316228,-00000.948683,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00048.000000,-00112.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00016.000000,-00080.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.948683,+00000.316228,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.316228,+00000.948683,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00048.000000,-00112.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00016.000000,-00080.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (0.316228, -0.948683) is (1, -3)/√10, at right angles to the edge from (128,128) to
        ' (-112,48), which changes by (-240, -80) = -80·(3, 1); it is the (3, 1) pair of the -Y
        ' side with X and Y swapped.
        AllTheText = AllTheText & "             TextureU +00000.316228,-00000.948683,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.948683,+00000.316228,-00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00112.000000,+00048.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00112.000000,+00048.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.316228,-00000.948683,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.948683,-00000.316228,-00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00112.000000,+00048.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The last fan triangle, (-16,-80), (128,128), (-80,-16), has as its third side the
        ' 64-by-64 diagonal that the next two triangle pairs hang off.
        AllTheText = AllTheText & "             Origin   -00016.000000,-00080.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (-0.822192, 0.569210) is (-13, 9)/√250, at right angles to the edge from (-16,-80) to
        ' (128,128), a change of (144, 208) = 16·(9, 13).
        AllTheText = AllTheText & "             TextureU -00000.822192,+00000.569210,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.569210,-00000.822192,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00016.000000,-00080.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.822192,+00000.569210,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.569210,+00000.822192,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00016.000000,-00080.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr

        AllTheText = AllTheText & "             Origin   -00016.000000,-00080.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' 0.707107 is 1/√2. This triangle's axes run along and across the segment from (-16,-80)
        ' to (-80,-16), whose direction is (-64, 64).
        AllTheText = AllTheText & "             TextureU -00000.707107,-00000.707107,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.707107,-00000.707107,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00016.000000,-00080.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,+00128.000000" & vbCr
        ' (-39,-69) lies beyond the diagonal x + y = -96, its sum being -108, so this triangle and
        ' the next one through (-64,-47), whose sum is -111, push the footprint past the diagonal
        ' toward the cell's -X,-Y corner.
        AllTheText = AllTheText & "             Vertex   -00039.000000,-00069.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00080.000000,-00016.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.707107,-00000.707107,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.707107,+00000.707107,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00016.000000,-00080.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00039.000000,-00069.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00039.000000,-00069.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (0.790957, 0.611872) is (53, 41)/√4490. It comes from the edge between (-39,-69) and
        ' (-80,-16), a change of (-41, 53). TextureV runs along that edge and TextureU across it.
        AllTheText = AllTheText & "             TextureU -00000.790957,-00000.611872,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.611872,-00000.790957,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00039.000000,-00069.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,+00128.000000" & vbCr
        ' These two triangles share the edge from (-39,-69) to (-80,-16), splitting the area
        ' between the diagonal and the cut walls into two pieces.
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00047.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00080.000000,-00016.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.790957,-00000.611872,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.611872,+00000.790957,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00039.000000,-00069.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00047.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        ' The flat outer walls start here: +Y across the whole cell, then -X only from y=96 to
        ' 128. The -Y wall from x=96 to 128 and the full +X wall come after the curved part.
        ' Together with the walls along the cut they close one loop around the footprint.
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        ' On the curve's flat walls TextureU is (0,0,-1), straight down, and TextureV runs
        ' horizontally, the reverse of the box pieces whose walls point V down; U × V still equals
        ' the Normal: (0,0,-1) × (-1,0,0) = (0,1,0).
        AllTheText = AllTheText & "             TextureV -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The -X wall covers only y 96 to 128, the sole stretch of the x=-128 side left after the
        ' cut, since the chain ends at (-128,96).
        AllTheText = AllTheText & "             Origin   -00128.000000,+00096.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00096.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00096.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        ' Each wall along the cut runs from z=+128 to -128 along one segment of the chain. Normal
        ' is the unit vector at right angles to the segment, pointing away from (128,128). Here
        ' the segment (-112,48) to (-128,96) changes by (-16, 48), and (-48, -16)/√2560 gives
        ' (-0.948683, -0.316228). TextureV is the Normal turned within the XY plane, (-Ny, Nx),
        ' which gives (0.316228, -0.948683). TextureU points straight down.
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00112.000000,+00048.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00000.948683,-00000.316228,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.316228,-00000.948683,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00112.000000,+00048.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00096.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00096.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00112.000000,+00048.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00080.000000,-00016.000000,+00128.000000" & vbCr
        ' Segment (-80,-16) to (-112,48) changes by (-32, 64), so the Normal is (-2, -1)/√5.
        AllTheText = AllTheText & "             Normal   -00000.894427,-00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00000.000000,-00001.000000" & vbCr
        ' The cut walls are listed from the (-128,96) end of the chain toward (96,-128); each
        ' wall's second top vertex is the first top vertex of the wall listed just before it, as
        ' (-112,48) is here.
        AllTheText = AllTheText & "             TextureV +00000.447214,-00000.894427,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00112.000000,+00048.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00112.000000,+00048.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        ' A point shared by two walls, such as (-64,-47), sets the Normal and TextureV of both
        ' walls that meet there. It also appears in the cap triangles, so moving it means updating
        ' all of them together. Here (-16, 31) gives (-31, -16)/√1217.
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00064.000000,-00047.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00000.888621,-00000.458643,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.458643,-00000.888621,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00047.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00080.000000,-00016.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00047.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00039.000000,-00069.000000,+00128.000000" & vbCr
        ' Segment (-39,-69) to (-64,-47) changes by (-25, 22), so the Normal is (-22, -25)/√1109.
        AllTheText = AllTheText & "             Normal   -00000.660628,-00000.750714,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.750714,-00000.660628,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00039.000000,-00069.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00047.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00047.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00039.000000,-00069.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00016.000000,-00080.000000,+00128.000000" & vbCr
        ' Segment (-16,-80) to (-39,-69) changes by (-23, 11), so the Normal is (-11, -23)/√650.
        AllTheText = AllTheText & "             Normal   -00000.431455,-00000.902134,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.902134,-00000.431455,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00016.000000,-00080.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00039.000000,-00069.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00039.000000,-00069.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00016.000000,-00080.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00048.000000,-00112.000000,+00128.000000" & vbCr
        ' Segment (48,-112) to (-16,-80) changes by (-64, 32), so the Normal is (-1, -2)/√5, the
        ' (-2, -1)/√5 wall on the other side of x = y with X and Y swapped.
        AllTheText = AllTheText & "             Normal   -00000.447214,-00000.894427,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.894427,-00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00048.000000,-00112.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00016.000000,-00080.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00016.000000,-00080.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00048.000000,-00112.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00096.000000,-00128.000000,+00128.000000" & vbCr
        ' Segment (96,-128) to (48,-112) changes by (-48, 16), giving (-1, -3)/√10, the mirror of
        ' the (-3, -1)/√10 wall at the other end of the chain.
        AllTheText = AllTheText & "             Normal   -00000.316228,-00000.948683,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.948683,-00000.316228,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00096.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00048.000000,-00112.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00048.000000,-00112.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00096.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,-00128.000000,+00128.000000" & vbCr
        ' The short -Y wall from x=96 to 128 mirrors the short -X wall; its Normal is -Y and its
        ' TextureV +X.
        AllTheText = AllTheText & "             Normal   +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00096.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00096.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,+00128.000000,+00128.000000" & vbCr
        ' The full +X wall and the full +Y wall are the two sides the cut never touches; this
        ' face's text is the same as AddAHallToSmallWay's +X wall.
        AllTheText = AllTheText & "             Normal   +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr


        ' The curve's list holds 29 polygons: 18 cap triangles in nine top and bottom pairs, and
        ' 11 walls.
        AllTheText = AllTheText & "       End PolyList" & vbCr
        AllTheText = AllTheText & "    End Brush" & vbCr
        AllTheText = AllTheText & "    Brush=Model'MyLevel.Model" & CubeNumber.ToString & "'" & vbCr
        AllTheText = AllTheText & "    Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "End Actor" & vbCr
    End Sub

    ''' <summary>
    ''' Trapezoid footprint. The -X end is 128 wide (y ±64) and the +X end the full 256 (y ±128).
    ''' With yaw 0 it joins a small hallway on the -X side to a full hallway on the +X side.
    ''' Rotation picks the other facings in the same way as in AddACurve.
    ''' </summary>
    Public Shared Sub AddAHallToSmallWay(ByVal CubeNumber As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal Rotation As Integer)
        'This sub adds a hallway narrowing into a small hallway to the .t3d file
        AllTheText = AllTheText & "Begin Actor Class=Brush Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "    CsgOper=CSG_Subtract" & vbCr & vbCr
        AllTheText = AllTheText & "    MainScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    PostScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    Level=LevelInfo'MyLevel.LevelInfo0'" & vbCr
        AllTheText = AllTheText & "    XLevel=Level'MyLevel.MyLevel'" & vbCr
        AllTheText = AllTheText & "    Tag=Brush" & vbCr
        AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
        AllTheText = AllTheText & "    Location=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000)" & vbCr
        ' The four yaw values passed here are the same four used for the curves and corners; only
        ' the labels that choose them differ.
        AllTheText = AllTheText & "    Rotation=(Yaw=" & Rotation.ToString & ")" & vbCr
        AllTheText = AllTheText & "    Begin Brush Name=Model" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "       Begin PolyList" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' The top cap is two triangles that share the diagonal from (128,-128) to (-128,64). The
        ' axes of this triangle use (1, 4)/√17, at right angles to its edge from (-128,-64) to
        ' (128,-128), which changes by (256, -64).
        AllTheText = AllTheText & "             TextureU +00000.242536,+00000.970143,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.970143,+00000.242536,+00000.000000" & vbCr
        ' Edge check for this triangle: (256,-64,0) then (-256,192,0) give z = 256·192 −
        ' (−64)(−256) = 32768, positive, matching the +Z Normal.
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.242536,+00000.970143,+00000.000000" & vbCr
        ' Only TextureV flips on the bottom triangle, so in Z, U × V = 0.242536·(−0.242536) −
        ' 0.970143·0.970143 ≈ −1, pointing down with its Normal.
        AllTheText = AllTheText & "             TextureV +00000.970143,-00000.242536,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The two top triangles have areas 16384 and 32768, together 49152, which is the
        ' trapezoid's area of (128 + 256) / 2 · 256.
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (0.6, 0.8) is (3, 4)/5. It is at right angles to the shared diagonal, which changes by
        ' (256, -192), or 64·(4, -3).
        AllTheText = AllTheText & "             TextureU +00000.600000,+00000.800000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.800000,+00000.600000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.600000,+00000.800000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.800000,-00000.600000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,+00128.000000" & vbCr
        ' Slanted +Y side from (-128,64) to (128,128): the change is (256, 64), or 64·(4, 1). The
        ' outward perpendicular (-1, 4)/√17 gives (-0.242536, 0.970142).
        AllTheText = AllTheText & "             Normal   -00000.242536,+00000.970142,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,+00000.000000,-00001.000000" & vbCr
        ' TextureV runs along the slanted edge, from (128,128) back toward (-128,64), as (-4,
        ' -1)/√17, while TextureU points straight down as on the curve walls.
        AllTheText = AllTheText & "             TextureV -00000.970143,-00000.242536,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr


        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,-00064.000000,+00128.000000" & vbCr
        ' The -X face covers only y ±64, the narrow end of the trapezoid. The +X face further down
        ' covers the full ±128.
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,-00128.000000,+00128.000000" & vbCr
        ' The slanted -Y side mirrors the +Y side: its edge from (-128,-64) to (128,-128) gives
        ' the Normal (-1, -4)/√17.
        AllTheText = AllTheText & "             Normal   -00000.242536,-00000.970142,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,-00000.000000,-00001.000000" & vbCr
        ' TextureV (0.970143, -0.242536) follows the -Y edge from (-128,-64) toward (128,-128),
        ' direction (4, -1)/√17, and is the Normal turned as (-Ny, Nx).
        AllTheText = AllTheText & "             TextureV +00000.970143,-00000.242536,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The +X wall spans the full y ±128, the wide end of the trapezoid, and its text is
        ' identical to AddACurve's +X wall.
        AllTheText = AllTheText & "             Origin   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr


        ' The list holds 8 polygons: two pairs of cap triangles and four walls.
        AllTheText = AllTheText & "       End PolyList" & vbCr
        AllTheText = AllTheText & "    End Brush" & vbCr
        AllTheText = AllTheText & "    Brush=Model'MyLevel.Model" & CubeNumber.ToString & "'" & vbCr
        AllTheText = AllTheText & "    Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "End Actor" & vbCr
    End Sub

    ''' <summary>
    ''' L-shaped footprint with two arms, each 128 wide. One arm runs at y ±64 from the -X edge, the
    ''' other at x ±64 to the +Y edge. They meet with the inner corner at (-64,64) and the outer
    ''' corner at (64,-64). Both open ends match the small hallway width, and the unrotated shape is
    ''' used for Corner UR.
    ''' </summary>
    Public Shared Sub AddACorner(ByVal CubeNumber As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal Rotation As Integer)
        'This sub adds a corner to the .t3d file
        AllTheText = AllTheText & "Begin Actor Class=Brush Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "    CsgOper=CSG_Subtract" & vbCr & vbCr
        AllTheText = AllTheText & "    MainScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    PostScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    Level=LevelInfo'MyLevel.LevelInfo0'" & vbCr
        AllTheText = AllTheText & "    XLevel=Level'MyLevel.MyLevel'" & vbCr
        AllTheText = AllTheText & "    Tag=Brush" & vbCr
        AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
        AllTheText = AllTheText & "    Location=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000)" & vbCr
        AllTheText = AllTheText & "    Rotation=(Yaw=" & Rotation.ToString & ")" & vbCr
        AllTheText = AllTheText & "    Begin Brush Name=Model" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "       Begin PolyList" & vbCr
        ' The top and bottom caps are four triangle pairs covering the L. Each bottom triangle
        ' repeats its top partner's points in reversed order.
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The four top triangles add up to 32768 square units, the L's area: a 192-by-128 arm plus
        ' a 128-by-64 arm. Each triangle is half its edge cross product: 12288, 4096, 12288 and
        ' 4096 in listing order.
        AllTheText = AllTheText & "             Origin   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00001.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00001.000000,+00000.000000,+00000.000000" & vbCr
        ' The first triangle spans (-128,-64), (64,-64) and the inner corner (-64,64); its first
        ' edge lies on y = -64, so its texture axes stay on the world axes.
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (0.894427, 0.447214) is (2, 1)/√5. It is at right angles to the diagonal from (-128,-64)
        ' to (-64,64), which changes by (64, 128).
        AllTheText = AllTheText & "             TextureU -00000.894427,+00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.447214,-00000.894427,+00000.000000" & vbCr
        ' The second triangle fills what is left of the horizontal arm's -X end, between x = -128
        ' and the diagonal up to the inner corner.
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00064.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.894427,+00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.447214,+00000.894427,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr


        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The third triangle runs up the vertical arm's +X side from the outer corner (64,-64) to
        ' (64,128) on the +Y edge.
        AllTheText = AllTheText & "             Origin   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The fourth triangle closes the vertical arm above the inner corner, between (-64,64),
        ' (64,128) and (-64,128).
        AllTheText = AllTheText & "             Origin   -00064.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (-0.447214, 0.894427) is (-1, 2)/√5, at right angles to the edge from (-64,64) to
        ' (64,128), which changes by (128, 64) = 64·(2, 1).
        AllTheText = AllTheText & "             TextureU -00000.447214,+00000.894427,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.894427,-00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.447214,+00000.894427,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.894427,+00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        ' Six walls follow, all straight along the axes. The inner corner is formed by the +Y wall
        ' at y=64 for x -128 to -64 and the -X wall at x=-64 for y 64 to 128.
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The -X end wall spans y ±64, the same span as a small hallway's end face, so the
        ' corner's horizontal arm ends at small-hallway width on the cell edge.
        AllTheText = AllTheText & "             Origin   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The -Y wall at y=-64 runs the full outer side of the horizontal arm, from x=64 to
        ' x=-128, and meets the +X wall at the outer corner (64,-64).
        AllTheText = AllTheText & "             Origin   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr


        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The +X wall at x=64 runs from y=-64 to 128, the outer side of the vertical arm.
        AllTheText = AllTheText & "             Origin   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The +Y end wall at y=128 spans x ±64, the vertical arm's end on the cell edge.
        AllTheText = AllTheText & "             Origin   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00064.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        ' The six walls form a closed loop: each wall's second top vertex is the first top vertex
        ' of the wall listed before it, and this last wall's first vertex, (-64,64), is where the
        ' first wall ends.
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        ' The corner's list holds 14 polygons: eight cap triangles in four pairs and six walls.
        AllTheText = AllTheText & "       End PolyList" & vbCr
        AllTheText = AllTheText & "    End Brush" & vbCr
        AllTheText = AllTheText & "    Brush=Model'MyLevel.Model" & CubeNumber.ToString & "'" & vbCr
        AllTheText = AllTheText & "    Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "End Actor" & vbCr
    End Sub

    ''' <summary>
    ''' T-shaped footprint: a bar across the full X width at y ±64, and a stem 128 wide (x ±64) down
    ''' to the -Y edge. With yaw 0 it opens on -X, +X and -Y, and the unrotated shape is used for
    ''' Intersection3 L-D-R.
    ''' </summary>
    Public Shared Sub AddAnIntersection3(ByVal CubeNumber As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal Rotation As Integer)
        'This sub adds a three-way intersection to the .t3d file
        AllTheText = AllTheText & "Begin Actor Class=Brush Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "    CsgOper=CSG_Subtract" & vbCr & vbCr
        AllTheText = AllTheText & "    MainScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    PostScale=(SheerAxis=SHEER_ZX)" & vbCr
        AllTheText = AllTheText & "    Level=LevelInfo'MyLevel.LevelInfo0'" & vbCr
        AllTheText = AllTheText & "    XLevel=Level'MyLevel.MyLevel'" & vbCr
        AllTheText = AllTheText & "    Tag=Brush" & vbCr
        AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
        AllTheText = AllTheText & "    Location=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000)" & vbCr
        AllTheText = AllTheText & "    Rotation=(Yaw=" & Rotation.ToString & ")" & vbCr
        AllTheText = AllTheText & "    Begin Brush Name=Model" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "       Begin PolyList" & vbCr

        ' The caps are split into triangles, top and bottom in reversed pairs as in the other
        ' pieces.
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The first triangle (128,64), (-128,64), (64,-64) spans the full +Y side of the bar. The
        ' caps add up to 40960 square units, the bar's 256·128 plus the stem's 128·64.
        AllTheText = AllTheText & "             Origin   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' The first edge runs along y = 64, so world-aligned axes fit: U is -Y and V is +X, giving
        ' U × V = (0,0,1) like the Normal.
        AllTheText = AllTheText & "             TextureU +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00001.000000,+00000.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,-00001.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (0.554700, 0.832050) is (2, 3)/√13. It is at right angles to the edge from (64,-64) to
        ' (-128,64), a change of (-192, 128).
        AllTheText = AllTheText & "             TextureU -00000.554700,-00000.832050,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.832050,-00000.554700,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        ' With the first triangle this forms the quadrilateral (128,64), (-128,64), (-64,-64),
        ' (64,-64); the next two pairs fill the bar's remaining corners at (128,-64) and
        ' (-128,-64).
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.554700,-00000.832050,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.832050,+00000.554700,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' This triangle fills the bar's corner at (128,-64), between that point, (128,64) and the
        ' stem's inner corner (64,-64).
        AllTheText = AllTheText & "             Origin   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (0.894427, 0.447214) is (2, 1)/√5, from the 64-by-128 edges such as (64,-64) to
        ' (128,64).
        AllTheText = AllTheText & "             TextureU +00000.894427,-00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.447214,+00000.894427,-00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.894427,-00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.447214,-00000.894427,-00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The matching corner at (-128,-64); its axes use (-2, -1)/√5, at right angles to the edge
        ' from (-64,-64) to (-128,64), which changes by (-64, 128) = 64·(-1, 2).
        AllTheText = AllTheText & "             Origin   -00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.894427,-00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.447214,-00000.894427,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.894427,-00000.447214,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.447214,+00000.894427,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The last two pairs split the stem, x ±64 from y=-128 to -64, along its diagonal from
        ' (-64,-128) to (64,-64).
        AllTheText = AllTheText & "             Origin   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00001.000000,-00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,+00001.000000" & vbCr
        ' (-0.447214, 0.894427) is (-1, 2)/√5, at right angles to that stem diagonal, whose change
        ' is (128, 64) = 64·(2, 1).
        AllTheText = AllTheText & "             TextureU -00000.447214,+00000.894427,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.894427,-00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.447214,+00000.894427,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.894427,+00000.447214,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr




        ' The walls are all straight along the axes: +Y across the whole bar, then the ends and
        ' the stem. The two inner corners of the T are at (-64,-64) and (64,-64).
        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The -X end wall at x=-128 spans y ±64, the bar's end at small-hallway width.
        AllTheText = AllTheText & "             Origin   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The -Y wall at y=-64 from x=-128 to -64 is the underside of the bar's -X arm and ends at
        ' the inner corner (-64,-64).
        AllTheText = AllTheText & "             Origin   -00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The stem's -X wall at x=-64 rises from y=-128 to the inner corner (-64,-64).
        AllTheText = AllTheText & "             Origin   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   -00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU -00000.000000,-00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The stem's end wall at y=-128 spans x ±64 on the cell edge.
        AllTheText = AllTheText & "             Origin   +00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   -00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The stem's +X wall at x=64 runs from y=-128 up to the inner corner (64,-64).
        AllTheText = AllTheText & "             Origin   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.000000,+00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00128.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        ' The -Y wall at y=-64 from x=64 to 128 is the underside of the bar's +X arm.
        AllTheText = AllTheText & "             Origin   +00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00000.000000,-00001.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00064.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        AllTheText = AllTheText & "          Begin Polygon Texture=TempBG" & vbCr
        AllTheText = AllTheText & "             Origin   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Normal   +00001.000000,+00000.000000,+00000.000000" & vbCr
        AllTheText = AllTheText & "             TextureU +00000.000000,+00000.000000,-00001.000000" & vbCr
        AllTheText = AllTheText & "             TextureV -00000.000000,+00001.000000,+00000.000000" & vbCr
        ' The eight walls run around the T so that each wall's second top vertex is the first top
        ' vertex of the wall listed before it; this last wall starts at (128,64), where the +Y
        ' wall ends, closing the loop.
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,+00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,-00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "             Vertex   +00128.000000,+00064.000000,-00128.000000" & vbCr
        AllTheText = AllTheText & "          End Polygon" & vbCr

        ' The list holds 20 polygons: twelve cap triangles in six pairs and eight walls.
        AllTheText = AllTheText & "       End PolyList" & vbCr
        AllTheText = AllTheText & "    End Brush" & vbCr
        AllTheText = AllTheText & "    Brush=Model'MyLevel.Model" & CubeNumber.ToString & "'" & vbCr
        AllTheText = AllTheText & "    Name=Brush" & CubeNumber.ToString & vbCr
        AllTheText = AllTheText & "End Actor" & vbCr
    End Sub


    ''' <summary>
    ''' Appends one PathNode actor at the piece centre when Add is True. With Add False nothing is
    ''' appended, though Export still advances NodeNumber. The node is never rotated with the piece,
    ''' and only one is written even for the two-brush Intersection.
    ''' </summary>
    Public Shared Sub AddPathNode(ByVal NodeNumber As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal Add As Boolean)
        ' With Add False the sub returns without touching AllTheText, so the append that follows
        ' in Export writes only the brush text for that piece.
        If Add Then
            ' Node numbers are counted apart from brush numbers and drift away from them: with
            ' Brush0 written, the entries Hallway, Intersection, Hallway produce Brush1 with
            ' PathNode0, Brush2 and Brush3 with PathNode1, then Brush4 with PathNode2.
            AllTheText = AllTheText & "Begin Actor Class=PathNode Name=PathNode" & NodeNumber.ToString & vbCr
            AllTheText = AllTheText & "    bDynamicLight = True" & vbCr
            AllTheText = AllTheText & "    Level = LevelInfo 'MyLevel.LevelInfo0'" & vbCr
            AllTheText = AllTheText & "    XLevel = Level 'MyLevel.MyLevel'" & vbCr
            AllTheText = AllTheText & "    Tag = PathNode" & vbCr
            AllTheText = AllTheText & "    Region=(Zone=LevelInfo'MyLevel.LevelInfo0',iLeaf=-1)" & vbCr
            ' Brush Locations carry no Z, so with a brush at Z 0 its floor is at -128 and a node
            ' at Z=-90 sits 38 units above it. OldLocation repeats Location exactly.
            AllTheText = AllTheText & "    Location=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000,Z=-90.000000)" & vbCr
            AllTheText = AllTheText & "    OldLocation=(X=-" & X.ToString & ".000000,Y=-" & Y.ToString & ".000000,Z=-90.000000)" & vbCr
            ' Name repeats the Begin Actor name, built from the same NodeNumber.
            AllTheText = AllTheText & "    Name = PathNode" & NodeNumber.ToString & vbCr
            AllTheText = AllTheText & "End Actor" & vbCr
        End If
    End Sub
End Class
