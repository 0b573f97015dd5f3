<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Grid1 = New SourceGrid.Grid
        Me.Button2 = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Grid1
        '
        Me.Grid1.AutoSizeMinHeight = 20
        Me.Grid1.AutoSizeMinWidth = 20
        Me.Grid1.BackColor = System.Drawing.Color.White
        Me.Grid1.CellsContainerCursor = System.Windows.Forms.Cursors.Default
        Me.Grid1.CellsContainerToolTipText = ""
        Me.Grid1.Cols = 0
        Me.Grid1.CustomScrollArea = New System.Drawing.Size(0, 0)
        Me.Grid1.CustomScrollPosition = New System.Drawing.Point(0, 0)
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.EnableMultiSelection = True
        Me.Grid1.FixedCols = 0
        Me.Grid1.FixedRows = 0
        Me.Grid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid1.GridContextMenu = SourceGrid.GridContextMenu.Default
        Me.Grid1.GridScrollPosition = New System.Drawing.Point(0, 0)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Redraw = True
        Me.Grid1.Rows = 0
        Me.Grid1.SelectionMode = SourceGrid.GridSelectionMode.MultiBox
        Me.Grid1.Size = New System.Drawing.Size(264, 463)
        Me.Grid1.TabIndex = 0
        Me.Grid1.ToolTipActive = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(24, 416)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Add Point"
        Me.ToolTip1.SetToolTip(Me.Button2, "Add Point to Points List")
        Me.Button2.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3})
        Me.MenuItem1.Text = "Locations"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Load Points"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "Save Points"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Points Files (.pts)|*.pts|Points Files (.dat)|*.dat|Point Files (.tbl)|*.tbl|Poi" & _
        "nt Files (.txt)|*.txt|Point Files (All Files|*.*"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.AddExtension = False
        Me.SaveFileDialog1.FileName = "myPoints.pts"
        Me.SaveFileDialog1.Filter = "Points File (.pts)|*.pts|Points File (.dat)|*.dat"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(112, 416)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Delete Point"
        Me.Button1.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(24, 448)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Save Changes"
        Me.ToolTip1.SetToolTip(Me.Button3, "Saves Points to memory")
        Me.Button3.Visible = False
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(264, 484)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button3, Me.Button1, Me.Button2, Me.Grid1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form2"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Locations"
        Me.ResumeLayout(False)

    End Sub

  Friend WithEvents Grid1 As SourceGrid.Grid
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents Button3 As System.Windows.Forms.Button
  Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
  Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
  Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem

#End Region

End Class
