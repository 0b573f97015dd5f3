Imports NetTopologySuite.Features
Imports NetTopologySuite.Geometries

Public Class LocationsTests
    <Fact>
    Public Sub PointFileFillsLocationsAndGrid_SavePointsWritesThemBack()
        Dim f1 As Form1 = StartProgram()
        ' A line of one value holds no location; tabs part values as spaces do.
        Dim pts As String = DataFile("cities.pts", "10 20", "", "30.5,40", "12.5", "50" & vbTab & "60")

        loadPoints(pts, f1)

        ' Four entries for three locations: the blank line and the lone value 12.5 are skipped,
        ' and the array keeps one empty entry after the last location.
        Assert.Equal(4, g_dataPoints.Length)
        Assert.Equal(New PointF(30.5, 40), g_dataPoints(1))
        ' Four grid rows are the header row and the three locations.
        Assert.Equal(4, g_pointForm.Grid1.Rows)
        ' Row 3, column 1 is the third location's x, 50, held as a Single.
        Assert.Equal(50.0!, g_pointForm.Grid1.Item(3, 1).Value)
        Assert.EndsWith("cities.pts", g_pointForm.Text)

        Dim saved As String = pts & ".saved"
        savePoints(saved)
        ' Each location is written once with its x and y parted by a space, whatever separator the
        ' input used, and the trailing empty entry is not written.
        Assert.Equal(New String() {"10 20", "30.5 40", "50 60"}, File.ReadAllLines(saved))

        ' The Locations window's Load Points reads the same file to the same locations.
        ReDim g_dataPoints(0)
        ' The file path is queued before the click because the menu's open dialog blocks until the
        ' timer answers it.
        AnswerModals(pts)
        g_pointForm.MenuItem2.PerformClick()
        Assert.Equal(New PointF() {New PointF(10, 20), New PointF(30.5, 40), New PointF(50, 60), New PointF()}, g_dataPoints)
        Assert.Equal(4, g_pointForm.Grid1.Rows)
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub PointShapefileLoadsPointsAndNamesOfChosenField()
        Dim f1 As Form1 = StartProgram()
        Dim shp As String = DataFile("towns.shp")
        Dim features As New List(Of IFeature)
        features.Add(New Feature(New Point(1, 2), New AttributesTable(New Dictionary(Of String, Object) From {{"NAME", "Leeds"}, {"POP", 10}})))
        features.Add(New Feature(New Point(3, 4), New AttributesTable(New Dictionary(Of String, Object) From {{"NAME", "York"}, {"POP", 20}})))
        ' Two point features with NAME and POP fields give the field dialog more than one field to
        ' offer.
        NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures(features, shp, Nothing, Nothing)

        ' The field dialog offers the first field, NAME.
        Dim asked As List(Of String) = AnswerModals(DialogResult.OK)
        loadPointsFromShapeFile(shp, f1)

        ' The load opens one modal window, the field dialog.
        Assert.Single(asked)
        Assert.Equal(3, g_dataPoints.Length)
        Assert.Equal(New PointF(3, 4), g_dataPoints(1))
        Assert.Equal(3, g_pointForm.Grid1.Rows)
        ' Names come from the chosen field, numbered from 1 in feature order.
        Assert.Equal(New Object() {"1: Leeds", "2: York"}, g_placesForm.ListBox1.Items.Cast(Of Object).ToArray())
        Assert.True(g_usePlaceNames)
        f1.Dispose()
    End Sub
End Class
