''' <summary>
''' Tests map windows: a shown map reports whether its SVG source exists; Save Map As writes SVG, a
''' web page or PNG by the chosen extension and writes nothing for another; and closing a map
''' deletes its file and its g_svgFiles entry. ShownMap waits until the window's first tick has
''' cleared firstTime. SaveMapAs queues the dialog answers before pressing the first toolbar button,
''' because the save dialog blocks that click until the timer answers it.
''' </summary>
Public Class MapFormTests
    Private Function ShownMap(ByVal f1 As Form1, ByVal source As String) As MapForm
        Dim aMap As New MapForm
        aMap.thisSource = source
        aMap.MdiParent = f1
        aMap.Show()
        ' flowstatus is set on the first tick, so it is read only after firstTime goes false;
        ' PumpUntil stops waiting after ten seconds either way.
        PumpUntil(Function() Not aMap.firstTime)
        Return aMap
    End Function

    <Fact>
    Public Sub FirstTickReportsWhetherTheMapFileIsThere()
        Dim f1 As Form1 = StartProgram()
        Assert.Equal("Map Loaded Successfully!", ShownMap(f1, DataFile("map.svg", "<svg/>")).flowstatus.Text)
        Assert.Equal("ERROR: Map was not found at: /no/such/map.svg", ShownMap(f1, "/no/such/map.svg").flowstatus.Text)
        f1.Dispose()
    End Sub

    ''' <summary>Presses Save Map As and answers the dialogs; returns their captions.</summary>
    Private Function SaveMapAs(ByVal aMap As MapForm, ByVal ParamArray answers() As Object) As List(Of String)
        Dim asked As List(Of String) = AnswerModals(answers)
        ClickToolbarButton(aMap.ToolBar1, 0)
        Return asked
    End Function

    <Fact>
    Public Sub SaveMapAsSvgAndWebPage_OtherExtensionIsNotSaved()
        Dim f1 As Form1 = StartProgram()
        Dim aMap As MapForm = ShownMap(f1, DataFile("map.svg", "<svg/>"))
        Dim page As String = Path.Combine(Path.GetDirectoryName(aMap.thisSource), "export.htm")

        SaveMapAs(aMap, page)
        ' A .htm name writes a page that embeds an SVG with the same base name at 1000 by 1000,
        ' and writes that SVG beside the page.
        Assert.Contains("export.svg"" width=1000 height=1000", File.ReadAllText(page))
        Assert.Equal("<svg/>", File.ReadAllText(Path.ChangeExtension(page, ".svg")).Trim())
        Assert.StartsWith("Map Exported as a web page", aMap.otherstatus.Text)

        Dim copy As String = Path.ChangeExtension(page, ".copy.svg")
        SaveMapAs(aMap, copy)
        Assert.Equal("<svg/>", File.ReadAllText(copy).Trim())
        Assert.Equal("Map Exported as vector SVG to: " & copy, aMap.otherstatus.Text)

        Dim other As String = Path.ChangeExtension(page, ".doc")
        ' An unhandled extension opens a second window after the save dialog, answered OK, and
        ' creates no file.
        Assert.Equal(2, SaveMapAs(aMap, other, DialogResult.OK).Count)
        Assert.False(File.Exists(other))
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub ClosingAMapDeletesItsFileAndEntry()
        Dim f1 As Form1 = StartProgram()
        g_backgroundPolyColl = readMapDataFile(DataFile("land.ply", "-9", "0 0", "10 0", "0 10", "e"))
        drawBackgroundMap(f1)
        Dim aMap As MapForm = f1.MdiChildren.OfType(Of MapForm).Single()
        Assert.True(File.Exists(aMap.thisSource))

        aMap.Close()

        Assert.False(File.Exists(aMap.thisSource))
        ' The map window held the only entry, so closing it leaves g_svgFiles empty.
        Assert.Equal(0, g_svgFiles.Count)
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub SaveMapAsPngPicturesTheMapAsShown()
        Dim f1 As Form1 = StartProgram()
        loadPoints(DataFile("two.pts", "0 0", "100 100"), f1)
        loadmatrix(DataFile("two.pmx", "0 10", "10 0"), f1)
        ' Project Settings' band colour.
        g_lineFillColor = Color.FromArgb(200, 30, 40)
        ' The fifth toolbar button opens a map window of the loaded locations and table.
        ClickToolbarButton(f1.ToolBar1, 4)
        Dim aMap As MapForm = f1.MdiChildren.OfType(Of MapForm).Single()
        PumpUntil(Function() Not aMap.firstTime)

        ' The .png goes into a fresh folder; only its extension chooses the picture format.
        Dim png As String = Path.ChangeExtension(DataFile("map.svg"), ".png")
        SaveMapAs(aMap, png)

        Using picture As New Bitmap(png)
            Dim bandPixels As Integer = 0
            For x As Integer = 0 To picture.Width - 1
                ' Every other row is sampled to halve the reads; more than 100 pixels exactly in
                ' g_lineFillColor show the band was drawn in that colour.
                For y As Integer = 0 To picture.Height - 1 Step 2
                    If picture.GetPixel(x, y).ToArgb() = g_lineFillColor.ToArgb() Then bandPixels += 1
                Next
            Next
            Assert.True(bandPixels > 100, bandPixels & " pixels of the band colour")
        End Using
        f1.Dispose()
    End Sub
End Class
