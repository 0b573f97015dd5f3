' Acts as the main MDI window of the Flow Mapper program, turning menu and toolbar clicks into
' calls on module-level forms and routines: opening and saving projects, loading points, an
' interaction table, place names and background polygons, and running the simulation. Shared child
' forms (g_pointForm, g_matrixForm, g_placesForm, g_projProperties) are single global instances
' that each handler reattaches to this window through MdiParent before showing. Shared state such
' as g_PROJECT_NAME, g_usePlaceNames and g_useSelectionSet is read and written here and by the
' called routines. Loading data enables the View menu items and toolbar buttons, and New Project
' disables them again after resetting the globals.
Option Strict Off
Option Explicit On
Imports System.IO
Public Class Form1
    Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

#Region " Menu Item Handlers "
    ''' <summary>Handles the main menu File|Save Project item.</summary>
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The suggested file name comes from the current project name, so a later save offers the
        ' last name used.
        SaveFileDialog1.FileName = g_PROJECT_NAME & ".fmp"
        SaveFileDialog1.Filter = "Flow Map Project (.fmp)|*.fmp"
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            Dim projFullName As String = SaveFileDialog1.FileName
            ' The project name is the chosen path minus its last four characters and everything up
            ' to the last backslash; for example, "C:\data\flows.fmp" gives the stem
            ' "C:\data\flows" (13 characters) with its last backslash at 8, so Right takes 5
            ' characters to give "flows". If there is no backslash, InStrRev returns 0 and the
            ' whole stem is kept.
            Dim projName As String = Strings.Right(Strings.Left(projFullName, Len(projFullName) - 4), Len(Strings.Left(projFullName, _
                Len(projFullName) - 4)) - InStrRev(Strings.Left(projFullName, Len(projFullName) - 4), "\"))
            g_PROJECT_NAME = projName
            Dim bSaveSuccess As Boolean = saveProject(projFullName)
            ' The title is updated from the new name whatever saveProject returned.
            Text = "Flow Mapper - " & g_PROJECT_NAME
        End If
    End Sub

    Private Sub form1_load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The properties form becomes a child of this window at load, so a later Show displays it
        ' inside the MDI area.
        g_projProperties.MdiParent = Me
        ' The startup form is created and maximized only when g_showStartUp is set; the load
        ' handlers later hide it through g_startupForm.
        If g_showStartUp = True Then
            g_startupForm = New startup()
            g_startupForm.MdiParent = Me
            g_startupForm.WindowState = FormWindowState.Maximized
            g_startupForm.Show()
        End If

    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' The matrix form is one shared instance, so Show on an already open window just brings it
        ' back instead of creating a copy.
        g_matrixForm.MdiParent = Me
        g_matrixForm.Show()
        g_matrixForm.Focus()
        g_matrixForm.TopMost = True
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        g_pointForm.MdiParent = Me
        g_pointForm.Show()
        g_pointForm.Focus()
        g_pointForm.TopMost = True
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        OpenFileDialog1.FileName = "flowmap.fmp"
        OpenFileDialog1.Filter = "Flow Map Project (.fmp)|*.fmp"
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            Dim projFullName = OpenFileDialog1.FileName
            ' This form is passed in so openProject can work against this main window.
            Dim bLoadSuccess As Boolean = openProject(projFullName, Me)
        End If
    End Sub
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        g_projProperties.MdiParent = Me
        g_projProperties.Show()
        g_projProperties.Focus()
        g_projProperties.BringToFront()
    End Sub
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tmp As New MapForm
        tmp.MdiParent = Me
        tmp.Show()
        OpenFileDialog1.FileName = "mapdata.ply"
        OpenFileDialog1.Filter = "Polygons (.ply)|*.ply|Polygons (.dat)|*.dat|Polygons(.txt)|*.txt"
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            Dim sPolyFileName = OpenFileDialog1.FileName
            g_svgObjects = readMapDataFile(sPolyFileName)
        End If
    End Sub
    ''' <summary>
    ''' The button is identified by its position in the toolbar, not by a tag: 0 opens, 1 saves, 3
    ''' clears the selection and 4 runs the simulation; any other index does nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim mx As Integer

        mx = ToolBar1.Buttons.IndexOf(e.Button)

        Select Case mx
            Case 3 'clear selection set
                ' g_usePlaceNames decides which control holds the selection, the place-name list
                ' or the matrix grid; either way g_useSelectionSet is cleared.
                If g_usePlaceNames Then
                    g_placesForm.ListBox1.ClearSelected()
                    g_useSelectionSet = False
                Else
                    g_matrixForm.clearGridSelection(-1, False)
                    g_useSelectionSet = False
                End If

            Case 4 ' run simulation
                runSimulation(Me)
            Case 0 'open project
                OpenFileDialog1.Title = "Open Flow Mapper Project"
                OpenFileDialog1.FileName = "flowmap.fmp"
                OpenFileDialog1.Filter = "Flow Mapper Project (.fmp)|*.fmp"
                If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
                    ' The startup form is hidden before opening, even if openProject later fails.
                    g_startupForm.Hide()
                    Dim projFullName = OpenFileDialog1.FileName
                    Dim bLoadSuccess As Boolean = openProject(projFullName, Me)
                End If
            Case 1
                'save project
                SaveFileDialog1.FileName = g_PROJECT_NAME & ".fmp"
                SaveFileDialog1.Filter = "Flow Map Project (.fmp)|*.fmp"
                If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
                    Dim projFullName As String = SaveFileDialog1.FileName
                    Dim projName As String = Strings.Right(Strings.Left(projFullName, Len(projFullName) - 4), Len(Strings.Left(projFullName, _
                        Len(projFullName) - 4)) - InStrRev(Strings.Left(projFullName, Len(projFullName) - 4), "\"))
                    g_PROJECT_NAME = projName
                    Dim bSaveSuccess As Boolean = saveProject(projFullName)
                    Text = "Flow Mapper - " & g_PROJECT_NAME
                End If

        End Select
    End Sub
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        OpenFileDialog1.FileName = "mapdata.ply"
        OpenFileDialog1.Filter = "Polygons (.ply)|*.ply|Polygons (.dat)|*.dat|Polygons (.tbl)|*.tbl|Polygons(.txt)|*.txt|Polygons (*.*)|*.*"
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            Dim sPolyFileName = OpenFileDialog1.FileName
            g_startupForm.Hide()

            ' The polygons are kept in g_svgBackgroundPolys and then drawn onto this window by
            ' drawBackgroundMap; the status text is set without checking the result.
            g_svgBackgroundPolys = readMapDataFile(sPolyFileName)

            drawBackgroundMap(Me)
            StatusBarPanel1.Text = "Background map data loaded successfully"
        End If
    End Sub

    ''' <summary>
    ''' Runs for every close request, including the one from the Exit menu item. Yes offers a save
    ''' and then closes the shared forms, No closes them without saving, and Cancel sets e.Cancel so
    ''' the window stays open.
    ''' </summary>
    Private Sub closeApp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim userChoice As MsgBoxResult = MsgBox("Save Project Before Closing?", MsgBoxStyle.YesNoCancel, "Close Project...")
        If (userChoice = MsgBoxResult.Yes) Then
            SaveFileDialog1.FileName = g_PROJECT_NAME & ".fmp"
            SaveFileDialog1.Filter = "Flow Map Project (.fmp)|*.fmp"
            ' If the save dialog is dismissed, the shared forms are still closed and the
            ' application still exits.
            If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
                Dim projFullName As String = SaveFileDialog1.FileName
                Dim projName As String = Strings.Right(Strings.Left(projFullName, Len(projFullName) - 4), Len(Strings.Left(projFullName, _
                    Len(projFullName) - 4)) - InStrRev(Strings.Left(projFullName, Len(projFullName) - 4), "\"))
                g_PROJECT_NAME = projName
                Dim bSaveSuccess As Boolean = saveProject(projFullName)
            End If

            g_projProperties.Close()
            g_pointForm.Close()
            g_matrixForm.Close()
            g_placesForm.Close()
            e.Cancel = False

        ElseIf (userChoice = MsgBoxResult.No) Then

            g_projProperties.Close()
            g_pointForm.Close()
            g_matrixForm.Close()
            g_placesForm.Close()
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ' closeApp closes the shared forms once the user answers Yes or No; closed before the
        ' question, a form never shown would be disposed even when the answer is Cancel.
        Me.Close()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim i As Integer
        ' MdiChildren returns an array, so closing each child in the loop does not disturb the
        ' iteration.
        Dim children() As Form = Me.MdiChildren
        For i = 0 To children.Length - 1
            children(i).Close()
        Next
        ' Resets shared state after the child windows close. The View items and the Clear
        ' Selections and Create Flow Map buttons are disabled again because the new project has no
        ' points, table or names loaded.
        setGlobalDefaults()
        Text = "Flow Mapper"
        MenuItem15.Enabled = False
        MenuItem20.Enabled = False
        MenuItem5.Enabled = False
        ToolBarButton3.Enabled = False
        ToolBarButton5.Enabled = False
    End Sub
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        g_placesForm.MdiParent = Me
        g_placesForm.Show()
        g_placesForm.Focus()
        g_placesForm.TopMost = True
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim tmp As New about
        tmp.MdiParent = Me
        tmp.Show()

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim p As New System.Diagnostics.Process
        p.EnableRaisingEvents = False
        ' Opens the help page with Internet Explorer from the help folder under the application's
        ' base directory; EnableRaisingEvents is off, so no Exited event is raised.
        p.Start("IExplore.exe", Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "help", "flowmap_help.htm"))
    End Sub

    ''' <summary>Handles the Point Location Dialog from the Main Form's Load Menu.</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        OpenFileDialog1.Filter = "Point Location File (.pts)|*.pts|Point File (.dat)|*.dat|Point File (.txt)|*.txt|Point File(.tbl)|*.tbl|Point File(*.*)|*.*"
        OpenFileDialog1.Title = "Select Point Location File"
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            ' The point window is attached and shown before loading, so the loaders fill a window
            ' that is already visible.
            g_pointForm.MdiParent = Me
            g_pointForm.Visible = True
            g_pointForm.Refresh()
            g_startupForm.Hide()

            Dim ptFileName = OpenFileDialog1.FileName
            ' A match anywhere in the path, in any case, sends the file to the shapefile reader;
            ' every other name goes to the plain point reader.
            If InStr(ptFileName, ".shp", CompareMethod.Text) <> 0 Then
                loadPointsFromShapeFile(ptFileName, Me)
            Else
                loadPoints(ptFileName, Me)
            End If

            ' Enables the View item whose handler shows the point window.
            MenuItem15.Enabled = True
        End If
    End Sub
    ''' <summary>Handles the Interaction Table Dialog from the Main Form's Load Menu</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        OpenFileDialog1.Filter = "Interaction Table Files (.pmx)|*.pmx|Interaction Table Files (.dat)|*.dat|Interaction Table Files (.txt)|*.txt|Interaction Table Files (.tbl)|*.tbl|Interaction Table Files(*.*)|*.*"
        OpenFileDialog1.Title = "Select Interaction Table File"
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            'loading the matrix is a HUGE performance hit! (can take up to 1 min)
            g_startupForm.Hide()
            g_matrixForm.MdiParent = Me
            g_matrixForm.Visible = True

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim cData = OpenFileDialog1.FileName
            ' This form is passed so loadmatrix can work with the main window; the cursor change
            ' before and after covers only this call.
            loadmatrix(cData, Me)
            System.Windows.Forms.Cursor.Current = Cursors.Default

            'activate the disabled menu and toolbars...
            MenuItem5.Enabled = True
            ' These toolbar buttons sit at positions 3 and 4, the clear-selection and
            ' run-simulation cases handled in ToolBar1_ButtonClick.
            ToolBarButton3.Enabled = True
            ToolBarButton5.Enabled = True
        End If

    End Sub
    ''' <summary>Handles the Place Names Dialog from the Main Form's Load Menu</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        OpenFileDialog1.Filter = "Location Names Files (.plc)|*.plc|Location Names Files (.dat)|*.dat|Location Names Files (*.txt)|*.txt|Location Names Files (.tbl)|*.tbl|Location Names Files(*.*)|*.*"
        OpenFileDialog1.Title = "Select Location Names File"
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            g_placesForm.MdiParent = Me
            ' Setting g_usePlaceNames makes both clear-selection actions work on this list instead
            ' of the matrix grid.
            g_usePlaceNames = True
            g_placesForm.Visible = True
            g_startupForm.Hide() : Dim sData As String : Dim iCtr As Integer = 1
            ' BeginUpdate and EndUpdate stop the list from repainting for each added line.
            g_placesForm.ListBox1.BeginUpdate()
            g_placesForm.ListBox1.Items.Clear()
            Dim sFName = OpenFileDialog1.FileName
            Dim oFS As New FileStream(sFName, FileMode.OpenOrCreate, FileAccess.Read, FileShare.Read)
            Dim oSR As New StreamReader(oFS)
            While (oSR.Peek() > -1)
                sData = oSR.ReadLine()
                ' Lines of 0 or 1 characters are skipped and the counter advances only for kept
                ' lines; for example, "Leeds", "" and "York" become "1: Leeds" and "2: York". The
                ' length is checked before trimming, so a line of two spaces is kept as "n: ".
                If sData.Length > 1 Then
                    sData = iCtr & ": " & sData.Trim()
                    g_placesForm.ListBox1.Items.Add(sData)
                    iCtr = iCtr + 1
                End If
            End While
            oSR.Close()
            oFS.Close()
            g_placesForm.ListBox1.EndUpdate()
            ' The file name, the text after the last backslash, replaces any earlier one in the
            ' window title.
            g_placesForm.Text = Split(g_placesForm.Text, " - ")(0) & " - " & Strings.Right(sFName, Len(sFName) - InStrRev(sFName, "\"))
            ' Enables the View item whose handler shows the place-name window.
            MenuItem20.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Does the same work as toolbar index 3, so the menu item and the button behave the same way.
    ''' </summary>
    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        If g_usePlaceNames Then
            'PLACE NAMES LIST BOX is IN USE
            g_placesForm.ListBox1.ClearSelected()
            g_useSelectionSet = False
        Else
            'THE JOIN MATRIX GRID is IN USE!
            g_matrixForm.clearGridSelection(-1, False)
            g_useSelectionSet = False
        End If
    End Sub

#End Region

End Class
