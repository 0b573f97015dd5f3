' Holds the project defaults, the project file format, and the readers and writers for a flow
' map's data files, all working on shared g_ globals. saveProject writes a key and value project
' file, then writes the points, interaction table, background polygons, place names and map copies
' to files named after it. openProject reads the pairs back in file order and passes each to
' assignGlobalVar, which sets a global or calls the matching loader. Because loading happens pair
' by pair, the order saveProject writes in matters: PROJECT_NAME and every SVGMAP_ label come
' before SVGMAPSNum, which is what loads the maps. Color and font helpers turn settings into text
' and back, and a shapefile reader offers a second way to fill the point list.
Option Strict Off
Option Explicit On 

Imports System.IO
Module Module2
    ''' <summary>
    ''' Sets every display and flow setting to its starting value and creates fresh windows and
    ''' empty map collections. openProject resets nothing itself, so any key a project file lacks
    ''' keeps its current value, which after this call is the one set here.
    ''' </summary>
    Public Function setGlobalDefaults() As Boolean
        ' Because the collection exists after this call, saveProject's Is Nothing test passes and
        ' it writes a polygon file even when no polygons were read, holding only the closing "e"
        ' line.
        g_backgroundPolyColl = New Collection

        ' With this False, openProject opens a file without first asking whether to save the
        ' current project.
        g_Project_Open = False

        'Display Tab Defaults
        g_backPolyFillColor = Color.Beige
        g_backPolyStrokeColor = Color.Black
        g_backPolyStrokeWidth = 1

        g_pointFillColor = Color.Black
        g_pointStrokeColor = Color.Black
        g_pointStrokeWidth = 1
        g_pointRadius = 2
        g_pointSymbol = "none"

        g_lineFillType = 0
        g_lineFillColor = Color.White
        g_lineGradientColor = "red -> white"
        g_lineGradientColorReversed = False
        g_lineStrokeType = 1
        g_lineStrokeColor = Color.Black
        g_lineStrokeWidth = 1
        g_lineArrowStyle = 0
        g_lineWidthType = 1
        g_lineWidth = 10
        g_lineMaxWidth = 20

        'Flow Order Tab Defaults
        g_flowThresholdType = 1
        g_flowThresholdPercent = 50
        g_flowThresholdAverage = -1000000000
        g_flowDir = "Gross"
        g_flowSel = False
        g_flowSort = 0
        g_flowMaxFlow = -100
        g_flowAveFlow = -999999999
        g_expectedMaxFlow = 50000
        g_useExpectedMaxFlow = False
        g_flowThinLineThresholdType = 0
        g_flowThinLineThresholdPercent = 65
        g_flowTransparency = 0

        'Other GLobal variables
        g_projProperties = New Form4
        ' New window instances replace any earlier ones, so the point grid, interaction table and
        ' place name list start empty.
        g_pointForm = New Form2
        g_matrixForm = New Form3
        g_placesForm = New placenames
        g_usePlaceNames = False
        g_mapBackgroundColor = Color.White
        ' Sizes are in points, the unit fontToString writes through SizeInPoints, so a saved font
        ' comes back at the same size.
        g_defaultFont = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        g_defaultFontColor = Color.Black
        g_titleFont = New Font("Arial", 14, FontStyle.Regular, GraphicsUnit.Point)
        g_titleFontColor = Color.Black
        g_showMapTitle = False
        g_showMapStats = False
        g_mapTitle = "Flow Map"
        g_mapTitleUseDefaultFont = False
        g_mapTitleLocation = "Top - Center"
        g_mapStatisticsLocation = "Top - Center"
        g_useSelectionSet = False
        g_selectionType = "col"

        ' g_svgFiles holds each map window's file and g_svgFileType its label. saveProject pairs
        ' position i of one with position i of the other, so both must keep the same order and
        ' length.
        g_svgFiles = New Collection
        g_svgFileType = New Collection
        g_svgMapNum = 0

    End Function

    ''' <summary>
    ''' Writes the project file named filename, then the data files beside it. Each data file is
    ''' named by swapping filename's last four characters for a new extension, so filename is
    ''' expected to end in a four-character extension such as ".fmp". Any data that is Nothing is
    ''' recorded as "no data", which assignGlobalVar skips on opening. Returns True once everything
    ''' is written.
    ''' </summary>
    Public Function saveProject(ByVal filename As String) As Boolean
        Dim pointSaveName As String
        Dim matrixSaveName As String
        Dim backgroundPolySaveName As String
        Dim placeNamesSaveName As String
        Dim i As Integer = 0
        Dim strArray() As String
        Dim x As Boolean

        If g_dataPoints Is Nothing Then
            pointSaveName = "no data"
        Else
            ' "C:\maps\trip.fmp" becomes "C:\maps\trip.pts". The matrix, polygon and place name
            ' files get ".pmx", ".ply" and ".plc" in the same way.
            pointSaveName = filename.Substring(0, filename.Length - 4) + ".pts"

        End If

        If g_dataMatrix Is Nothing Then
            matrixSaveName = "no data"
        Else
            matrixSaveName = filename.Substring(0, filename.Length - 4) + ".pmx"

        End If

        If g_backgroundPolyColl Is Nothing Then
            backgroundPolySaveName = "no data"
        Else
            backgroundPolySaveName = filename.Substring(0, filename.Length - 4) + ".ply"

        End If

        If g_svgFiles.Count > 0 Then
            ' The map files are copied now, before the project file is written, and strArray takes
            ' the map labels. It is only set here, and the loop below that reads it runs under the
            ' same test.
            strArray = saveAllOpenMaps(filename.Substring(0, filename.Length - 4))

        End If

        ' The same test guards the PLACENAMES entry below, the only place placeNamesSaveName is read.
        If g_usePlaceNames Then
            placeNamesSaveName = filename.Substring(0, filename.Length - 4) + ".plc"
            savePlaceNames(placeNamesSaveName, g_placesForm.ListBox1.Items)

        End If

        ' FileMode.Create empties an existing file of that name, so an earlier project saved there
        ' is overwritten.
        Dim myInfo As New FileStream(filename, FileMode.Create, FileAccess.ReadWrite, FileShare.None)
        Dim myWriter As New StreamWriter(myInfo)

        ' The project file is a list of key and value line pairs with "#" lines between them.
        ' openProject skips blank lines and lines that contain "#" between the pairs, and takes the
        ' line after each key as its value, so a value may be empty or contain "#".
        myWriter.WriteLine("#Flow Map Project File")
        myWriter.WriteLine("#")
        myWriter.WriteLine("PROJECT_NAME")
        ' PROJECT_NAME is written first because, on opening, loadSavedMaps builds the map file
        ' names from the name this sets, not from the project file's own name. The two need to
        ' match for the copied maps to be found.
        myWriter.WriteLine(g_PROJECT_NAME)
        myWriter.WriteLine("#")

        If g_svgFiles.Count > 0 Then
            i = 0
            While i < g_svgFiles.Count

                ' Labels are written as SVGMAP_0, SVGMAP_1 and so on in collection order, ahead of
                ' SVGMAPSNum. On opening, assignGlobalVar has therefore stored every label before
                ' the SVGMAPSNum entry starts loading the maps.
                myWriter.WriteLine("SVGMAP_" & i)
                myWriter.WriteLine(strArray(i))
                myWriter.WriteLine("#")
                i = i + 1

            End While

        End If

        myWriter.WriteLine("SVGMAPSNum")
        ' The count is written even when it is 0; loadSavedMaps then finds no labels and opens no
        ' maps.
        myWriter.WriteLine(g_svgFiles.Count)
        myWriter.WriteLine("#")

        myWriter.WriteLine("POINTS")
        ' Only the file name is kept: "C:\maps\trip.pts" becomes "trip.pts", and "no data", having
        ' no backslash, passes through whole. openProject joins the name to the project file's
        ' folder, so the data files are found only beside the project file.
        myWriter.WriteLine(Right(pointSaveName, Len(pointSaveName) - InStrRev(pointSaveName, "\")))
        myWriter.WriteLine("#")

        myWriter.WriteLine("MATRIX")
        myWriter.WriteLine(Right(matrixSaveName, Len(matrixSaveName) - InStrRev(matrixSaveName, "\")))
        myWriter.WriteLine("#")

        myWriter.WriteLine("BACKGROUNDPOLYS")
        myWriter.WriteLine(Right(backgroundPolySaveName, Len(backgroundPolySaveName) - InStrRev(backgroundPolySaveName, "\")))
        myWriter.WriteLine("#")

        myWriter.WriteLine("USE_PLACENAMES")
        myWriter.WriteLine(g_usePlaceNames)
        ' The PLACENAMES pair is written only when place names are in use, matching the earlier
        ' test that saved the .plc file. The "#" after the block closes both cases.
        If g_usePlaceNames Then
            myWriter.WriteLine("#")
            myWriter.WriteLine("PLACENAMES")
            myWriter.WriteLine(Right(placeNamesSaveName, Len(placeNamesSaveName) - InStrRev(placeNamesSaveName, "\")))
        End If
        myWriter.WriteLine("#")

        myWriter.WriteLine("BACKGROUNDPOLY_FILLCOLOR")
        ' Colors are written as "R,G,B" with no alpha, and readColor rebuilds them fully opaque.
        myWriter.WriteLine(colorToString(g_backPolyFillColor))
        myWriter.WriteLine("#")
        myWriter.WriteLine("BACKGROUNDPOLY_STROKECOLOR")
        myWriter.WriteLine(colorToString(g_backPolyStrokeColor))
        myWriter.WriteLine("#")
        myWriter.WriteLine("BACKGROUNDPOLY_STROKEWIDTH")
        myWriter.WriteLine(g_backPolyStrokeWidth)
        myWriter.WriteLine("#")

        myWriter.WriteLine("POINTS_FILLCOLOR")
        myWriter.WriteLine(colorToString(g_pointFillColor))
        myWriter.WriteLine("#")
        myWriter.WriteLine("POINTS_STROKECOLOR")
        myWriter.WriteLine(colorToString(g_pointStrokeColor))
        myWriter.WriteLine("#")
        myWriter.WriteLine("POINTS_STROKEWIDTH")
        myWriter.WriteLine(g_pointStrokeWidth)
        myWriter.WriteLine("#")
        myWriter.WriteLine("POINTS_STYLE")
        myWriter.WriteLine(g_pointSymbol)
        myWriter.WriteLine("#")
        myWriter.WriteLine("POINTS_RADIUS")
        myWriter.WriteLine(g_pointRadius)
        myWriter.WriteLine("#")

        myWriter.WriteLine("FLOWLINE_FILLCOLOR")
        myWriter.WriteLine(colorToString(g_lineFillColor))
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_STROKECOLOR")
        myWriter.WriteLine(colorToString(g_lineStrokeColor))
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_STROKEWIDTH")
        myWriter.WriteLine(g_lineStrokeWidth)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_ARROWSTYLE")
        myWriter.WriteLine(g_lineArrowStyle)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_WIDTH")
        myWriter.WriteLine(g_lineWidth)
        myWriter.WriteLine("#")

        myWriter.WriteLine("USE_SELECTION_SET")
        myWriter.WriteLine(g_useSelectionSet)
        myWriter.WriteLine("#")
        myWriter.WriteLine("SELECTION_TYPE")
        myWriter.WriteLine(g_selectionType)
        myWriter.WriteLine("#")

        myWriter.WriteLine("SELECTION_SET")
        myWriter.WriteLine(g_selectionSet)
        myWriter.WriteLine("#")

        myWriter.WriteLine("MAP_BACKCOLOR")
        myWriter.WriteLine(colorToString(g_mapBackgroundColor))
        myWriter.WriteLine("#")
        myWriter.WriteLine("DEFAULT_FONT")
        ' The font is written as "name,bold,italic,size", the text fontStringToFont splits on
        ' commas.
        myWriter.WriteLine(fontToString(g_defaultFont))
        myWriter.WriteLine("#")
        myWriter.WriteLine("DEFAULT_FONT_COLOR")
        myWriter.WriteLine(colorToString(g_defaultFontColor))
        myWriter.WriteLine("#")
        myWriter.WriteLine("TITLE_FONT")
        myWriter.WriteLine(fontToString(g_titleFont))
        myWriter.WriteLine("#")
        myWriter.WriteLine("TITLE_FONT_COLOR")
        myWriter.WriteLine(colorToString(g_titleFontColor))
        myWriter.WriteLine("#")

        myWriter.WriteLine("SHOW_MAPTITLE")
        myWriter.WriteLine(g_showMapTitle)
        myWriter.WriteLine("#")
        myWriter.WriteLine("SHOW_MAPSTATS")
        myWriter.WriteLine(g_showMapStats)
        myWriter.WriteLine("#")
        myWriter.WriteLine("MAP_TITLE")
        myWriter.WriteLine(g_mapTitle)
        myWriter.WriteLine("#")
        myWriter.WriteLine("MAP_TITLE_USE_DEFAULT_FONT")
        myWriter.WriteLine(g_mapTitleUseDefaultFont)
        myWriter.WriteLine("#")
        myWriter.WriteLine("MAP_TITLE_LOCATION")
        myWriter.WriteLine(g_mapTitleLocation)
        myWriter.WriteLine("#")
        myWriter.WriteLine("MAP_STATS_LOCATION")
        myWriter.WriteLine(g_mapStatisticsLocation)
        myWriter.WriteLine("#")

        myWriter.WriteLine("FLOWLINE_FILLTYPE")
        myWriter.WriteLine(g_lineFillType)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_GRADIENT_COLOR")
        myWriter.WriteLine(g_lineGradientColor)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_GRADIENT_REVERSED")
        myWriter.WriteLine(g_lineGradientColorReversed)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_STROKE_TYPE")
        myWriter.WriteLine(g_lineStrokeType)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_WIDTH_TYPE")
        myWriter.WriteLine(g_lineWidthType)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_MAXWIDTH")
        myWriter.WriteLine(g_lineMaxWidth)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_THRESHOLD_TYPE")
        myWriter.WriteLine(g_flowThresholdType)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_THRESHOLD_PERCENT")
        myWriter.WriteLine(g_flowThresholdPercent)
        myWriter.WriteLine("#")

        myWriter.WriteLine("FLOWLINE_THRESHOLD_AVE")
        myWriter.WriteLine(g_flowThresholdAverage)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOW_DIR")
        myWriter.WriteLine(g_flowDir)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOW_SORT")
        myWriter.WriteLine(g_flowSort)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOW_MAXFLOW")
        myWriter.WriteLine(g_flowMaxFlow)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOW_AVEFLOW")
        myWriter.WriteLine(g_flowAveFlow)
        myWriter.WriteLine("#")
        myWriter.WriteLine("EXPECTED_MAXFLOW")
        myWriter.WriteLine(g_expectedMaxFlow)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_THINLINE_THRESHOLD_TYPE")
        myWriter.WriteLine(g_flowThinLineThresholdType)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOWLINE_THINLINE_THRESHOLD_PERCENT")
        myWriter.WriteLine(g_flowThinLineThresholdPercent)
        myWriter.WriteLine("#")
        myWriter.WriteLine("USE_EXPECTED_MAXFLOW")
        myWriter.WriteLine(g_useExpectedMaxFlow)
        myWriter.WriteLine("#")
        myWriter.WriteLine("SHOW_STARTUP")
        myWriter.WriteLine(g_showStartUp)
        myWriter.WriteLine("#")
        myWriter.WriteLine("FLOW_TRANSPARENT")
        ' The last value has no "#" after it, which openProject does not need, since it reads
        ' until the end of the stream.
        myWriter.WriteLine(g_flowTransparency)

        ' Closing the writer flushes its buffer to the file. The stream is then closed, so the
        ' project file is complete before the data files are written.
        myWriter.Close()
        myInfo.Close()

        ' The data files are written after the project file, using the full paths worked out at
        ' the top, and each only when its global holds data.
        If g_dataPoints Is Nothing = False Then
            x = savePoints(pointSaveName)

        End If

        If g_dataMatrix Is Nothing = False Then
            x = savematrix(matrixSaveName)

        End If

        If g_backgroundPolyColl Is Nothing = False Then
            x = saveBackgroundPolys(backgroundPolySaveName)

        End If

        Return True

    End Function

    ''' <summary>
    ''' Builds "name,bold,italic,size" from the font, with bold and italic as "True" or "False";
    ''' Arial 10 point regular gives "Arial,False,False,10". Only these four parts are kept, so
    ''' underline and strikeout are lost.
    ''' </summary>
    Public Function fontToString(ByVal aFont As Font) As String
        '"Times New Roman,Bold,Italic,Size"
        Dim finalStr(6) As String

        finalStr(0) = aFont.FontFamily.Name
        finalStr(1) = ","
        finalStr(2) = aFont.Bold.ToString
        finalStr(3) = ","
        finalStr(4) = aFont.Italic.ToString
        finalStr(5) = ","
        finalStr(6) = aFont.SizeInPoints.ToString

        Return String.Concat(finalStr)

    End Function

    ''' <summary>
    ''' Reverses fontToString: element 0 is the family name, 1 and 2 are "True" or "False" for bold
    ''' and italic, and 3 is the size in points, the unit this Font constructor uses.
    ''' "Arial,True,True,14" gives a 14 point bold italic Arial. A string with fewer than four parts
    ''' raises an index error.
    ''' </summary>
    Public Function fontStringToFont(ByVal aStr As String) As Font
        '"Times New Roman,Bold,Italic,Size"
        Dim strArray() As String
        Dim aName As String
        Dim aStyle As FontStyle

        strArray = aStr.Split(",")
        aName = strArray(0)

        'BOLD AND ITALIC ARE BOTH KEPT...MULTIPLE STYLES ARE COMBINED WITH Or
        If strArray(1) = "True" Then
            aStyle = FontStyle.Bold

        Else
            aStyle = FontStyle.Regular

        End If

        If strArray(2) = "True" Then
            aStyle = aStyle Or FontStyle.Italic

        Else
            ' FontStyle.Regular is zero, so this Or leaves the style as it was.
            aStyle = aStyle Or FontStyle.Regular

        End If

        ' CSng keeps a fractional size, so a saved size of 11.25 loads as 11.25.
        Return New Font(aName, CSng(strArray(3)), aStyle)

    End Function

    ''' <summary>
    ''' Color.Beige, for instance, gives "245,245,220".
    ''' </summary>
    Public Function colorToString(ByVal aColor As Color) As String
        Return aColor.R & "," & aColor.G & "," & aColor.B

    End Function

    ''' <summary>
    ''' Offers to save an open project, closes the map windows, then reads the project file a line
    ''' at a time. Lines are treated as alternating keys and values, and each pair goes to
    ''' assignGlobalVar as soon as its value is read, so settings and data load in file order.
    ''' Afterwards it turns on the toolbar buttons and menu items that need a project and marks the
    ''' project open. Returns False only if the user cancels the save prompt.
    ''' </summary>
    Public Function openProject(ByVal afilename As String, ByVal parent As Form1) As Boolean
        Dim tmpStr As String
        Dim varname As String
        Dim isvarname As Integer = 1
        Dim projfilepath As String
        Dim response As MsgBoxResult

        'Before opening another project, check if a project file is already open...alert user.
        If g_Project_Open = True Then
            ' Yes saves through the dialog and then goes on opening, No opens without saving, and
            ' Cancel stops here.
            response = MsgBox("Save Current Project Before Opening Another Project?", MsgBoxStyle.YesNoCancel, "Close Project...")

            If response = MsgBoxResult.Yes Then
                parent.SaveFileDialog1.FileName = g_PROJECT_NAME & ".fmp"
                parent.SaveFileDialog1.Filter = "Flow Map Project (.fmp)|*.fmp"
                ' If the save dialog is cancelled, nothing is saved, but the new project still
                ' opens.
                If parent.SaveFileDialog1.ShowDialog = DialogResult.OK Then
                    Dim saveName As String

                    ' For "C:\maps\trip.fmp" (16 characters, last backslash at 8), Left keeps
                    ' "C:\maps\trip" and Right takes its last 16 - 4 - 8 = 4 characters, "trip".
                    saveName = parent.SaveFileDialog1.FileName
                    ' The name drops ".fmp", as File > Save Project's does.
                    g_PROJECT_NAME = Right(Left(saveName, Len(saveName) - 4), Len(saveName) - 4 - InStrRev(saveName, "\"))

                    saveProject(saveName)

                End If

            ElseIf response = MsgBoxResult.No Then

            ElseIf response = MsgBoxResult.Cancel Then
                Return False

            End If

        End If

        ' The open map windows close, and their entries go, before the project's maps come in.
        For Each aChild As Form In parent.MdiChildren
            ' Closing each map window first means the maps loaded from the project replace the
            ' open ones instead of joining them.
            If TypeOf aChild Is MapForm Then aChild.Close()
        Next

        Cursor.Current = Cursors.WaitCursor

        Dim myInfo As New FileStream(afilename, FileMode.OpenOrCreate, FileAccess.Read, FileShare.Read)
        Dim myReader As New StreamReader(myInfo)

        ' Keeps the folder with its trailing backslash, "C:\maps\" from "C:\maps\trip.fmp".
        ' assignGlobalVar joins data file names to it, and loadSavedMaps appends map names to it
        ' directly, so the backslash must stay.
        projfilepath = Left(afilename, InStrRev(afilename, "\"))

        ' Peek returns -1 at the end of the stream.
        While myReader.Peek > -1
            tmpStr = myReader.ReadLine
            tmpStr = tmpStr.Trim

            ' The line after a key is its value, even when it is empty or holds a "#", such as a map
            ' title. Otherwise blank lines and lines with "#" anywhere in them are skipped.
            If Len(tmpStr) > 0 Or isvarname = 2 Then
                If InStr(tmpStr, "#") <> 0 And isvarname = 1 Then
                Else
                    ' isvarname is 1 while waiting for a key and 2 while waiting for its value, so
                    ' keys and values must strictly alternate in the file.
                    If isvarname = 1 Then
                        varname = tmpStr
                        isvarname = 2
                    Else
                        ' varname still holds the key read on the previous kept line.
                        assignGlobalVar(varname, tmpStr, parent, projfilepath)
                        isvarname = 1
                    End If

                End If

            End If

        End While

        myReader.Close()
        myInfo.Close()

        ' The controls that need project data are enabled only after every pair has been applied.
        parent.ToolBarButton3.Enabled = True
        parent.ToolBarButton5.Enabled = True

        Cursor.Current = Cursors.Default

        parent.MenuItem15.Enabled = True
        parent.MenuItem20.Enabled = True
        parent.MenuItem5.Enabled = True

        g_Project_Open = True
        Return True

    End Function


    ''' <summary>
    ''' Applies one key and value from a project file, and every case skips the value "no data".
    ''' Booleans become True only for the exact text "True", which is how saveProject writes them;
    ''' any other text gives False. Numbers go through CSng or CInt, which raise an error on text
    ''' that is not a number. Keys no case matches, including the SVGMAP_ keys, fall to Case Else
    ''' and change nothing, so extra keys in a file are ignored.
    ''' </summary>
    Public Function assignGlobalVar(ByVal varname As String, ByVal varval As String, ByVal parent As Form1, ByVal projpath As String)

        ' The number after "SVGMAP_" becomes the collection key, so SVGMAP_10 gives "10". This
        ' test runs before the Select, which leaves these keys to Case Else.
        If InStr(varname, "SVGMAP_") Then
            ' InStr gives the match position, and any non-zero position counts as True. Going
            ' through CInt and back to text also turns "SVGMAP_03" into the key "3".
            ' Collection.Add raises an error for a key already present, so each index can appear
            ' once.
            g_svgFileType.Add(varval, CStr(CInt(Mid(varname, Len("SVGMAP_") + 1))))

        End If

        Select Case varname
            Case "PROJECT_NAME"
                If varval <> "no data" Then
                    ' Only the part after the last backslash is kept, so a name saved with a
                    ' folder still shows bare in the window title.
                    g_PROJECT_NAME = Right(varval, Len(varval) - InStrRev(varval, "\"))
                    parent.Text = "Flow Mapper - " & g_PROJECT_NAME

                End If

            Case "POINTS"
                ' Path.Combine joins the saved file name to the project file's folder, so
                ' "C:\maps\" and "trip.pts" give "C:\maps\trip.pts".
                If varval <> "no data" Then
                    'MAKE SURE ON SAVING OF PROJECT THAT THE POINT FILE THAT IS SAVED IS THE SAME AS THE PROJECT NAME...AND OPEN SELECTED IS THAT SAME NAME
                    loadPoints(Path.Combine(projpath, varval), parent)
                End If

            Case "MATRIX"
                If varval <> "no data" Then
                    loadmatrix(Path.Combine(projpath, varval), parent)
                End If

            Case "BACKGROUNDPOLYS"
                If varval <> "no data" Then
                    ' readMapDataFile itself stores the polygons in g_backgroundPolyColl.
                    readMapDataFile(Path.Combine(projpath, varval))
                End If

            Case "BACKGROUNDPOLY_FILLCOLOR"
                If varval <> "no data" Then
                    g_backPolyFillColor = readColor(varval)
                End If

            Case "BACKGROUNDPOLY_STROKECOLOR"
                If varval <> "no data" Then
                    g_backPolyStrokeColor = readColor(varval)
                End If

            Case "BACKGROUNDPOLY_STROKEWIDTH"
                If varval <> "no data" Then
                    g_backPolyStrokeWidth = CSng(varval)
                End If

            Case "POINTS_FILLCOLOR"
                If varval <> "no data" Then
                    g_pointFillColor = readColor(varval)
                End If

            Case "POINTS_STROKECOLOR"
                If varval <> "no data" Then
                    g_pointStrokeColor = readColor(varval)
                End If

            Case "POINTS_STROKEWIDTH"
                If varval <> "no data" Then
                    g_pointStrokeWidth = CSng(varval)
                End If

            Case "POINTS_STYLE"
                If varval <> "no data" Then
                    g_pointSymbol = varval
                End If

            Case "POINTS_RADIUS"
                If varval <> "no data" Then
                    g_pointRadius = CSng(varval)
                End If

            Case "FLOWLINE_FILLCOLOR"
                If varval <> "no data" Then
                    g_lineFillColor = readColor(varval)
                End If

            Case "FLOWLINE_STROKECOLOR"
                If varval <> "no data" Then
                    g_lineStrokeColor = readColor(varval)
                End If

            Case "FLOWLINE_STROKEWIDTH"
                If varval <> "no data" Then
                    g_lineStrokeWidth = CSng(varval)
                End If

            Case "FLOWLINE_ARROWSTYLE"
                If varval <> "no data" Then
                    g_lineArrowStyle = CInt(varval)
                End If

            Case "FLOWLINE_WIDTH"
                If varval <> "no data" Then
                    g_lineWidth = CSng(varval)
                End If

            Case "USE_SELECTION_SET"
                If varval <> "no data" Then
                    If varval = "True" Then
                        g_useSelectionSet = True
                    Else
                        g_useSelectionSet = False
                    End If

                End If

            Case "SELECTION_TYPE"
                If varval <> "no data" Then
                    g_selectionType = varval
                End If

            Case "SELECTION_SET"
                If varval <> "no data" Then
                    ' SELECTION_SET is read with CInt, so the saved value has to be whole-number
                    ' text.
                    g_selectionSet = CInt(varval)
                End If

            Case "MAP_BACKCOLOR"
                If varval <> "no data" Then
                    g_mapBackgroundColor = readColor(varval)
                End If

            Case "DEFAULT_FONT"
                If varval <> "no data" Then
                    g_defaultFont = fontStringToFont(varval)
                End If

            Case "DEFAULT_FONT_COLOR"
                If varval <> "no data" Then
                    g_defaultFontColor = readColor(varval)
                End If

            Case "TITLE_FONT"
                If varval <> "no data" Then
                    g_titleFont = fontStringToFont(varval)
                End If

            Case "TITLE_FONT_COLOR"
                If varval <> "no data" Then
                    g_titleFontColor = readColor(varval)
                End If

            Case "SHOW_MAPTITLE"
                If varval <> "no data" Then
                    If varval = "True" Then
                        g_showMapTitle = True
                    Else
                        g_showMapTitle = False
                    End If
                End If

            Case "SHOW_MAPSTATS"
                If varval <> "no data" Then
                    If varval = "True" Then
                        g_showMapStats = True
                    Else
                        g_showMapStats = False
                    End If
                End If

            Case "MAP_TITLE"
                If varval <> "no data" Then
                    g_mapTitle = varval
                End If

            Case "MAP_TITLE_USE_DEFAULT_FONT"
                If varval <> "no data" Then
                    If varval = "True" Then
                        g_mapTitleUseDefaultFont = True
                    Else
                        g_mapTitleUseDefaultFont = False
                    End If

                End If

            Case "MAP_TITLE_LOCATION"
                If varval <> "no data" Then
                    g_mapTitleLocation = varval
                End If

            Case "MAP_STATS_LOCATION"
                If varval <> "no data" Then
                    g_mapStatisticsLocation = varval
                End If

            Case "FLOWLINE_FILLTYPE"
                If varval <> "no data" Then
                    g_lineFillType = CInt(varval)
                End If

            Case "FLOWLINE_GRADIENT_COLOR"
                If varval <> "no data" Then
                    g_lineGradientColor = varval
                End If

            Case "FLOWLINE_GRADIENT_REVERSED"
                If varval <> "no data" Then
                    If varval = "True" Then
                        g_lineGradientColorReversed = True
                    Else
                        g_lineGradientColorReversed = False
                    End If
                End If

            Case "FLOWLINE_STROKE_TYPE"
                If varval <> "no data" Then
                    g_lineStrokeType = CInt(varval)
                End If

            Case "FLOWLINE_WIDTH_TYPE"
                If varval <> "no data" Then
                    g_lineWidthType = CInt(varval)
                End If

            Case "FLOWLINE_MAXWIDTH"
                If varval <> "no data" Then
                    g_lineMaxWidth = CSng(varval)
                End If

            Case "FLOWLINE_THRESHOLD_TYPE"
                If varval <> "no data" Then
                    g_flowThresholdType = CInt(varval)
                End If

            Case "FLOWLINE_THRESHOLD_PERCENT"
                If varval <> "no data" Then
                    g_flowThresholdPercent = CInt(varval)
                End If

            Case "FLOWLINE_THRESHOLD_AVE"
                If varval <> "no data" Then
                    g_flowThresholdAverage = CSng(varval)
                End If

            Case "FLOW_DIR"
                If varval <> "no data" Then
                    g_flowDir = varval
                End If

            Case "FLOW_SORT"
                If varval <> "no data" Then
                    g_flowSort = CInt(varval)
                End If

            Case "FLOW_MAXFLOW"
                If varval <> "no data" Then
                    ' CInt rounds, so a stored value with a fraction comes back as a whole number.
                    g_flowMaxFlow = CInt(varval)
                End If

            Case "FLOW_AVEFLOW"
                If varval <> "no data" Then
                    g_flowAveFlow = CInt(varval)
                End If

            Case "EXPECTED_MAXFLOW"
                If varval <> "no data" Then
                    g_expectedMaxFlow = CSng(varval)
                End If

            Case "USE_EXPECTED_MAXFLOW"
                If varval <> "no data" Then
                    If varval = "True" Then
                        g_useExpectedMaxFlow = True
                    Else
                        g_useExpectedMaxFlow = False
                    End If

                End If

            Case "FLOWLINE_THINLINE_THRESHOLD_TYPE"
                If varval <> "no data" Then
                    g_flowThinLineThresholdType = CInt(varval)
                End If

            Case "FLOWLINE_THINLINE_THRESHOLD_PERCENT"
                If varval <> "no data" Then
                    g_flowThinLineThresholdPercent = CInt(varval)
                End If

            Case "USE_PLACENAMES"
                If varval <> "no data" Then
                    If varval = "True" Then
                        g_usePlaceNames = True
                    Else
                        g_usePlaceNames = False
                    End If

                End If

            Case "PLACENAMES"
                If varval <> "no data" Then
                    openPlaceNames(Path.Combine(projpath, varval), parent)

                End If

            Case "SVGMAPSNum"
                If varval <> "no data" Then
                    ' g_PROJECT_NAME comes from the PROJECT_NAME pair read earlier, and the labels
                    ' come from the SVGMAP_ pairs. This is why saveProject writes both ahead of
                    ' this key.
                    loadSavedMaps(projpath, g_PROJECT_NAME, CInt(varval), parent)
                End If

            Case "FLOW_TRANSPARENT"
                If varval <> "no data" Then
                    g_flowTransparency = CInt(varval)
                End If

            Case "SHOW_STARTUP"
                If varval <> "no data" Then
                    If varval = "True" Then
                        g_showStartUp = True
                    Else
                        g_showStartUp = False
                    End If
                End If

            Case Else

        End Select

    End Function

    ''' <summary>
    ''' Parses the "R,G,B" text colorToString writes, splitting it at its first comma and then at
    ''' the next one, and returns a fully opaque color. Each part must be a whole number from 0 to
    ''' 255, or Color.FromArgb raises an error.
    ''' </summary>
    Public Function readColor(ByVal theval As String) As Color
        Dim aRed, aGreen, aBlue As Integer
        Dim x As Integer

        x = InStr(theval, ",")
        aRed = CInt(Left(theval, x))
        theval = Right(theval, Len(theval) - x)

        x = InStr(theval, ",")
        aGreen = CInt(Left(theval, x))
        aBlue = CInt(Right(theval, Len(theval) - x))

        Return Color.FromArgb(aRed, aGreen, aBlue)

    End Function

    Public Function selectNameFieldShapeFile(ByVal aFN As String, ByVal parent As Form) As String
        ' Lists the shapefile's attribute fields and lets the user pick the one that names the
        ' locations: "" when cancelled, when the answer is no field name, or when there are none.
        Dim fieldNames As New List(Of String)
        ' The Using block closes the shapefile before the prompt appears, so the file is not held
        ' open while the user answers.
        Using reader As NetTopologySuite.IO.Esri.Shapefiles.Readers.ShapefileReader = NetTopologySuite.IO.Esri.Shapefile.OpenRead(aFN, Nothing)
            For Each aField As NetTopologySuite.IO.Esri.Dbf.Fields.DbfField In reader.Fields
                fieldNames.Add(aField.Name)
            Next
        End Using
        If fieldNames.Count = 0 Then
            Return ""
        End If
        ' The prompt offers the first field as the default answer.
        Dim chosen As String = InputBox("Field that holds the location names:" & vbCrLf & String.Join(", ", fieldNames), "Location Names", fieldNames(0))
        ' List.Contains compares exactly, so the answer must match a field name letter for letter,
        ' including case.
        If fieldNames.Contains(chosen) Then
            Return chosen
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Reads a point shapefile as loadPoints reads a point file: location n at g_dataPoints(n - 1),
    ''' one spare element at the end, one grid row a point. With a chosen name field, the Location
    ''' Names window lists each point's name as "N: name".
    ''' </summary>
    Public Function loadPointsFromShapeFile(ByVal aFN As String, ByVal parent As Form1) As Boolean
        ' The point window is shown before the name prompt, so it is already on screen while the
        ' user picks a field.
        g_pointForm.MdiParent = parent
        g_pointForm.Show()

        Dim nameField As String = selectNameFieldShapeFile(aFN, parent)
        ' The shapefile is read a second time here, for its geometries and attribute values.
        Dim features() As NetTopologySuite.Features.Feature = NetTopologySuite.IO.Esri.Shapefile.ReadAllFeatures(aFN, Nothing)
        Dim i As Integer

        ' ReDim takes an upper bound, so 5 features give elements 0 to 5, and savePoints stops
        ' before the last one.
        ReDim g_dataPoints(features.Length)
        ' One grid row more than the feature count leaves row 0 for the header, so feature i goes
        ' in row i + 1.
        g_pointForm.Grid1.Redim(features.Length + 1, 3)
        g_placesForm.ListBox1.BeginUpdate()
        ' Without a name field, the place name list is left as it was.
        If nameField <> "" Then
            g_placesForm.ListBox1.Items.Clear()
        End If

        For i = 0 To features.Length - 1
            ' Geometry.Coordinate is the geometry's first coordinate, which for a point is the
            ' point itself. Conversion to Single keeps about seven significant digits.
            Dim aX As Single = CSng(features(i).Geometry.Coordinate.X)
            Dim aY As Single = CSng(features(i).Geometry.Coordinate.Y)
            widenMapExtents(aX, aY)

            g_pointForm.Grid1.Item(i + 1, 0) = New SourceGrid.Cell(i + 1)
            g_pointForm.Grid1.Item(i + 1, 1) = New SourceGrid.Cell(aX)
            g_pointForm.Grid1.Item(i + 1, 2) = New SourceGrid.Cell(aY)
            g_pointForm.Grid1.Item(i + 1, 1).CellEditor = New SourceGrid.CellEditor.TextBoxEditor
            g_pointForm.Grid1.Item(i + 1, 2).CellEditor = New SourceGrid.CellEditor.TextBoxEditor
            g_dataPoints(i) = New PointF(aX, aY)

            If nameField <> "" Then
                ' The number before the colon matches the grid row, and savePlaceNames drops
                ' everything up to the first colon when saving. A missing attribute value gives an
                ' empty name.
                g_placesForm.ListBox1.Items.Add((i + 1) & ": " & Convert.ToString(features(i).Attributes(nameField)).Trim)
            End If
        Next
        g_placesForm.ListBox1.EndUpdate()

        g_pointForm.Grid1.AutoSizeAll()
        ' The title keeps its text before " - " and adds the file name, so a title "T - a.pts"
        ' becomes "T - cities.shp" after reading "C:\data\cities.shp".
        g_pointForm.Text = Split(g_pointForm.Text, " - ")(0) & " - " & Right(aFN, Len(aFN) - InStrRev(aFN, "\"))

        If nameField <> "" Then
            ' Turning place names on makes the next saveProject write the list to a .plc file.
            g_usePlaceNames = True
            g_placesForm.MdiParent = parent
            g_placesForm.Show()
            parent.MenuItem20.Enabled = True
        End If
        Return True
    End Function

    ''' <summary>Widens the map extents to take in the point (x, y).</summary>
    Public Sub widenMapExtents(ByVal x As Single, ByVal y As Single)
        ' Extents only grow here; nothing in this routine moves a bound inward, so they cover
        ' every point seen since they were last set.
        g_mapMinX = Math.Min(g_mapMinX, x)
        g_mapMaxX = Math.Max(g_mapMaxX, x)
        g_mapMinY = Math.Min(g_mapMinY, y)
        g_mapMaxY = Math.Max(g_mapMaxY, y)
    End Sub

    ''' <summary>Values in the point, table and polygon files stand between spaces, tabs or commas.</summary>
    Friend ReadOnly valueSeparators() As Char = {" "c, ControlChars.Tab, ","c}

    ''' <summary>
    ''' Reads the interaction table: one row a line, blank lines skipped; row i, column j is the flow
    ''' from location i to location j. Shows it in the Interaction Table window under a header row
    ''' and column of location numbers.
    ''' </summary>
    Public Function loadmatrix(ByVal aFN As String, ByVal parent As Form1) As Boolean
        Dim tableRows As New List(Of String())
        Dim numCols As Integer = 0
        Dim i, j As Integer

        Dim myReader As New StreamReader(aFN)
        While myReader.Peek > -1
            ' RemoveEmptyEntries treats a run of separators as one, so "1, 2  3" gives three
            ' values.
            Dim values() As String = myReader.ReadLine.Split(valueSeparators, StringSplitOptions.RemoveEmptyEntries)
            If values.Length > 0 Then
                tableRows.Add(values)
                numCols = Math.Max(numCols, values.Length)
            End If
        End While
        ' A 3 by 3 table leads to g_dataMatrix(4, 4) below, from which savematrix writes indexes 0
        ' to 2 in each direction.
        myReader.Close()

        ' Two spare indexes in each dimension: savematrix writes 0 to GetUpperBound - 2.
        ReDim g_dataMatrix(tableRows.Count + 1, numCols + 1)

        ' The grid has one extra row and column for the location number headers, so table cell (i,
        ' j) shows at grid cell (i + 1, j + 1).
        With g_matrixForm.Grid1
            .Redim(tableRows.Count + 1, numCols + 1)
            .Item(0, 0) = New SourceGrid.Cell("")
            .Item(0, 0).BackColor = Color.LightSteelBlue
            For j = 1 To numCols
                .Item(0, j) = New SourceGrid.Cell(j)
                .Item(0, j).BackColor = Color.LightSteelBlue
            Next
            For i = 0 To tableRows.Count - 1
                .Item(i + 1, 0) = New SourceGrid.Cell(i + 1)
                .Item(i + 1, 0).BackColor = Color.LightSteelBlue
                For j = 0 To numCols - 1
                    ' The widest row sets the column count, and shorter rows keep zeros, the
                    ' default of a new Double array, in their missing places.
                    If j < tableRows(i).Length Then
                        ' CDbl raises an error on text that is not a number, so one bad value
                        ' stops the load.
                        g_dataMatrix(i, j) = CDbl(tableRows(i)(j))
                    End If
                    .Item(i + 1, j + 1) = New SourceGrid.Cell(g_dataMatrix(i, j))
                Next
            Next
            .AutoSizeAll()
        End With

        g_matrixForm.Text = Split(g_matrixForm.Text, " - ")(0) & " - " & Right(aFN, Len(aFN) - InStrRev(aFN, "\"))
        g_matrixForm.MdiParent = parent
        g_matrixForm.Show()
        Return True
    End Function

    ''' <summary>
    ''' Reads the background polygons that saveBackgroundPolys writes: "-9" opens each polygon, each
    ''' following line is one vertex "x y", "e" ends the file. They become g_backgroundPolyColl.
    ''' </summary>
    Public Function readMapDataFile(ByVal aFN As String) As Collection
        ' polys collects the polygons in file order and replaces the global only after the whole
        ' file is read.
        Dim polys As New Collection
        Dim aPoly As Polygon = Nothing
        Dim tmpStr As String

        Dim myReader As New StreamReader(aFN)
        While myReader.Peek > -1
            tmpStr = myReader.ReadLine.Trim
            If tmpStr = "e" Then
                ' Anything after the "e" line is not read.
                Exit While
            ElseIf tmpStr = "-9" Then
                ' Each "-9" starts a new polygon, and the vertex lines after it go to that
                ' polygon. A vertex line before the first "-9" has no polygon to go to, so a
                ' readable file opens with "-9".
                aPoly = New Polygon
                polys.Add(aPoly)
            ElseIf tmpStr.Length > 0 Then
                Dim values() As String = tmpStr.Split(valueSeparators, StringSplitOptions.RemoveEmptyEntries)
                ' Only the first two values are used, and a line with fewer than two raises an
                ' index error.
                aPoly.Add(CDbl(values(0)), CDbl(values(1)))
                widenMapExtents(CSng(values(0)), CSng(values(1)))
            End If
        End While
        myReader.Close()

        ' The new collection replaces the old polygons entirely, and the caller gets the same
        ' object.
        g_backgroundPolyColl = polys
        Return polys
    End Function

    ''' <summary>
    ''' Each line holds an X and a Y, split at the first space or tab, or at the first comma if there
    ''' is neither. Trimmed lines of one character or less, and lines of one value, are skipped.
    ''' </summary>
    Public Function loadPoints(ByVal aFN As String, ByVal parent As Form1) As Boolean
        ' The point window is shown before reading, and each point is added to its grid as it is
        ' read.
        g_pointForm.MdiParent = parent
        g_pointForm.Show()

        Dim tmpStr As String
        Dim x As Integer
        Dim aX As Single
        Dim aY As Single
        Dim currentRow As Integer = 1

        Dim myInfo As New FileStream(aFN, FileMode.OpenOrCreate, FileAccess.Read, FileShare.Read)
        Dim myReader As New StreamReader(myInfo)

        ' The array starts with one element, and each point read adds one more. It therefore
        ' always ends with a spare element past the last point, which savePoints relies on.
        ReDim g_dataPoints(0)

        While myReader.Peek > -1

            tmpStr = myReader.ReadLine
            tmpStr = tmpStr.Trim

            ' IndexOfAny greater than 0 needs a separator after the first character, so lines
            ' holding a single value are skipped.
            If Len(tmpStr) > 1 And tmpStr.IndexOfAny(valueSeparators) > 0 Then
                ' Tabs become spaces only for the search, so x is the 1-based position of the
                ' first space or tab. For "12.5 40", x is 5: X is "12.5", the first four
                ' characters, and Y is "40", everything after position 5. With no space or tab,
                ' the first comma is used the same way.
                x = InStr(Replace(tmpStr, vbTab, " "), " ") 'May change for different delimiters
                If x = 0 Then
                    x = InStr(tmpStr, ",")
                End If

                aX = CSng(tmpStr.Substring(0, x - 1))
                aY = CSng(tmpStr.Substring(x))

                ' The map extents grow to take in the point, as widenMapExtents does.
                If aX > g_mapMaxX Then
                    g_mapMaxX = aX
                End If
                If aX < g_mapMinX Then
                    g_mapMinX = aX
                End If
                If aY > g_mapMaxY Then
                    g_mapMaxY = aY
                End If
                If aY < g_mapMinY Then
                    g_mapMinY = aY
                End If

                ' The grid grows by one row per point, and row 0 stays for the header, so point n
                ' sits at row n.
                g_pointForm.Grid1.Redim(currentRow + 1, 3)
                g_pointForm.Grid1.Item(currentRow, 0) = New SourceGrid.Cell(currentRow)
                g_pointForm.Grid1.Item(currentRow, 1) = New SourceGrid.Cell(aX)
                g_pointForm.Grid1.Item(currentRow, 2) = New SourceGrid.Cell(aY)

                g_pointForm.Grid1.Item(currentRow, 1).CellEditor = New SourceGrid.CellEditor.TextBoxEditor
                g_pointForm.Grid1.Item(currentRow, 2).CellEditor = New SourceGrid.CellEditor.TextBoxEditor

                'Here, the point at the row index is the id from the point file, not the actually point id = row index
                g_dataPoints(currentRow - 1).X = aX
                g_dataPoints(currentRow - 1).Y = aY
                ' ReDim Preserve to the current Length adds one element and keeps the old ones;
                ' after the first point the array goes from 1 element to 2.
                ReDim Preserve g_dataPoints(g_dataPoints.Length)

                currentRow += 1

            End If

        End While

        g_pointForm.Grid1.AutoSizeAll()
        g_pointForm.Text = Split(g_pointForm.Text, " - ")(0) & " - " & Right(aFN, Len(aFN) - InStrRev(aFN, "\"))
        myReader.Close()
        myInfo.Close()

    End Function

    ''' <summary>
    ''' Writes each point as "X Y" on its own line, which loadPoints reads back. The loop stops one
    ''' short of the array's length to leave out the spare last element, so 3 points held in 4
    ''' elements give 3 lines. An array without the spare would lose its last point.
    ''' </summary>
    Public Function savePoints(ByVal aFN As String) As Boolean
        Dim currentRow As Integer

        Dim myInfo As New FileStream(aFN, FileMode.Create, FileAccess.ReadWrite, FileShare.None)
        Dim myWriter As New StreamWriter(myInfo)

        currentRow = 0
        While currentRow < g_dataPoints.Length - 1
            myWriter.WriteLine(g_dataPoints(currentRow).X & " " & g_dataPoints(currentRow).Y)


            currentRow += 1

        End While

        myWriter.Close()
        myInfo.Close()


        Return True

    End Function

    ''' <summary>
    ''' Writes the table one row a line, with values separated by a space, leaving out the two spare
    ''' indexes loadmatrix adds in each dimension. A table read as 3 by 3 and held as (4, 4) comes
    ''' out as 3 lines of 3 values, which loadmatrix reads back at the same size.
    ''' </summary>
    Public Function savematrix(ByVal aFN As String) As Boolean
        Dim tmpStr As String
        Dim currentRow As Integer
        Dim currentCol As Integer

        Dim myInfo As New FileStream(aFN, FileMode.Create, FileAccess.ReadWrite, FileShare.None)
        Dim myWriter As New StreamWriter(myInfo)

        'Loop through rows
        For currentRow = 0 To g_dataMatrix.GetUpperBound(0) - 2
            'Loop through columns
            For currentCol = 0 To g_dataMatrix.GetUpperBound(1) - 2
                ' At column 0, tmpStr starts over, so no row carries text from the one before.
                If currentCol = 0 Then
                    tmpStr = CStr(g_dataMatrix(currentRow, currentCol))
                Else
                    tmpStr = tmpStr + " " + CStr(g_dataMatrix(currentRow, currentCol))
                End If

            Next
            myWriter.WriteLine(tmpStr)

        Next

        myWriter.Close()
        myInfo.Close()

        Return True

    End Function

    ''' <summary>
    ''' Writes the format readMapDataFile reads: "-9" before each polygon, one "x y" line for each
    ''' vertex, then "e" to end the file. FileMode.Create empties an existing file.
    ''' </summary>
    Public Function saveBackgroundPolys(ByVal aFN As String) As Boolean
        Dim aPoly As Polygon
        Dim numRowsInPoly As Integer
        Dim cnt As Integer

        Dim myInfo As New FileStream(aFN, FileMode.Create, FileAccess.ReadWrite)
        Dim myWriter As New StreamWriter(myInfo)

        For Each aPoly In g_backgroundPolyColl

            numRowsInPoly = aPoly.Length
            myWriter.WriteLine(-9)

            For cnt = 1 To numRowsInPoly - 1
                ' Vertices from index 1 to Length - 1 are written, each coordinate rounded to six
                ' decimals, so 12.3456789 is saved as 12.345679.
                myWriter.WriteLine(Math.Round(aPoly.Item(cnt), 6) & " " & Math.Round(aPoly.Y(cnt), 6))

            Next

        Next
        myWriter.WriteLine("e")

        myWriter.Close()
        myInfo.Close()

        Return True

    End Function

    ''' <summary>
    ''' Copies every map file next to the project and returns the map labels in collection order, so
    ''' the label at position i goes with file number i.
    ''' </summary>
    Public Function saveAllOpenMaps(ByVal destPath As String) As String()
        Dim fn As String
        Dim i As Integer
        'Make size variable for imput , must use redim
        Dim pathArray(1) As String
        Dim j As Integer


        i = 0
        j = 0
        ' Each file is copied under a number that counts up from 0 in collection order.
        For Each fn In g_svgFiles
            ' The map files are copied, overwriting, so each map window keeps its own file. Maps
            ' are numbered in collection order from 0, so destPath "C:\maps\trip" gives
            ' "C:\maps\trip0.svg", then "C:\maps\trip1.svg".
            System.IO.File.Copy(fn, destPath & CStr(i) & ".svg", True)

            i = i + 1

        Next

        For Each fn In g_svgFileType
            pathArray(j) = fn
            'Dynamic redim with currenct data stored in place
            ReDim Preserve pathArray(j + 1)
            j = j + 1

        Next

        Return pathArray

    End Function

    ''' <summary>
    ''' Writes the place names one a line without their "N:" prefix. "3: Riverside" has its colon at
    ''' 2, so Right keeps the last 12 - 2 = 10 characters, " Riverside", whose leading space
    ''' openPlaceNames trims. Names are not numbered in the file, so their line order is what ties
    ''' each name to a point.
    ''' </summary>
    Public Function savePlaceNames(ByVal aFN As String, ByVal stringCol As System.Windows.Forms.ListBox.ObjectCollection) As Boolean
        Dim aString As String

        Dim myInfo As New FileStream(aFN, FileMode.Create, FileAccess.ReadWrite, FileShare.None)
        Dim myWriter As New StreamWriter(myInfo)

        For Each aString In stringCol
            myWriter.WriteLine(Right(aString, Len(aString) - InStr(aString, ":")))

        Next

        myWriter.Close()
        myInfo.Close()

    End Function

    ''' <summary>
    ''' Fills the place name list from a file with one name a line, numbering the kept lines from 1
    ''' in file order to rebuild the "N: name" entries that savePlaceNames stripped. Lines of one
    ''' character or less, measured before trimming, are skipped and take no number, so a name's
    ''' list number can differ from its line in the file.
    ''' </summary>
    Public Function openPlaceNames(ByVal aFN As String, ByVal parent As Form) As Boolean
        Dim tmpStr As String
        Dim lCount As Integer = 1

        'Turns off the update signals to the form, especially the "Selected Index Changed"
        g_placesForm.ListBox1.BeginUpdate()

        Dim myInfo As New FileStream(aFN, FileMode.OpenOrCreate, FileAccess.Read, FileShare.Read)
        Dim myReader As New StreamReader(myInfo)

        ' The old entries are cleared before reading, so the list holds only this file's names.
        g_placesForm.ListBox1.Items.Clear()

        While myReader.Peek > -1
            tmpStr = myReader.ReadLine
            If tmpStr.Length > 1 Then
                tmpStr = lCount & ": " & tmpStr.Trim
                g_placesForm.ListBox1.Items.Add(tmpStr)

                lCount = lCount + 1
            End If

        End While
        myReader.Close()
        myInfo.Close()

        'Turns update back on for placenames
        g_placesForm.ListBox1.EndUpdate()

        g_placesForm.MdiParent = parent
        g_placesForm.Text = Split(g_placesForm.Text, " - ")(0) & " - " & Right(aFN, Len(aFN) - InStrRev(aFN, "\"))

        g_placesForm.Show()

        ' Setting the flag here makes the next saveProject write the list back out.
        g_usePlaceNames = True

    End Function

    ''' <summary>
    ''' Opens one map window for each label in g_svgFileType, first copying the saved map file for
    ''' position i into a new working file.
    ''' </summary>
    Public Function loadSavedMaps(ByVal projpath As String, ByVal mapPath As String, ByVal numMaps As Integer, ByVal parent As Form1) As Boolean
        Dim aFileType As String
        Dim fn As String
        Dim i As Integer = 0
        Dim aMap As MapForm

        ' Labels come back in the order they were added, and i counts from 0 alongside them, so
        ' the label at position i is paired with file number i. This holds when the SVGMAP_ keys
        ' were read in index order, as saveProject writes them.
        For Each aFileType In g_svgFileType

            ' projpath "C:\maps\" and mapPath "trip" give "C:\maps\trip0.svg", the name
            ' saveAllOpenMaps writes for destPath "C:\maps\trip". The window shows a temporary
            ' copy, as a created map, so closing it leaves the project's file alone.
            fn = newMapFileName()
            ' If a saved map file is missing, File.Copy raises an error, and the maps after it are
            ' not opened.
            File.Copy(projpath & mapPath & CStr(i) & ".svg", fn)
            aMap = New MapForm
            ' Map 1 with label L, for example, is titled "Flow Map 1 - L".
            aMap.Text = "Flow Map " & CStr(i) & " - " & aFileType
            aMap.MdiParent = parent
            ' thisMapNum and thisSource tie the window to its map number and its working file.
            aMap.thisMapNum = i
            aMap.thisSource = fn

            aMap.Refresh()
            aMap.Show()
            parent.Refresh()

            'INCREMENT WHEN LOADING MAPS
            g_svgMapNum = i
            ' Map files are keyed by their index as a string, and g_svgMapNum ends at the last
            ' index, count - 1. openProject has closed the map windows, so g_svgFiles is empty.
            g_svgFiles.Add(fn, CStr(g_svgMapNum))
            i = i + 1

        Next

    End Function

End Module
