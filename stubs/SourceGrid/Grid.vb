' Replacement for the third-party SourceGrid grid control, which no package registry serves. It
' holds only the members that flowMapApp calls, and hands the showing, scrolling and editing of
' the cells on to a Windows Forms DataGridView.

Public Enum GridContextMenu
    [Default]
End Enum

Public Enum GridSelectionMode
    MultiBox
End Enum

''' <summary>
''' A table of cells addressed by (row, column) from 0. Row and column headers are ordinary cells
''' that the caller fills and colours. A cell can be edited only when it has a CellEditor.
''' </summary>
Public Class Grid
    Inherits UserControl

    Private WithEvents view As New DataGridView
    Private cells(-1, -1) As Cell

    ''' <summary>Raised when the user clicks a cell, with its row and column.</summary>
    Public Event CellClick(ByVal row As Integer, ByVal col As Integer)

    Public Property AutoSizeMinHeight As Integer
    Public Property AutoSizeMinWidth As Integer
    Public Property CellsContainerToolTipText As String
    Public Property CustomScrollArea As Size
    Public Property CustomScrollPosition As Point
    Public Property EnableMultiSelection As Boolean
    Public Property FixedCols As Integer
    Public Property FixedRows As Integer
    Public Property GridContextMenu As GridContextMenu
    Public Property GridScrollPosition As Point
    Public Property Redraw As Boolean
    Public Property SelectionMode As GridSelectionMode
    Public Property ToolTipActive As Boolean

    Public Sub New()
        view.Dock = DockStyle.Fill
        view.ColumnHeadersVisible = False
        view.RowHeadersVisible = False
        view.AllowUserToAddRows = False
        view.AllowUserToDeleteRows = False
        view.ScrollBars = ScrollBars.Both
        Controls.Add(view)
    End Sub

    Public Property CellsContainerCursor As Cursor
        Get
            Return view.Cursor
        End Get
        Set(ByVal value As Cursor)
            view.Cursor = value
        End Set
    End Property

    Public Property Rows As Integer
        Get
            Return cells.GetLength(0)
        End Get
        Set(ByVal value As Integer)
            Me.Redim(value, Cols)
        End Set
    End Property

    Public Property Cols As Integer
        Get
            Return cells.GetLength(1)
        End Get
        Set(ByVal value As Integer)
            Me.Redim(Rows, value)
        End Set
    End Property

    ''' <summary>Resizes the grid, keeping the cells that still fit.</summary>
    Public Sub [Redim](ByVal rowCount As Integer, ByVal colCount As Integer)
        Dim kept(rowCount - 1, colCount - 1) As Cell
        For r As Integer = 0 To Math.Min(rowCount, Rows) - 1
            For c As Integer = 0 To Math.Min(colCount, Cols) - 1
                kept(r, c) = cells(r, c)
            Next
        Next
        cells = kept
        view.ColumnCount = colCount
        view.RowCount = rowCount
        For r As Integer = 0 To rowCount - 1
            For c As Integer = 0 To colCount - 1
                ShowCell(r, c)
            Next
        Next
    End Sub

    Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Cell
        Get
            Return cells(row, col)
        End Get
        Set(ByVal value As Cell)
            cells(row, col) = value
            value.Owner = Me
            value.Row = row
            value.Col = col
            ShowCell(row, col)
        End Set
    End Property

    ''' <summary>Copies a cell's value, colour and editability into the view.</summary>
    Friend Sub ShowCell(ByVal row As Integer, ByVal col As Integer)
        Dim shown As DataGridViewCell = view.Rows(row).Cells(col)
        Dim aCell As Cell = cells(row, col)
        If aCell Is Nothing Then
            shown.Value = Nothing
            shown.ReadOnly = True
            shown.Style.BackColor = Color.Empty
        Else
            shown.Value = aCell.Value
            shown.ReadOnly = aCell.CellEditor Is Nothing
            shown.Style.BackColor = aCell.BackColor
        End If
    End Sub

    ''' <summary>Sizes each column and row to its widest and tallest text, not below the minimums.</summary>
    Public Sub AutoSizeAll()
        Dim widths(Cols - 1), heights(Rows - 1) As Integer
        For r As Integer = 0 To Rows - 1
            For c As Integer = 0 To Cols - 1
                Dim text As String = If(cells(r, c) Is Nothing, "", CStr(cells(r, c).Value))
                Dim needed As Size = TextRenderer.MeasureText(text, Font)
                widths(c) = Math.Max(widths(c), needed.Width + 8)
                heights(r) = Math.Max(heights(r), needed.Height + 4)
            Next
        Next
        For c As Integer = 0 To Cols - 1
            view.Columns(c).Width = Math.Max(AutoSizeMinWidth, widths(c))
        Next
        For r As Integer = 0 To Rows - 1
            view.Rows(r).Height = Math.Max(AutoSizeMinHeight, heights(r))
        Next
    End Sub

    Private Sub view_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles view.CellClick
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then RaiseEvent CellClick(e.RowIndex, e.ColumnIndex)
    End Sub

    ''' <summary>Keeps what the user typed into an editable cell.</summary>
    Private Sub view_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles view.CellEndEdit
        Dim aCell As Cell = cells(e.RowIndex, e.ColumnIndex)
        If aCell IsNot Nothing Then aCell.Value = view.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
    End Sub
End Class

''' <summary>One cell of a Grid: its value, back colour and editor.</summary>
Public Class Cell
    Private myBackColor As Color = Color.White
    Private myEditor As CellEditor.TextBoxEditor
    Friend Owner As Grid
    Friend Row, Col As Integer

    Public Property Value As Object

    Public Sub New(ByVal value As Object)
        Me.Value = value
    End Sub

    Public Property BackColor As Color
        Get
            Return myBackColor
        End Get
        Set(ByVal value As Color)
            myBackColor = value
            If Owner IsNot Nothing Then Owner.ShowCell(Row, Col)
        End Set
    End Property

    Public Property CellEditor As CellEditor.TextBoxEditor
        Get
            Return myEditor
        End Get
        Set(ByVal value As CellEditor.TextBoxEditor)
            myEditor = value
            If Owner IsNot Nothing Then Owner.ShowCell(Row, Col)
        End Set
    End Property
End Class

Namespace CellEditor
    ''' <summary>Marks a cell as editable as text.</summary>
    Public Class TextBoxEditor
    End Class
End Namespace
