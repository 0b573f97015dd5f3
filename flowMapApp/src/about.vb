''' <summary>The About window: the program's name and version.</summary>
Public Class about
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' The label's version text is read from My.Application.Info as the form is built.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Text = "Flow Mapper" & vbCrLf & "Version " & My.Application.Info.Version.ToString()
        Me.ClientSize = New System.Drawing.Size(300, 120)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "about"
        Me.ShowInTaskbar = False
        Me.Text = "About Flow Mapper"
    End Sub
End Class
