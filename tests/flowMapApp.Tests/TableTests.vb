''' <summary>
''' Tests the flow table: a .pmx file fills g_dataMatrix and the table window's grid, savematrix
''' writes it back parted by spaces, and header clicks select a location's row or column and
''' highlight its cells until Clear Selections. ClickCell reaches the grid's inner DataGridView and
''' raises its non-public OnCellClick. HighlightedCells counts non-white cells outside the header
''' row and column.
''' </summary>
Public Class TableTests
    Private Sub ClickCell(ByVal row As Integer, ByVal col As Integer)
        ' Grid1's first child control is taken as the DataGridView it draws with.
        Dim view As DataGridView = CType(g_matrixForm.Grid1.Controls(0), DataGridView)
        Dim onCellClick = GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onCellClick.Invoke(view, New Object() {New DataGridViewCellEventArgs(col, row)})
    End Sub

    Private Function HighlightedCells() As Integer
        Dim count As Integer
        ' Both loops start at 1 to skip the header row and column.
        For r As Integer = 1 To g_matrixForm.Grid1.Rows - 1
            For c As Integer = 1 To g_matrixForm.Grid1.Cols - 1
                If g_matrixForm.Grid1.Item(r, c).BackColor <> Color.White Then count += 1
            Next
        Next
        Return count
    End Function

    <Fact>
    Public Sub TableFillsMatrixAndGrid_SavematrixWritesItBack()
        Dim f1 As Form1 = StartProgram()
        Dim pmx As String = DataFile("flows.pmx", "0 5 7", "", "1,0,2", "3" & vbTab & "4 0")

        loadmatrix(pmx, f1)

        ' Three readable lines give upper bound 4 in both dimensions: the blank line is skipped,
        ' and commas and tabs part values as spaces do.
        Assert.Equal(4, g_dataMatrix.GetUpperBound(0))
        Assert.Equal(4, g_dataMatrix.GetUpperBound(1))
        Assert.Equal(2.0, g_dataMatrix(1, 2))
        Assert.Equal(New Integer() {4, 4}, New Integer() {g_matrixForm.Grid1.Rows, g_matrixForm.Grid1.Cols})
        ' Row 0, column 3 is the header over the third location, holding 3.
        Assert.Equal(3, g_matrixForm.Grid1.Item(0, 3).Value)
        ' Row 3, column 2 shows g_dataMatrix(2, 1), the 4 on the last line, moved one row and one
        ' column by the headers.
        Assert.Equal(4.0, g_matrixForm.Grid1.Item(3, 2).Value)
        Assert.Contains(f1.MdiChildren, Function(child) child Is g_matrixForm)

        Dim saved As String = pmx & ".saved"
        savematrix(saved)
        Assert.Equal(New String() {"0 5 7", "1 0 2", "3 4 0"}, File.ReadAllLines(saved))
        f1.Dispose()
    End Sub

    <Fact>
    Public Sub HeaderClickSelectsLocation_ClearSelectionsClearsIt()
        Dim f1 As Form1 = StartProgram()
        loadmatrix(DataFile("flows.pmx", "0 5 7", "1 0 2", "3 4 0"), f1)

        ' The header of grid column 2 selects location 1 as a column and highlights its three data
        ' cells.
        ClickCell(0, 2)
        Assert.Equal("col", g_selectionType)
        Assert.Equal(1, g_selectionSet)
        Assert.True(g_useSelectionSet)
        Assert.NotEqual(Color.White, g_matrixForm.Grid1.Item(3, 2).BackColor)
        Assert.Equal(3, HighlightedCells())

        ' Row header 3 selects location 2 as a row and replaces the column highlight, so three
        ' cells are highlighted again.
        ClickCell(3, 0)
        Assert.Equal("row", g_selectionType)
        Assert.Equal(2, g_selectionSet)
        Assert.NotEqual(Color.White, g_matrixForm.Grid1.Item(3, 1).BackColor)
        Assert.Equal(3, HighlightedCells())

        f1.MenuItem26.PerformClick()
        Assert.Equal(0, HighlightedCells())
        Assert.False(g_useSelectionSet)
        f1.Dispose()
    End Sub
End Class
