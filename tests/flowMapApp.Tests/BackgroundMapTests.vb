''' <summary>
''' Tests the background map, read from a polygon file where each "-9" line starts a polygon and "e"
''' ends the file. readMapDataFile returns the polygons, also keeps them in g_backgroundPolyColl and
''' widens the map extents, and saveBackgroundPolys writes the lines back unchanged.
''' drawBackgroundMap opens one map window from g_svgBackgroundPolys, colouring its background layer
''' from the Module1 colours. Vertices count from 1, so the four-corner square has Length 5;
''' comma-separated vertices such as "5,5" are read as well.
''' </summary>
Public Class BackgroundMapTests
    <Fact>
    Public Sub PolygonFileReadsAndSavesTheSameVertices()
        Dim lines() As String = {"-9", "0 0", "100 0", "100 100", "0 100", "-9", "20 20", "40 20", "30 40", "e"}
        Dim ply As String = DataFile("land.ply", lines)

        Dim polys As Collection = readMapDataFile(ply)

        Assert.Equal(2, polys.Count)
        Assert.Same(polys, g_backgroundPolyColl)
        Dim square As Polygon = polys(1)
        Assert.Equal(5, square.Length)
        Assert.Equal(100.0, square.Item(2))
        Assert.Equal(100.0, square.Y(3))
        Assert.True(g_mapMaxX >= 100 And g_mapMinY <= 0)

        saveBackgroundPolys(ply & ".saved")
        Assert.Equal(lines, File.ReadAllLines(ply & ".saved"))
    End Sub

    <Fact>
    Public Sub BackgroundMapDrawsPolygonsInMapColors()
        Dim f1 As Form1 = StartProgram()
        g_backPolyFillColor = Color.Green
        g_backPolyStrokeColor = Color.Red
        g_svgBackgroundPolys = readMapDataFile(DataFile("land.ply", "-9", "0 0", "10 0", "0 10", "-9", "5,5", "8,5", "5,8", "e"))

        drawBackgroundMap(f1)

        Dim aMap As MapForm = f1.MdiChildren.OfType(Of MapForm).Single()
        Assert.Equal("Background Map", g_svgFileType(CStr(aMap.thisMapNum)))
        Dim svg As XmlDocument = MapSvg(aMap)
        Dim layer As XmlElement = Elements(svg, "//s:g[@id='background']").Single()
        Assert.Equal("rgb(0,128,0)", layer.GetAttribute("fill"))
        Assert.Equal("rgb(255,0,0)", layer.GetAttribute("stroke"))
        Assert.Equal(2, Elements(svg, "//s:g[@id='background']/s:polygon").Count)
        f1.Dispose()
    End Sub
End Class
