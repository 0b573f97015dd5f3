''' <summary>
''' Tests project (.fmp) files. Saving through File &gt; Save Project keeps locations, the table,
''' names, every setting and each map's SVG, and opening restores them. The tests also cover opening
''' a project from the command line, New Project, Exit with its save question, and eleven maps kept
''' through repeated saves and reopening. Settings snapshots the globals a project keeps, so one
''' comparison of two snapshots checks them all. SavedProject builds and saves a project in one main
''' window and disposes it, and each test then opens the file in a new window from StartProgram.
''' </summary>
Public Class ProjectTests
    ''' <summary>Every setting that a project file keeps, fonts as text.</summary>
    Private Function Settings() As Object()
        ' Fonts enter as fontToString text, so snapshots compare them by that text; index 15 is
        ' g_selectionSet and index 44 is g_showStartUp, the positions the New Project test drops,
        ' so new settings belong at the end.
        Return New Object() {g_backPolyFillColor, g_backPolyStrokeColor, g_backPolyStrokeWidth, g_pointFillColor, g_pointStrokeColor,
            g_pointStrokeWidth, g_pointSymbol, g_pointRadius, g_lineFillColor, g_lineStrokeColor, g_lineStrokeWidth, g_lineArrowStyle,
            g_lineWidth, g_useSelectionSet, g_selectionType, g_selectionSet, g_mapBackgroundColor, fontToString(g_defaultFont),
            g_defaultFontColor, fontToString(g_titleFont), g_titleFontColor, g_showMapTitle, g_showMapStats, g_mapTitle,
            g_mapTitleUseDefaultFont, g_mapTitleLocation, g_mapStatisticsLocation, g_lineFillType, g_lineGradientColor,
            g_lineGradientColorReversed, g_lineStrokeType, g_lineWidthType, g_lineMaxWidth, g_flowThresholdType,
            g_flowThresholdPercent, g_flowThresholdAverage, g_flowDir, g_flowSort, g_flowMaxFlow, g_flowAveFlow, g_expectedMaxFlow,
            g_flowThinLineThresholdType, g_flowThinLineThresholdPercent, g_useExpectedMaxFlow, g_showStartUp, g_flowTransparency,
            g_usePlaceNames}
    End Function

    ''' <summary>
    ''' Assigns fixed values to the kept settings except g_flowThresholdAverage, g_flowMaxFlow,
    ''' g_flowAveFlow and g_usePlaceNames, which are left as the loads and runSimulation make them.
    ''' </summary>
    Private Sub ChangeEverySetting()
        g_backPolyFillColor = Color.FromArgb(1, 2, 3) : g_backPolyStrokeColor = Color.FromArgb(4, 5, 6) : g_backPolyStrokeWidth = 2.5
        g_pointFillColor = Color.FromArgb(7, 8, 9) : g_pointStrokeColor = Color.FromArgb(10, 11, 12) : g_pointStrokeWidth = 3
        g_pointSymbol = "square" : g_pointRadius = 5
        g_lineFillColor = Color.FromArgb(13, 14, 15) : g_lineStrokeColor = Color.FromArgb(16, 17, 18) : g_lineStrokeWidth = 0.5
        g_lineArrowStyle = 2 : g_lineWidth = 7
        g_useSelectionSet = True : g_selectionType = "row" : g_selectionSet = 2
        g_mapBackgroundColor = Color.FromArgb(19, 20, 21)
        g_defaultFont = New Font(FontFamily.GenericSerif, 12, FontStyle.Bold) : g_defaultFontColor = Color.FromArgb(22, 23, 24)
        g_titleFont = New Font(FontFamily.GenericMonospace, 20) : g_titleFontColor = Color.FromArgb(25, 26, 27)
        ' The title mixes '#', a comma and digits, which a project file must carry through
        ' unchanged for the snapshots to match.
        g_showMapTitle = True : g_showMapStats = True : g_mapTitle = "#1 in trade, 2026" : g_mapTitleUseDefaultFont = True
        g_mapTitleLocation = "Bottom - Left" : g_mapStatisticsLocation = "Top - Right"
        g_lineFillType = 1 : g_lineGradientColor = "Gray" : g_lineGradientColorReversed = True
        g_lineStrokeType = 0 : g_lineWidthType = 0 : g_lineMaxWidth = 30
        g_flowThresholdType = 2 : g_flowThresholdPercent = 25 : g_flowDir = "Net" : g_flowSort = 1
        g_expectedMaxFlow = 900 : g_flowThinLineThresholdType = 0 : g_flowThinLineThresholdPercent = 10
        g_useExpectedMaxFlow = True : g_showStartUp = False : g_flowTransparency = 40
    End Sub

    ''' <summary>A project saved by File > Save Project with locations, table, polygons, names and one map.</summary>
    Private Function SavedProject() As String
        Dim f1 As Form1 = StartProgram()
        loadPoints(DataFile("a.pts", "1 2", "3 4", "5 6"), f1)
        loadmatrix(DataFile("a.pmx", "0 5 7", "1 0 2", "3 6 0"), f1)
        readMapDataFile(DataFile("a.ply", "-9", "0 0", "10 0", "0 10", "e"))
        openPlaceNames(DataFile("a.plc", "Leeds", "York", "Hull"), f1)
        ' Settings change after the loads and before runSimulation, so the map saved with the
        ' project is made under them.
        ChangeEverySetting()
        runSimulation(f1)
        ' trip.fmp sits in the fresh folder of a.pts, so the map SVGs saved beside it, trip0.svg
        ' onward, meet no other test's files.
        Dim fmp As String = Path.Combine(Path.GetDirectoryName(DataFile("a.pts")), "trip.fmp")
        AnswerModals(fmp)
        f1.MenuItem3.PerformClick()
        ' The title shows the project path without its four-character .fmp extension.
        Assert.StartsWith("Flow Mapper - " & fmp.Substring(0, fmp.Length - 4), f1.Text)
        f1.Dispose()
        Return fmp
    End Function

    <Fact>
    Public Sub SavedProjectOpensWithItsDataSettingsAndMap()
        Dim fmp As String = SavedProject()
        ' Snapshot taken before StartProgram, whose setGlobalDefaults would replace the saved
        ' values.
        Dim saved() As Object = Settings()
        Dim f2 As Form1 = StartProgram()

        AnswerModals(fmp)
        f2.MenuItem2.PerformClick()

        ' StartProgram had reset every setting, so equal snapshots show the open restored them
        ' all.
        Assert.Equal(saved, Settings())
        ' The three saved locations come back with the same trailing empty entry a points file
        ' gives.
        Assert.Equal(New PointF() {New PointF(1, 2), New PointF(3, 4), New PointF(5, 6), New PointF()}, g_dataPoints)
        ' g_dataMatrix(2, 1) is 6, the second value on the third line of a.pmx, so the indices are
        ' the file's row and column counted from 0; a three-location table has upper bound 4.
        Assert.Equal(6.0, g_dataMatrix(2, 1))
        Assert.Equal(4, g_dataMatrix.GetUpperBound(0))
        Assert.Equal(4, CType(g_backgroundPolyColl(1), Polygon).Length)
        Assert.Equal(New Object() {"1: Leeds", "2: York", "3: Hull"}, g_placesForm.ListBox1.Items.Cast(Of Object).ToArray())
        Assert.StartsWith("Flow Mapper - " & fmp.Substring(0, fmp.Length - 4), f2.Text)
        ' Opening a project enables these items; the New Project test checks the same three menu
        ' items go off.
        Assert.True(f2.MenuItem15.Enabled And f2.MenuItem20.Enabled And f2.MenuItem5.Enabled)
        Assert.True(f2.ToolBarButton3.Enabled And f2.ToolBarButton5.Enabled)
        Dim aMap As MapForm = f2.MdiChildren.OfType(Of MapForm).Single()
        ' The reopened map window's file holds the same SVG as trip0.svg, the map saved with the
        ' project.
        Assert.Equal(File.ReadAllText(fmp.Substring(0, fmp.Length - 4) & "0.svg"), File.ReadAllText(aMap.thisSource))
        ' Map numbers start at 0, and the title names the flow direction, Net as
        ' ChangeEverySetting set it.
        Assert.Equal("Flow Map 0 - Net", aMap.Text)
        f2.Dispose()
    End Sub

    <Fact>
    Public Sub OpenOnTheCommandLineOpensTheProjectBeforeTheWindowShows()
        Dim fmp As String = SavedProject()

        ' The "Open: path" message, then the main window itself, then the question on closing it.
        Dim asked As List(Of String) = AnswerModals(DialogResult.OK, DialogResult.Cancel, DialogResult.No)
        ' main runs the whole program and returns only after its window closes, so the three
        ' answers must be queued first.
        MainModule.main(New String() {"open", fmp})

        Assert.Equal(3, asked.Count)
        ' The main window's caption already names the project, so the project was opened before
        ' the window showed.
        Assert.StartsWith("Flow Mapper - " & fmp.Substring(0, fmp.Length - 4), asked(1))
        ' The Locations window lists the project's three points under its header row.
        Assert.Equal(4, g_pointForm.Grid1.Rows)
        ' Row 3, column 1 is the third location's x, 5 from a.pts.
        Assert.Equal(5.0!, g_pointForm.Grid1.Item(3, 1).Value)
    End Sub

    <Fact>
    Public Sub NewProjectClosesTheMapsAndResetsEverySetting()
        Dim f1 As Form1 = StartProgram()
        ' Defaults as StartProgram set them, taken before anything changes them.
        Dim defaults() As Object = Settings()
        loadPoints(DataFile("a.pts", "1 2", "3 4"), f1)
        g_backgroundPolyColl = readMapDataFile(DataFile("a.ply", "-9", "0 0", "10 0", "0 10", "e"))
        drawBackgroundMap(f1)
        ChangeEverySetting()
        ' Switched on by hand so the test can see New Project turn it off.
        f1.MenuItem15.Enabled = True

        f1.MenuItem6.PerformClick()

        ' setGlobalDefaults leaves the selected location and the start page setting as they are.
        Dim reset = Function(values() As Object) values.Where(Function(v, i) i <> 15 And i <> 44).ToArray()
        Assert.Equal(reset(defaults), reset(Settings()))
        Assert.Empty(f1.MdiChildren.OfType(Of MapForm))
        Assert.Equal(0, g_svgFiles.Count)
        Assert.False(f1.MenuItem15.Enabled Or f1.MenuItem20.Enabled Or f1.MenuItem5.Enabled)
        Assert.Equal("Flow Mapper", f1.Text)
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub ExitAsksToSave_CancelKeepsTheProgramAndMapOpen_NoCloses_YesSavesTheMap()
        Dim fmp As String = Path.Combine(Path.GetDirectoryName(DataFile("a.pts")), "exit.fmp")
        ' One pass for each answer to the Close Project question; Yes also needs a file name for
        ' the save dialog.
        For Each answers As Object() In {New Object() {DialogResult.Cancel}, New Object() {DialogResult.No}, New Object() {DialogResult.Yes, fmp}}
            Dim f1 As Form1 = StartProgram()
            ' A shown Locations window cancels its own closing.
            loadPoints(DataFile("a.pts", "1 2"), f1)
            g_backgroundPolyColl = readMapDataFile(DataFile("a.ply", "-9", "0 0", "10 0", "0 10", "e"))
            drawBackgroundMap(f1)
            Dim aMap As MapForm = f1.MdiChildren.OfType(Of MapForm).Single()

            Dim asked As List(Of String) = AnswerModals(answers)
            ' Exit; every queued answer is given while this click blocks.
            f1.MenuItem14.PerformClick()

            Assert.Equal("Close Project...", asked(0))
            Assert.Equal(answers(0) = DialogResult.Cancel, Not f1.IsDisposed)
            ' Only a real close deletes the map window's file.
            Assert.Equal(answers(0) = DialogResult.Cancel, File.Exists(aMap.thisSource))
            ' Cancel leaves Project Settings, never shown, to show later.
            Assert.Equal(answers(0) = DialogResult.Cancel, Not g_projProperties.IsDisposed)
            f1.Dispose()
        Next
        ' Only the Yes pass wrote exit.fmp, which names the map as SVGMAP_0 and has exit0.svg
        ' beside it.
        Assert.Contains("SVGMAP_0", File.ReadAllLines(fmp))
        Assert.True(File.Exists(fmp.Substring(0, fmp.Length - 4) & "0.svg"))
    End Sub

    <Fact>
    Public Sub ProjectKeepsItsElevenMapsThroughSaveTwiceReopenSaveAndExit()
        Dim f1 As Form1 = StartProgram()
        loadPoints(DataFile("a.pts", "10 10", "20 15", "30 5", "25 25"), f1)
        loadmatrix(DataFile("a.pmx", "0 5 7 1", "1 0 2 9", "3 6 0 4", "2 2 2 0"), f1)
        ' Eleven maps are numbered 0 to 10, so a two-digit map number goes through save and
        ' reopen.
        For i As Integer = 1 To 11
            runSimulation(f1)
        Next
        Dim fmp As String = Path.Combine(Path.GetDirectoryName(DataFile("a.pts")), "a.fmp")
        Dim lastMap As String = fmp.Substring(0, fmp.Length - 4) & "10.svg"

        AnswerModals(fmp)
        f1.MenuItem3.PerformClick()
        ' The second save answers the dialog's own question whether to overwrite a.fmp.
        AnswerModals(fmp, DialogResult.OK)
        f1.MenuItem3.PerformClick()
        ' Reopened beside a map just created.
        runSimulation(f1)
        AnswerModals(fmp)
        f1.MenuItem2.PerformClick()
        ' The map made just before is gone after the open, leaving the project's eleven.
        Assert.Equal(11, f1.MdiChildren.OfType(Of MapForm).Count())
        ' Opened again, the open project is first saved over itself: Yes, its name, overwrite.
        AnswerModals(fmp, DialogResult.Yes, fmp, DialogResult.OK)
        f1.MenuItem2.PerformClick()
        Assert.Equal(11, f1.MdiChildren.OfType(Of MapForm).Count())
        ' Exit's save question is answered No, so the file on disk is the one saved in the open
        ' just before.
        AnswerModals(DialogResult.No)
        f1.MenuItem14.PerformClick()
        Assert.True(f1.IsDisposed)

        Dim f2 As Form1 = StartProgram()
        AnswerModals(fmp)
        f2.MenuItem2.PerformClick()
        Dim maps() As MapForm = f2.MdiChildren.OfType(Of MapForm).ToArray()
        Assert.Equal(11, maps.Length)
        ' The map titled 10 holds the same SVG as a10.svg, so the two-digit number keeps its own
        ' file.
        Assert.Equal(File.ReadAllText(lastMap), File.ReadAllText(maps.Single(Function(m) m.Text = "Flow Map 10 - Gross").thisSource))
        f2.Dispose()
    End Sub
End Class
