Imports System.IO
Imports System.Text

''' <summary>
''' Draws the maps as SVG files and opens each in a new map window: drawBackgroundMap draws the
''' background polygons alone, runSimulation the flow map of the loaded locations and table, in the
''' settings of Project Settings (Form4).
''' </summary>
Module MapDrawing
    ''' <summary>The page is PAGE_SIZE square, as MapForm's web-page export embeds it.</summary>
    Private Const PAGE_SIZE As Double = 1000
    ''' <summary>
    ''' The blank border on each side of the page: the map extents fit in PAGE_SIZE - 2 * MARGIN =
    ''' 900, and titles stand inside it, MARGIN / 2 = 25 from the edge.
    ''' </summary>
    Private Const MARGIN As Double = 50
    ''' <summary>
    ''' The gap between the title and the statistics line when both share a corner.
    ''' </summary>
    Private Const LINE_HEIGHT As Double = 30

    ''' <summary>The map extents fitted inside the margin, north up: set by beginMap.</summary>
    Private mapScale, mapLeft, mapBottom As Double

    ''' <summary>One flow to draw, between locations at 0-based indexes.</summary>
    Private Class Flow
        Public FromIndex, ToIndex As Integer
        Public Value As Double
        ''' <summary>
        ''' With OneSide the band lies from the centre line to one side of it. The reverse flow runs
        ''' the other way, so its normal flips and it lands on the other side; the two directions
        ''' between a pair do not overlap.
        ''' </summary>
        Public Arrow, OneSide As Boolean
    End Class

    ''' <summary>
    ''' Draws no flows or locations and always returns True.
    ''' </summary>
    Public Function drawBackgroundMap(ByVal parent As Form1) As Boolean
        showMap(beginMap(), "Background Map", parent)
        Return True
    End Function

    ''' <summary>
    ''' Draws the flows of g_dataMatrix between the locations of g_dataPoints, as the flow type,
    ''' threshold, width, colour and order settings say, with the locations on top.
    ''' </summary>
    Public Function runSimulation(ByVal parent As Form1) As Boolean
        ' Selected-location maps need a row or column chosen first; clicking a header in Form3
        ' sets g_useSelectionSet.
        If g_flowSel And Not g_useSelectionSet Then
            MsgBox("You must select a location via Flow Table or Flow Location Windows to use this option", MsgBoxStyle.Exclamation, "Create Flow Map")
            Return False
        End If
        If g_dataPoints Is Nothing Or g_dataMatrix Is Nothing Then
            MsgBox("Load the locations and the interaction table first.", MsgBoxStyle.Exclamation, "Create Flow Map")
            Return False
        End If

        ' Form2 leaves one unfilled element at the end of g_dataPoints, so Length - 1 is the point
        ' count. The matrix's smaller upper bound less one also caps numLoc, so neither array is
        ' read past its end; for example, 3 points (Length 4) and upper bounds 4, 4 give 3.
        Dim numLoc As Integer = Math.Min(g_dataPoints.Length - 1, Math.Min(g_dataMatrix.GetUpperBound(0), g_dataMatrix.GetUpperBound(1)) - 1)
        Dim flows As New List(Of Flow)
        Dim mapType As String = g_flowDir
        Dim i, j As Integer

        If g_flowSel Then
            ' The selected location's row holds its flows out, its column its flows in.
            mapType = "Selected Location"
            ' The loop includes the selected location itself; addFlow drops that self flow.
            For i = 0 To numLoc - 1
                If g_selectionType = "row" Then
                    addFlow(flows, g_selectionSet, i, g_dataMatrix(g_selectionSet, i), True, False)
                Else
                    addFlow(flows, i, g_selectionSet, g_dataMatrix(i, g_selectionSet), True, False)
                End If
            Next
        Else
            For i = 0 To numLoc - 1
                ' Starting j at i + 1 visits each pair once. Every flow type below therefore
                ' covers both directions of the pair itself.
                For j = i + 1 To numLoc - 1
                    Select Case g_flowDir
                        Case "Net"
                            ' For example, 10 from location 1 to 2 and 4 back give one arrow of 6
                            ' from 1 to 2; 4 and 10 give 6 from 2 to 1. A net of 0 is dropped by
                            ' addFlow.
                            Dim netFlow As Double = g_dataMatrix(i, j) - g_dataMatrix(j, i)
                            If netFlow >= 0 Then
                                addFlow(flows, i, j, netFlow, True, False)
                            Else
                                addFlow(flows, j, i, -netFlow, True, False)
                            End If
                        Case "Two Way"
                            addFlow(flows, i, j, g_dataMatrix(i, j), False, True)
                            addFlow(flows, j, i, g_dataMatrix(j, i), False, True)
                        Case Else
                            ' Any other flow type draws the total of both directions as one band
                            ' without an arrow.
                            addFlow(flows, i, j, g_dataMatrix(i, j) + g_dataMatrix(j, i), False, False)
                    End Select
                Next
            Next
        End If

        ' maxFlow and the averages cover every candidate flow before the threshold, so they do not
        ' depend on which flows are shown.
        Dim maxFlow, sumFlow, tableSum As Double
        For Each aFlow As Flow In flows
            maxFlow = Math.Max(maxFlow, aFlow.Value)
            sumFlow = sumFlow + aFlow.Value
        Next
        ' tableSum takes every off-diagonal cell of the table, whatever the flow type or
        ' selection.
        For i = 0 To numLoc - 1
            For j = 0 To numLoc - 1
                If i <> j Then tableSum = tableSum + g_dataMatrix(i, j)
            Next
        Next
        ' The Math.Max guards stop a division by zero: with no flows, or fewer than two locations,
        ' the averages come out 0.
        Dim aveFlow As Double = sumFlow / Math.Max(flows.Count, 1)
        ' numLoc * (numLoc - 1) is the count of off-diagonal cells; for example, 4 locations give
        ' 12.
        Dim tableAverage As Double = tableSum / Math.Max(numLoc * (numLoc - 1), 1)
        g_flowMaxFlow = CInt(maxFlow)
        g_flowAveFlow = CInt(aveFlow)
        g_flowThresholdAverage = CSng(tableAverage)

        Dim shown As New List(Of Flow)
        For Each aFlow As Flow In flows
            ' Type 0 keeps flows of at least the given percent of the largest (25% of 200 keeps 50
            ' and up). Type 2 keeps all, and type 3 keeps those above a fixed value. Every other
            ' type, 1 included, keeps those above the table average.
            Select Case g_flowThresholdType
                Case 0
                    If aFlow.Value >= g_flowThresholdPercent / 100 * maxFlow Then shown.Add(aFlow)
                Case 2
                    shown.Add(aFlow)
                Case 3
                    If aFlow.Value > g_flowThresholdFlow Then shown.Add(aFlow)
                Case Else
                    If aFlow.Value > tableAverage Then shown.Add(aFlow)
            End Select
        Next
        ' Drawn in order, so the flows drawn last are on top.
        shown.Sort(Function(a As Flow, b As Flow) a.Value.CompareTo(b.Value))
        ' Ascending order puts the largest flows on top; a sort setting of 1 draws the largest
        ' first, so the smaller ones lie over them.
        If g_flowSort = 1 Then
            shown.Reverse()
        End If

        ' With an expected maximum, widths scale to that fixed value instead of this map's largest
        ' flow, so a larger flow draws wider than g_lineMaxWidth.
        Dim widthMax As Double = IIf(g_useExpectedMaxFlow, g_expectedMaxFlow, maxFlow)
        ' A transparency of 30 gives an opacity of 0.7.
        Dim opacity As String = num(1 - g_flowTransparency / 100)
        Dim svg As StringBuilder = beginMap()
        svg.AppendLine("<g id=""flows"">")
        For Each aFlow As Flow In shown
            ' The share is at most 1, and maxFlow is above 0 here because addFlow keeps only
            ' positive values. The largest flow gets share 1, the dark end unless reversed.
            Dim fill As String = svgColor(IIf(g_lineFillType = 1, gradientColor(aFlow.Value / maxFlow), g_lineFillColor))
            Dim fromPt As PointF = g_dataPoints(aFlow.FromIndex)
            Dim toPt As PointF = g_dataPoints(aFlow.ToIndex)
            ' Ids use 1-based point numbers, for example "flow-1-3" for a flow from point 1 to
            ' point 3.
            Dim flowId As String = "flow-" & (aFlow.FromIndex + 1) & "-" & (aFlow.ToIndex + 1)
            ' Below the thin-line threshold a flow is drawn as a plain 1-wide line, with no band
            ' or arrow, and only when the thin-line type is 0.
            If g_flowThinLineThresholdType = 0 And aFlow.Value < g_flowThinLineThresholdPercent / 100 * maxFlow Then
                svg.AppendLine("<line id=""" & flowId & """ x1=""" & num(pageX(fromPt.X)) & """ y1=""" & num(pageY(fromPt.Y)) & _
                    """ x2=""" & num(pageX(toPt.X)) & """ y2=""" & num(pageY(toPt.Y)) & """ stroke=""" & fill & """ stroke-width=""1"" opacity=""" & opacity & """/>")
            Else
                ' For proportional widths, a value of 50 against a widthMax of 200 with a maximum
                ' width of 20 gives 5.
                Dim width As Double = IIf(g_lineWidthType = 1, aFlow.Value / widthMax * g_lineMaxWidth, g_lineWidth)
                ' When a stroke is on, this text closes the stroke attribute and opens
                ' stroke-width. The quote written after it in the polygon tag then closes
                ' stroke-width.
                Dim stroke As String = IIf(g_lineStrokeType = 1, svgColor(g_lineStrokeColor) & """ stroke-width=""" & num(g_lineStrokeWidth), "none")
                svg.AppendLine("<polygon id=""" & flowId & """ points=""" & bandPoints(fromPt, toPt, width, aFlow.Arrow, aFlow.OneSide) & _
                    """ fill=""" & fill & """ stroke=""" & stroke & """ opacity=""" & opacity & """/>")
            End If
        Next
        svg.AppendLine("</g>")

        ' Locations come after the flows so they draw on top of them.
        drawLocations(svg)

        ' Title and statistics that share a corner stand on two lines, the title nearer the edge.
        Dim sameCorner As Boolean = g_showMapTitle And g_showMapStats And g_mapTitleLocation = g_mapStatisticsLocation
        ' Only the title's corner is tested, because sameCorner already means both items share it.
        Dim atBottom As Boolean = g_mapTitleLocation.StartsWith("Bottom")
        If g_showMapTitle Then
            If g_mapTitleUseDefaultFont Then
                drawText(svg, g_mapTitle, g_defaultFont, g_defaultFontColor, g_mapTitleLocation, IIf(sameCorner And atBottom, 1, 0))
            Else
                drawText(svg, g_mapTitle, g_titleFont, g_titleFontColor, g_mapTitleLocation, IIf(sameCorner And atBottom, 1, 0))
            End If
        End If
        If g_showMapStats Then
            drawText(svg, "Flows drawn: " & shown.Count & "   Largest flow: " & num(maxFlow) & "   Average flow: " & num(aveFlow), _
                g_defaultFont, g_defaultFontColor, g_mapStatisticsLocation, IIf(sameCorner And Not atBottom, 1, 0))
        End If

        Dim aMap As MapForm = showMap(svg, mapType, parent)
        aMap.statusAverage.Text = "Average flow: " & num(aveFlow)
        ' The percentage counts drawn flows against all candidates; for example, 12 of 48 gives
        ' "25%".
        aMap.status_percentage.Text = "Flows drawn: " & num(100 * shown.Count / Math.Max(flows.Count, 1)) & "%"
        Return True
    End Function

    ''' <summary>Zero flows and a location's flow to itself are never drawn.</summary>
    Private Sub addFlow(ByVal flows As List(Of Flow), ByVal fromIndex As Integer, ByVal toIndex As Integer, ByVal value As Double, ByVal arrow As Boolean, ByVal oneSide As Boolean)
        ' Negative values are dropped as well, so negative table cells never draw.
        If fromIndex <> toIndex And value > 0 Then
            flows.Add(New Flow With {.FromIndex = fromIndex, .ToIndex = toIndex, .Value = value, .Arrow = arrow, .OneSide = oneSide})
        End If
    End Sub

    ''' <summary>
    ''' The colour between the light and the dark end of g_lineGradientColor for a share of the
    ''' largest flow: larger flows darker, unless reversed.
    ''' </summary>
    Private Function gradientColor(ByVal share As Double) As Color
        Dim dark As Color = Color.Red
        ' Red is the default for any g_lineGradientColor other than Blue, Green or Gray.
        Dim light As Color = Color.FromArgb(255, 230, 230)
        Select Case g_lineGradientColor
            Case "Blue"
                dark = Color.Blue
                light = Color.FromArgb(230, 230, 255)
            Case "Green"
                dark = Color.Green
                light = Color.FromArgb(230, 255, 230)
            Case "Gray"
                dark = Color.FromArgb(30, 30, 30)
                light = Color.FromArgb(230, 230, 230)
        End Select
        If g_lineGradientColorReversed Then
            ' Reversed, the largest flows get the light end.
            share = 1 - share
        End If
        ' Each channel is interpolated linearly; for red at share 0.5, G is 230 + (0 - 230) * 0.5
        ' = 115. CInt on the dark channel makes the difference an Integer, so it can go negative
        ' without Byte arithmetic.
        Return Color.FromArgb(CInt(light.R + (CInt(dark.R) - light.R) * share), CInt(light.G + (CInt(dark.G) - light.G) * share), _
            CInt(light.B + (CInt(dark.B) - light.B) * share))
    End Function

    ''' <summary>
    ''' The outline of a band of the given width from one location to the other, centred on the
    ''' line between them or, oneSide, set beside it. An arrowhead at the receiving end: simple
    ''' narrows the band to a point, standard flares it, barbed sweeps the flare back.
    ''' </summary>
    Private Function bandPoints(ByVal fromPt As PointF, ByVal toPt As PointF, ByVal width As Double, ByVal arrow As Boolean, ByVal oneSide As Boolean) As String
        Dim x1 As Double = pageX(fromPt.X), y1 As Double = pageY(fromPt.Y)
        Dim x2 As Double = pageX(toPt.X), y2 As Double = pageY(toPt.Y)
        ' The 0.001 floor stops a division by zero when two locations sit on the same spot.
        Dim length As Double = Math.Max(Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2), 0.001)
        Dim ux As Double = (x2 - x1) / length, uy As Double = (y2 - y1) / length
        ' Offsets across the band, along the normal (-uy, ux).
        Dim sideA As Double = IIf(oneSide, 0, -width / 2)
        Dim sideB As Double = sideA + width
        Dim middle As Double = (sideA + sideB) / 2
        Dim corners As New List(Of Double())
        corners.Add(New Double() {0, sideA})
        If arrow Then
            ' The head is at least 4 wide, so thin bands still show an arrow.
            Dim headWidth As Double = Math.Max(width, 4)
            ' Style 0 has a head as long as it is wide, other styles twice that. The cap at half
            ' the length leaves a shaft; for example, width 6, style 1 and length 100 give a head
            ' length of 12 and a neck at 88.
            Dim headLength As Double = Math.Min(IIf(g_lineArrowStyle = 0, headWidth, 2 * headWidth), length / 2)
            Dim neck As Double = length - headLength
            corners.Add(New Double() {neck, sideA})
            ' Style 0 adds no flare corners and runs straight from the neck to the tip. Style 1
            ' flares out at the neck; style 2 puts the flare at length - 1.5 * headLength (82 in
            ' the example above), behind the neck, for a barbed shape.
            If g_lineArrowStyle = 1 Then
                corners.Add(New Double() {neck, middle - headWidth})
            ElseIf g_lineArrowStyle = 2 Then
                corners.Add(New Double() {length - 1.5 * headLength, middle - headWidth})
            End If
            corners.Add(New Double() {length, middle})
            If g_lineArrowStyle = 1 Then
                corners.Add(New Double() {neck, middle + headWidth})
            ElseIf g_lineArrowStyle = 2 Then
                corners.Add(New Double() {length - 1.5 * headLength, middle + headWidth})
            End If
            corners.Add(New Double() {neck, sideB})
        Else
            corners.Add(New Double() {length, sideA})
            corners.Add(New Double() {length, sideB})
        End If
        corners.Add(New Double() {0, sideB})

        Dim points As New List(Of String)
        For Each corner As Double() In corners
            ' Each corner is turned into page space: along times the unit direction plus across
            ' times the normal (-uy, ux).
            points.Add(num(x1 + corner(0) * ux - corner(1) * uy) & "," & num(y1 + corner(0) * uy + corner(1) * ux))
        Next
        Return String.Join(" ", points)
    End Function

    ''' <summary>The locations, in g_pointSymbol; "none" draws none.</summary>
    Private Sub drawLocations(ByVal svg As StringBuilder)
        ' The style text closes each shape's tag and is appended after its geometry.
        Dim style As String = " fill=""" & svgColor(g_pointFillColor) & """ stroke=""" & svgColor(g_pointStrokeColor) & """ stroke-width=""" & num(g_pointStrokeWidth) & """/>"
        Dim r As Double = g_pointRadius
        svg.AppendLine("<g id=""locations"">")
        ' Stopping at Length - 2 skips the unfilled last element of g_dataPoints.
        For k As Integer = 0 To g_dataPoints.Length - 2
            Dim x As Double = pageX(g_dataPoints(k).X), y As Double = pageY(g_dataPoints(k).Y)
            Select Case g_pointSymbol
                Case "circle"
                    svg.AppendLine("<circle cx=""" & num(x) & """ cy=""" & num(y) & """ r=""" & num(r) & """" & style)
                Case "square"
                    svg.AppendLine("<rect x=""" & num(x - r) & """ y=""" & num(y - r) & """ width=""" & num(2 * r) & """ height=""" & num(2 * r) & """" & style)
                Case "triangle"
                    ' Page y grows downward, so y - r puts the triangle's apex upward.
                    svg.AppendLine("<polygon points=""" & num(x) & "," & num(y - r) & " " & num(x - r) & "," & num(y + r) & " " & num(x + r) & "," & num(y + r) & """" & style)
            End Select
        Next
        svg.AppendLine("</g>")
    End Sub

    ''' <summary>A line of text at a corner ("Top - Center" … "Bottom - Right"), line 0 nearest the edge.</summary>
    Private Sub drawText(ByVal svg As StringBuilder, ByVal text As String, ByVal aFont As Font, ByVal aColor As Color, ByVal location As String, ByVal line As Integer)
        Dim x As Double = PAGE_SIZE / 2
        Dim anchor As String = "middle"
        If location.EndsWith("Left") Then
            x = MARGIN / 2
            anchor = "start"
        ElseIf location.EndsWith("Right") Then
            x = PAGE_SIZE - MARGIN / 2
            anchor = "end"
        End If
        Dim y As Double = IIf(location.StartsWith("Bottom"), PAGE_SIZE - MARGIN / 2 - line * LINE_HEIGHT, MARGIN / 2 + aFont.SizeInPoints + line * LINE_HEIGHT)
        ' Escape makes the title and statistics safe inside the XML text; the font family name is
        ' written as it stands.
        svg.AppendLine("<text x=""" & num(x) & """ y=""" & num(y) & """ text-anchor=""" & anchor & """ font-family=""" & aFont.FontFamily.Name & _
            """ font-size=""" & num(aFont.SizeInPoints) & "pt"" font-weight=""" & IIf(aFont.Bold, "bold", "normal") & """ font-style=""" & _
            IIf(aFont.Italic, "italic", "normal") & """ fill=""" & svgColor(aColor) & """>" & System.Security.SecurityElement.Escape(text) & "</text>")
    End Sub

    ''' <summary>
    ''' Starts the SVG page: the background colour and the background polygons, with the map
    ''' extents fitted inside the margin.
    ''' </summary>
    Private Function beginMap() As StringBuilder
        ' Min and Max let the extents be given in either order.
        Dim minX As Double = Math.Min(g_mapMinX, g_mapMaxX), minY As Double = Math.Min(g_mapMinY, g_mapMaxY)
        Dim spanX As Double = Math.Max(g_mapMaxX - g_mapMinX, 0), spanY As Double = Math.Max(g_mapMaxY - g_mapMinY, 0)
        Dim inner As Double = PAGE_SIZE - 2 * MARGIN
        ' One scale from the larger span keeps the aspect ratio, and the shorter side is centred.
        ' For example, extents of 0 to 200 by 0 to 100 give a scale of 4.5, a mapLeft of 50 and a
        ' mapBottom of 725, so y 100 maps to 275. Zero extents give a scale of 1.
        mapScale = IIf(Math.Max(spanX, spanY) > 0, inner / Math.Max(spanX, spanY), 1)
        mapLeft = MARGIN + (inner - spanX * mapScale) / 2 - minX * mapScale
        ' Adding minY * mapScale and subtracting in pageY flips y, so larger map y draws higher on
        ' the page.
        mapBottom = PAGE_SIZE - MARGIN - (inner - spanY * mapScale) / 2 + minY * mapScale

        Dim svg As New StringBuilder
        svg.AppendLine("<?xml version=""1.0"" encoding=""utf-8""?>")
        svg.AppendLine("<svg xmlns=""http://www.w3.org/2000/svg"" width=""" & PAGE_SIZE & """ height=""" & PAGE_SIZE & """ viewBox=""0 0 " & PAGE_SIZE & " " & PAGE_SIZE & """>")
        svg.AppendLine("<rect width=""100%"" height=""100%"" fill=""" & svgColor(g_mapBackgroundColor) & """/>")
        svg.AppendLine("<g id=""background"" fill=""" & svgColor(g_backPolyFillColor) & """ stroke=""" & svgColor(g_backPolyStrokeColor) & """ stroke-width=""" & num(g_backPolyStrokeWidth) & """>")
        If g_backgroundPolyColl IsNot Nothing Then
            For Each aPoly As Polygon In g_backgroundPolyColl
                Dim points As New List(Of String)
                For k As Integer = 1 To aPoly.Length - 1
                    points.Add(num(pageX(aPoly.Item(k))) & "," & num(pageY(aPoly.Y(k))))
                Next
                ' Each polygon takes the fill and stroke of the enclosing group, and SVG closes
                ' the outline itself.
                svg.AppendLine("<polygon points=""" & String.Join(" ", points) & """/>")
            Next
        End If
        svg.AppendLine("</g>")
        Return svg
    End Function

    ''' <summary>
    ''' Ends the page and writes it to a temporary file, registered in g_svgFiles and g_svgFileType
    ''' under the next map number, and shows it in a new map window.
    ''' </summary>
    Private Function showMap(ByVal svg As StringBuilder, ByVal mapType As String, ByVal parent As Form1) As MapForm
        ' This closes the root element that beginMap opened, so each builder from beginMap goes
        ' through showMap exactly once.
        svg.AppendLine("</svg>")
        Dim fileName As String = newMapFileName()
        File.WriteAllText(fileName, svg.ToString())

        ' The new number, as text, is the key under which MapForm_Closed later removes both
        ' entries and deletes the file.
        g_svgMapNum = g_svgMapNum + 1
        g_svgFiles.Add(fileName, CStr(g_svgMapNum))
        g_svgFileType.Add(mapType, CStr(g_svgMapNum))

        Dim aMap As New MapForm
        ' The source is set before Show, because the form's Load starts the timer that navigates
        ' to it.
        aMap.thisSource = fileName
        aMap.thisMapNum = g_svgMapNum
        aMap.Text = "Flow Map " & CStr(g_svgMapNum) & " - " & mapType
        aMap.MdiParent = parent
        aMap.Show()
        Return aMap
    End Function

    ''' <summary>A new temporary file name for a map window's SVG.</summary>
    Public Function newMapFileName() As String
        ' A new GUID in each name keeps maps from overwriting one another's files.
        Return Path.Combine(Path.GetTempPath(), "flowmap" & Guid.NewGuid().ToString("N") & ".svg")
    End Function

    Private Function pageX(ByVal x As Double) As Double
        ' This is where beginMap's fitted scale and offsets turn map x into page x.
        Return mapLeft + x * mapScale
    End Function

    Private Function pageY(ByVal y As Double) As Double
        Return mapBottom - y * mapScale
    End Function

    ''' <summary>
    ''' The invariant culture always writes a period as the decimal point, whatever the locale; for
    ''' example, 2.5 gives "2.5" and 1/3 gives "0.333".
    ''' </summary>
    Private Function num(ByVal value As Double) As String
        Return value.ToString("0.###", Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function svgColor(ByVal aColor As Color) As String
        ' Only the red, green and blue channels are written; the colour's alpha is ignored.
        Return "rgb(" & aColor.R & "," & aColor.G & "," & aColor.B & ")"
    End Function
End Module
