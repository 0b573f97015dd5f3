''' <summary>
''' Create Flow Map on three locations, (0,0), (100,0) and (0,100), with the flows
''' 1→2 10, 1→3 40, 2→1 30, 2→3 5, 3→1 20: gross 1-2 40, 1-3 60, 2-3 5; table average 17.5.
''' </summary>
Public Class FlowMapTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts its own program, and each
    ''' test disposes it at the end.
    ''' </summary>
    Private ReadOnly f1 As Form1 = StartProgram()

    Public Sub New()
        ' The matrix row is the source and the column the target: the first row "0 10 40" gives
        ' 1→2 10 and 1→3 40. Its six off-diagonal cells sum to 105, so the table average is 105 /
        ' 6 = 17.5.
        loadPoints(DataFile("three.pts", "0 0", "100 0", "0 100"), f1)
        loadmatrix(DataFile("three.pmx", "0 10 40", "30 0 5", "20 0 0"), f1)
    End Sub

    Private Function NewestMap() As MapForm
        ' Each Create Flow Map opens another window; the newest is the one whose number is the
        ' last one given out in g_svgMapNum.
        Return f1.MdiChildren.OfType(Of MapForm).SingleOrDefault(Function(m) m.thisMapNum = g_svgMapNum)
    End Function

    ''' <summary>Presses Create Flow Map and returns the drawn flows by id, in drawing order.</summary>
    Private Function CreateMap() As List(Of XmlElement)
        ClickToolbarButton(f1.ToolBar1, 4)
        ' Only the children of the "flows" group are returned, so locations and the background
        ' never count as flows.
        Return Elements(MapSvg(NewestMap()), "//s:g[@id='flows']/*")
    End Function

    Private Function Ids(ByVal flows As List(Of XmlElement)) As String()
        Return flows.Select(Function(f) f.GetAttribute("id")).ToArray()
    End Function

    Private Function Flow(ByVal flows As List(Of XmlElement), ByVal id As String) As XmlElement
        Return flows.Single(Function(f) f.GetAttribute("id") = id)
    End Function

    Private Function Corners(ByVal band As XmlElement) As PointF()
        ' "points" holds "x,y" pairs split by spaces; parsing them in the invariant culture keeps
        ' the decimal point readable whatever the machine's locale.
        Return band.GetAttribute("points").Split(" "c).Select(Function(p) New PointF(Single.Parse(p.Split(","c)(0), Globalization.CultureInfo.InvariantCulture), Single.Parse(p.Split(","c)(1), Globalization.CultureInfo.InvariantCulture))).ToArray()
    End Function

    ''' <summary>Page width of a band: its first and last corners stand across its start.</summary>
    Private Function BandWidth(ByVal band As XmlElement) As Double
        Dim c() As PointF = Corners(band)
        ' Rounded to one decimal so that a width such as 20 × 40 / 60 = 13.333 compares equal to
        ' 13.3.
        Return Math.Round(Math.Sqrt((c(0).X - c(c.Length - 1).X) ^ 2 + (c(0).Y - c(c.Length - 1).Y) ^ 2), 1)
    End Function

    <Fact>
    Public Sub CreateFlowMapDrawsGrossFlowsAboveAverageInAMapWindow()
        Dim flows As List(Of XmlElement) = CreateMap()

        ' With the default settings only gross flows above the 17.5 average are drawn: 40 and 60
        ' pass, 5 does not, and the smaller is drawn first.
        Assert.Equal(New String() {"flow-1-2", "flow-1-3"}, Ids(flows))
        Assert.All(flows, Sub(f) Assert.Equal(4, Corners(f).Length))
        Assert.Equal("Flow Map 1 - Gross", NewestMap().Text)
        Assert.Equal(1, g_svgFiles.Count)
        Assert.Equal("Gross", g_svgFileType("1"))
        Assert.Equal(60, g_flowMaxFlow)
        Assert.Equal(17.5!, g_flowThresholdAverage)

        ' Sort 1 turns the drawing order round, largest flow first.
        g_flowSort = 1
        Assert.Equal(New String() {"flow-1-3", "flow-1-2"}, Ids(CreateMap()))
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub NetAndTwoWayFlows()
        ' Net flows are 20 for 2→1 (30 - 10), 20 for 1→3 (40 - 20) and 5 for 2→3; threshold type 2
        ' keeps the 5 as well, as it does in ThresholdsChooseTheFlowsDrawn.
        g_flowThresholdType = 2
        g_flowDir = "Net"
        Dim flows As List(Of XmlElement) = CreateMap()
        Assert.Equal(New String() {"flow-1-3", "flow-2-1", "flow-2-3"}, Ids(flows).OrderBy(Function(id) id).ToArray())
        Assert.All(flows, Sub(f) Assert.True(Corners(f).Length > 4, "arrowhead"))

        g_flowDir = "Two Way"
        flows = CreateMap()
        ' Two Way draws each direction with a flow of its own; 3→2 has none, so five bands and no
        ' arrowheads.
        Assert.Equal(New String() {"flow-1-2", "flow-1-3", "flow-2-1", "flow-2-3", "flow-3-1"}, Ids(flows).OrderBy(Function(id) id).ToArray())
        Assert.All(flows, Sub(f) Assert.Equal(4, Corners(f).Length))
        ' 1 and 2 lie east-west: the two directions stand on either side of the line between them.
        Dim outY() As Single = Corners(Flow(flows, "flow-1-2")).Select(Function(c) c.Y).ToArray()
        Dim backY() As Single = Corners(Flow(flows, "flow-2-1")).Select(Function(c) c.Y).ToArray()
        ' The 0.01 lets the two bands touch along the line between the locations.
        Assert.True(outY.Max() <= backY.Min() + 0.01 Or backY.Max() <= outY.Min() + 0.01)
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub ThresholdsChooseTheFlowsDrawn()
        g_flowThresholdType = 0
        g_flowThresholdPercent = 70
        ' Of the gross 60, 40 and 5, only 60 clears the 70 percent threshold.
        Assert.Equal(New String() {"flow-1-3"}, Ids(CreateMap()))
        g_flowThresholdType = 2
        Assert.Equal(3, CreateMap().Count)
        g_flowThresholdType = 3
        ' A fixed flow threshold of 45 again leaves only the 60.
        g_flowThresholdFlow = 45
        Assert.Equal(New String() {"flow-1-3"}, Ids(CreateMap()))
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub FlowsUnderSingleLineThresholdAreThinLines()
        g_flowThinLineThresholdType = 0
        g_flowThinLineThresholdPercent = 80
        Dim flows As List(Of XmlElement) = CreateMap()
        ' Under the 80 percent thin-line threshold the 40 flow becomes a line one unit wide, while
        ' the 60 stays a band.
        Assert.Equal("line", Flow(flows, "flow-1-2").LocalName)
        Assert.Equal("1", Flow(flows, "flow-1-2").GetAttribute("stroke-width"))
        Assert.Equal("polygon", Flow(flows, "flow-1-3").LocalName)
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub SelectedLocationFlowsOutByRowAndInByColumn()
        g_flowThresholdType = 2
        f1.MenuItem10.PerformClick()
        g_useSelectionSet = True
        g_selectionSet = 0
        g_selectionType = "row"
        ' Project Settings, shown on Calculate All Flows: Calculate Selected Location Flow keeps
        ' the location picked since.
        g_projProperties.RadioButton13.Checked = True
        Assert.True(g_flowSel And g_useSelectionSet)
        Dim flows As List(Of XmlElement) = CreateMap()
        ' Row 0 selects the flows out of location 1, drawn as arrowed bands, smaller first.
        Assert.Equal(New String() {"flow-1-2", "flow-1-3"}, Ids(flows))
        Assert.All(flows, Sub(f) Assert.True(Corners(f).Length > 4, "arrowhead"))
        Assert.Equal("Flow Map 1 - Selected Location", NewestMap().Text)

        g_selectionType = "col"
        ' Column 0 selects the flows into location 1: 3→1 at 20 comes before 2→1 at 30.
        Assert.Equal(New String() {"flow-3-1", "flow-2-1"}, Ids(CreateMap()))

        ' Cleared, there is no location to draw.
        ClickToolbarButton(f1.ToolBar1, 3)
        Dim asked As List(Of String) = AnswerModals(DialogResult.OK)
        ClickToolbarButton(f1.ToolBar1, 4)
        Assert.Single(asked)
        ' The single dialog is answered OK and no third map file is made, so the two maps above
        ' are all there are.
        Assert.Equal(2, g_svgFiles.Count)
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub ProjectSettingsShowsTheSettings_ItsControlsWriteThem()
        g_lineWidthType = 0 : g_flowThresholdType = 3 : g_flowThinLineThresholdType = 0
        g_lineFillType = 1 : g_lineGradientColor = "Blue" : g_lineGradientColorReversed = True

        f1.MenuItem10.PerformClick()

        With g_projProperties
            ' The window's controls show the settings already stored, and the next check shows
            ' that opening it leaves those values as they were.
            Assert.True(.RadioButton1.Checked And .RadioButton14.Checked And .RadioButton5.Checked And .RadioButton9.Checked And .CheckBox1.Checked)
            Assert.Equal(New Object() {0, 3, 0, 1, True}, New Object() {g_lineWidthType, g_flowThresholdType, g_flowThinLineThresholdType, g_lineFillType, g_lineGradientColorReversed})
            ' Reversed: the light end's swatch shows the dark colour.
            Assert.Equal(Color.Blue, .Panel11.BackColor)
            .pointradius_c.SelectedItem = "0.25"
            ' Choosing a point radius writes g_pointRadius at once, with no OK pressed.
            Assert.Equal(0.25!, g_pointRadius)
        End With
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub ProportionalAndFixedWidths()
        Dim flows As List(Of XmlElement) = CreateMap()
        ' The largest flow, 60, gets the 20 width; 40 gets 40 / 60 of it, 13.3.
        Assert.Equal(20.0, BandWidth(Flow(flows, "flow-1-3")))
        Assert.Equal(13.3, BandWidth(Flow(flows, "flow-1-2")))

        g_useExpectedMaxFlow = True
        g_expectedMaxFlow = 120
        ' With an expected maximum of 120, the 60 flow gets 60 / 120 × 20 = 10.
        Assert.Equal(10.0, BandWidth(Flow(CreateMap(), "flow-1-3")))

        g_lineWidthType = 0
        g_lineWidth = 7
        ' Width type 0 gives every band the same width, whatever its flow.
        Assert.All(CreateMap(), Sub(f) Assert.Equal(7.0, BandWidth(f)))
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub SolidAndGradientFill()
        g_lineFillColor = Color.Blue
        Assert.All(CreateMap(), Sub(f) Assert.Equal("rgb(0,0,255)", f.GetAttribute("fill")))

        g_lineFillType = 1
        g_lineGradientColor = "Green"
        Dim flows As List(Of XmlElement) = CreateMap()
        Assert.Equal("rgb(0,128,0)", Flow(flows, "flow-1-3").GetAttribute("fill"))
        ' 40 is two thirds of the 60 maximum, and its colour lies a third of the way from the dark
        ' (0,128,0) toward the light (230,255,230): 230 / 3 ≈ 77 and 128 + 127 / 3 ≈ 170.
        Assert.Equal("rgb(77,170,77)", Flow(flows, "flow-1-2").GetAttribute("fill"))

        g_lineGradientColorReversed = True
        ' Reversed, the largest flow takes the light end.
        Assert.Equal("rgb(230,255,230)", Flow(CreateMap(), "flow-1-3").GetAttribute("fill"))
        f1.Dispose()
    End Sub
End Class
