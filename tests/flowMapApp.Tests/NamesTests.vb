''' <summary>
''' Tests the location names list: a .plc file lists its names numbered from 1 with blank lines
''' dropped; picking a name selects that location as a column; Clear Selections undoes the
''' selection; saving strips the numbers; and loading the same file twice lists each name once.
''' </summary>
Public Class NamesTests
    <Fact>
    Public Sub NamesListNumbered_PickSelectsLocation_SaveDropsNumbers()
        Dim f1 As Form1 = StartProgram()
        Dim plc As String = DataFile("names.plc", "Amsterdam", "", "Berlin", "Cairo")

        openPlaceNames(plc, f1)
        Assert.Equal(New Object() {"1: Amsterdam", "2: Berlin", "3: Cairo"}, g_placesForm.ListBox1.Items.Cast(Of Object).ToArray())

        g_placesForm.ListBox1.SelectedIndex = 1
        ' List index 1, Berlin, becomes selection set 1, so list and selection count locations
        ' alike from zero.
        Assert.Equal(1, g_selectionSet)
        Assert.Equal("col", g_selectionType)
        Assert.True(g_useSelectionSet)

        ' The toolbar's Clear Selections clears the names list while names are in use.
        ClickToolbarButton(f1.ToolBar1, 3)
        Assert.Equal(-1, g_placesForm.ListBox1.SelectedIndex)
        Assert.False(g_useSelectionSet)

        Dim saved As String = plc & ".saved"
        savePlaceNames(saved, g_placesForm.ListBox1.Items)
        ' Lines are trimmed before comparing, so only the names and their order are fixed, not any
        ' padding.
        Assert.Equal(New String() {"Amsterdam", "Berlin", "Cairo"}, File.ReadAllLines(saved).Select(Function(line) line.Trim()).ToArray())
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub LoadLocationNamesTwiceListsEachNameOnce()
        Dim f1 As Form1 = StartProgram()
        Dim plc As String = DataFile("names.plc", "Alpha", "Beta", "", "Gamma", "Delta")

        For Each attempt As Integer In {1, 2}
            AnswerModals(plc)
            ' Each click opens a file dialog, and each is answered with the same path.
            f1.MenuItem23.PerformClick()
        Next

        Assert.Equal(New Object() {"1: Alpha", "2: Beta", "3: Gamma", "4: Delta"}, g_placesForm.ListBox1.Items.Cast(Of Object).ToArray())
        Assert.Equal("Location Names - " & plc, g_placesForm.Text)
        f1.Dispose()
    End Sub
End Class
