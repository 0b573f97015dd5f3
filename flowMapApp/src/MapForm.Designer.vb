Partial Class MapForm
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents flowstatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents otherstatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents status_percentage As System.Windows.Forms.StatusBarPanel
    Friend WithEvents webbrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents statusAverage As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MapForm))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.webbrowser = New AxSHDocVw.AxWebBrowser()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.flowstatus = New System.Windows.Forms.StatusBarPanel()
        Me.otherstatus = New System.Windows.Forms.StatusBarPanel()
        Me.statusAverage = New System.Windows.Forms.StatusBarPanel()
        Me.status_percentage = New System.Windows.Forms.StatusBarPanel()
        CType(Me.webbrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flowstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.otherstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statusAverage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.status_percentage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(720, 25)
        Me.ToolBar1.TabIndex = 3
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 4
        Me.ToolBarButton1.ToolTipText = "Save Map As ..."
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "png"
        Me.SaveFileDialog1.FileName = "mapimage"
        Me.SaveFileDialog1.Filter = "PNG Images (*.png) |*.png|Tiff Image (*.tif) | *.tif |BMP Bitmap (*.bmp)|*.bmp|We" & _
        "b Page (*.htm)|*.htm|SVG Image (*.svg)| *.svg"
        Me.SaveFileDialog1.Title = "Save Map As..."
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'webbrowser
        '
        Me.webbrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webbrowser.Enabled = True
        Me.webbrowser.Location = New System.Drawing.Point(0, 25)
        Me.webbrowser.OcxState = CType(resources.GetObject("webbrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.webbrowser.Size = New System.Drawing.Size(720, 822)
        Me.webbrowser.TabIndex = 6
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 825)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.flowstatus, Me.otherstatus, Me.statusAverage, Me.status_percentage})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(720, 22)
        Me.StatusBar1.TabIndex = 7
        Me.StatusBar1.Text = "StatusBar1"
        '
        'flowstatus
        '
        Me.flowstatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.flowstatus.Text = "StatusBarPanel1"
        Me.flowstatus.Width = 99
        '
        'otherstatus
        '
        Me.otherstatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.otherstatus.Width = 10
        '
        'statusAverage
        '
        Me.statusAverage.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.statusAverage.Width = 10
        '
        'status_percentage
        '
        Me.status_percentage.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.status_percentage.Width = 10
        '
        'MapForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(720, 847)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.StatusBar1, Me.webbrowser, Me.ToolBar1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "MapForm"
        Me.ShowInTaskbar = False
        Me.Text = "Map"
        CType(Me.webbrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flowstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.otherstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statusAverage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.status_percentage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
