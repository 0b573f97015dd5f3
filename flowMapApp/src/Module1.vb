''' <summary>
''' The program's globals: the loaded data, the shared child windows, the map files and every
''' setting that Project Settings (Form4) writes and setGlobalDefaults resets.
''' </summary>
Module Module1
    'Project
    Public g_PROJECT_NAME As String = "flowmap"
    Public g_Project_Open As Boolean
    Public g_showStartUp As Boolean = True

    'Shared windows
    Public g_startupForm As New startup
    Public g_projProperties As Form4
    Public g_pointForm As Form2
    Public g_matrixForm As Form3
    Public g_placesForm As placenames

    'Data: location n at g_dataPoints(n - 1); g_dataMatrix(i, j) is the flow from location i to j
    Public g_dataPoints() As PointF
    Public g_dataMatrix(,) As Double
    Public g_usePlaceNames As Boolean
    Public g_useSelectionSet As Boolean
    Public g_selectionType As String
    Public g_selectionSet As Integer

    'Map extents: the first point or vertex loaded widens them
    Public g_mapMinX As Single = Single.MaxValue
    Public g_mapMaxX As Single = Single.MinValue
    Public g_mapMinY As Single = Single.MaxValue
    Public g_mapMaxY As Single = Single.MinValue

    'Background map
    Public g_backgroundPolyColl As Collection
    Public g_svgBackgroundPolys As Collection
    Public g_svgObjects As Collection
    Public g_backPolyFillColor As Color
    Public g_backPolyStrokeColor As Color
    Public g_backPolyStrokeWidth As Single
    Public g_mapBackgroundColor As Color

    'Locations
    Public g_pointFillColor As Color
    Public g_pointStrokeColor As Color
    Public g_pointStrokeWidth As Single
    Public g_pointRadius As Single
    Public g_pointSymbol As String

    'Flow bands
    Public g_lineFillType As Integer
    Public g_lineFillColor As Color
    Public g_lineGradientColor As String
    Public g_lineGradientColorReversed As Boolean
    Public g_lineStrokeType As Integer
    Public g_lineStrokeColor As Color
    Public g_lineStrokeWidth As Single
    Public g_lineArrowStyle As Integer
    Public g_lineWidthType As Integer
    Public g_lineWidth As Single
    Public g_lineMaxWidth As Single

    'Which flows
    Public g_flowThresholdType As Integer
    Public g_flowThresholdPercent As Integer
    Public g_flowThresholdAverage As Single
    Public g_flowThresholdFlow As Single
    Public g_flowDir As String
    Public g_flowSel As Boolean
    Public g_flowSort As Integer
    Public g_flowMaxFlow As Integer
    Public g_flowAveFlow As Integer
    Public g_expectedMaxFlow As Single
    Public g_useExpectedMaxFlow As Boolean
    Public g_flowThinLineThresholdType As Integer
    Public g_flowThinLineThresholdPercent As Integer
    Public g_flowTransparency As Integer

    'Title and statistics
    Public g_defaultFont As Font
    Public g_defaultFontColor As Color
    Public g_titleFont As Font
    Public g_titleFontColor As Color
    Public g_showMapTitle As Boolean
    Public g_showMapStats As Boolean
    Public g_mapTitle As String
    Public g_mapTitleUseDefaultFont As Boolean
    Public g_mapTitleLocation As String
    Public g_mapStatisticsLocation As String

    'Map windows: file and map type, both keyed by the map number as text
    Public g_svgFiles As Collection
    Public g_svgFileType As New Collection
    Public g_svgMapNum As Integer
End Module
