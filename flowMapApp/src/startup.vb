''' <summary>
''' The start page, shown maximized inside the main window until data is loaded: the three steps
''' to a flow map.
''' </summary>
Public Class startup
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Label1.Padding = New System.Windows.Forms.Padding(20)
        Me.Label1.Text = "To make a flow map:" & vbCrLf & vbCrLf & _
            "1. Load > Locations: the point file of the locations." & vbCrLf & _
            "2. Load > Interaction Table: the flows between the locations." & vbCrLf & _
            "3. Press the Create Flow Map button on the toolbar." & vbCrLf & vbCrLf & _
            "Edit > Project Settings shapes the map; Load > Background Map and Load > Location Names are optional."
        Me.Controls.Add(Me.Label1)
        Me.Name = "startup"
        Me.ShowInTaskbar = False
        Me.Text = "Start"
    End Sub
End Class
