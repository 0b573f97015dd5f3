''' <summary>
''' The Interaction Table window. Row 0 and column 0 hold the location numbers; clicking one of
''' them selects that location's row (its flows out) or column (its flows in).
''' </summary>
Public Class Form3
    Inherits System.Windows.Forms.Form

    Friend WithEvents Grid1 As SourceGrid.Grid

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Grid1 = New SourceGrid.Grid
        Me.Grid1.AutoSizeMinHeight = 20
        Me.Grid1.AutoSizeMinWidth = 40
        Me.Grid1.BackColor = System.Drawing.Color.White
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.Name = "Grid1"
        Me.ClientSize = New System.Drawing.Size(480, 400)
        Me.Controls.Add(Me.Grid1)
        Me.Name = "Form3"
        Me.ShowInTaskbar = False
        Me.Text = "Interaction Table"
    End Sub

    Private Sub Form3_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Hidden, not closed: the View menu shows the same window again.
        e.Cancel = True
        g_matrixForm.Hide()
    End Sub

    Private Sub Grid1_CellClick(ByVal row As Integer, ByVal col As Integer) Handles Grid1.CellClick
        If row = 0 And col > 0 Then
            g_selectionType = "col"
            g_selectionSet = col - 1
            g_useSelectionSet = True
            clearGridSelection(col - 1, False)
        ElseIf col = 0 And row > 0 Then
            g_selectionType = "row"
            g_selectionSet = row - 1
            g_useSelectionSet = True
            clearGridSelection(row - 1, True)
        End If
    End Sub

    ''' <summary>
    ''' Removes the highlight from every flow cell; with index 0 or more, then highlights that
    ''' location's row (isRow) or column.
    ''' </summary>
    Public Sub clearGridSelection(ByVal index As Integer, ByVal isRow As Boolean)
        Dim r, c As Integer
        For r = 1 To Grid1.Rows - 1
            For c = 1 To Grid1.Cols - 1
                Dim highlighted As Boolean = index >= 0 And ((isRow And r = index + 1) Or (Not isRow And c = index + 1))
                Grid1.Item(r, c).BackColor = IIf(highlighted, Color.Khaki, Color.White)
            Next
        Next
    End Sub
End Class
