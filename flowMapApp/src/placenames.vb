''' <summary>
''' The Location Names window: one "N: name" line a location. Picking a line selects that location
''' for "Calculate Selected Location Flow".
''' </summary>
Public Class placenames
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.Name = "ListBox1"
        Me.ClientSize = New System.Drawing.Size(264, 484)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "placenames"
        Me.ShowInTaskbar = False
        Me.Text = "Location Names"
    End Sub

    Private Sub placenames_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Hidden, not closed: the View menu shows the same window again.
        e.Cancel = True
        g_placesForm.Hide()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Line N is location N, at index N - 1. A cleared selection selects nothing.
        If ListBox1.SelectedIndex >= 0 Then
            g_selectionSet = ListBox1.SelectedIndex
            g_selectionType = "col"
            g_useSelectionSet = True
        End If
    End Sub
End Class
