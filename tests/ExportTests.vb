Imports System.IO

Public Class ExportTests
    Private Function ExportOf(ByVal CreatePathNodes As Boolean, ByVal ParamArray Pieces() As String) As String
        Dim Form As Main = Editor.Shown()
        Form._MAP_HALLWAYS.Clear()
        Form._MAP_HALLWAYS.AddRange(Pieces)
        Dim File As String = Path.Combine(Path.GetTempPath(), "export-test.t3d")
        ' The export is run directly, not through its dialog; the asserts after it expect Main
        ' enabled and no WaitBar form left open.
        Exportt3d.Export(File, CreatePathNodes)
        Assert.True(Form.Enabled)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(F) TypeOf F Is WaitBar)
        Return IO.File.ReadAllText(File)
    End Function

    Private Function Names(ByVal Text As String, ByVal Prefix As String) As String()
        ' Lines are split on CR alone, since the export is expected to end lines with vbCr and
        ' never with LF; the prefix is cut off each matching line.
        Return Text.Split(CChar(vbCr)).Where(Function(L) L.StartsWith(Prefix)).Select(Function(L) L.Substring(Prefix.Length)).ToArray()
    End Function

    <Fact>
    Public Sub ExportWritesHeaderBrushesPathNodesAndEndMap()
        Dim Text As String = ExportOf(True, "0:!:0:!:Hallway", "64:!:32:!:Intersection", "32:!:0:!:Curve UL")
        Assert.StartsWith("Begin Map" & vbCr & "Begin Actor Class=LevelInfo Name=LevelInfo0" & vbCr, Text)
        Assert.EndsWith("End Actor" & vbCr & "End Map" & vbCr, Text)
        Assert.DoesNotContain(vbLf, Text)
        ' Brush0 comes first; the Intersection takes two brush numbers and one node number.
        Assert.Equal({"LevelInfo Name=LevelInfo0", "Brush Name=Brush0", "Brush Name=Brush1", "PathNode Name=PathNode0", "Brush Name=Brush2", "Brush Name=Brush3", "PathNode Name=PathNode1", "Brush Name=Brush4", "PathNode Name=PathNode2"}, Names(Text, "Begin Actor Class="))
        ' Pixel coordinates show up as minus eight times their value (64 gives -512, 32 gives
        ' -256), and the three entries with Z=-90 match the three path nodes.
        Assert.Equal({"(X=-200.000000,Y=-200.000000)", "(X=-0.000000,Y=-0.000000)", "(X=-0.000000,Y=-0.000000,Z=-90.000000)", "(X=-512.000000,Y=-256.000000)", "(X=-512.000000,Y=-256.000000)", "(X=-512.000000,Y=-256.000000,Z=-90.000000)", "(X=-256.000000,Y=-0.000000)", "(X=-256.000000,Y=-0.000000,Z=-90.000000)"}, Names(Text, "    Location="))
        Assert.False(EditorResources.CompileStarted)
    End Sub

    <Fact>
    Public Sub NoPathNodesWhenTheBoxIsOff()
        Dim Text As String = ExportOf(False, "0:!:0:!:Hallway", "32:!:0:!:Small Hallway H")
        ' Brush0 plus one brush for each of the two pieces, and no node when CreatePathNodes is
        ' False.
        Assert.Equal({"LevelInfo Name=LevelInfo0", "Brush Name=Brush0", "Brush Name=Brush1", "Brush Name=Brush2"}, Names(Text, "Begin Actor Class="))
        Assert.DoesNotContain("PathNode", Text)
    End Sub
End Class
