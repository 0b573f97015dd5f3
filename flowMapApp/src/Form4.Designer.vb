Option Strict Off
Option Explicit On

Partial Class Form4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.polywidth_c = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.pointwidth_c = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.pointstyle_c = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.pointradius_c = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.arrowstyle_c = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.flowtype_c = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.flowwidth_c = New System.Windows.Forms.ComboBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Button5 = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.Label32 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.RadioButton13 = New System.Windows.Forms.RadioButton
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.titleFontLabel = New System.Windows.Forms.Label
        Me.defaultFontLabel = New System.Windows.Forms.Label
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.mapTitleTextBox = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label25, Me.polywidth_c, Me.Panel2, Me.Button2, Me.Label14, Me.Panel1, Me.Button1, Me.Label13, Me.Label15})
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(512, 300)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Map Color (Polygons)"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(136, 184)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 23)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "pt"
        '
        'polywidth_c
        '
        Me.polywidth_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.polywidth_c.Items.AddRange(New Object() {"0.25", "0.5", "0.75", "1", "1.5", "2", "2.5", "3", "3.5", "4", "4.5", "5", "5.5", "6", "6.5", "7", "7.5", "8", "8.5", "9", "9.5", "10"})
        Me.polywidth_c.Location = New System.Drawing.Point(24, 176)
        Me.polywidth_c.Name = "polywidth_c"
        Me.polywidth_c.Size = New System.Drawing.Size(112, 21)
        Me.polywidth_c.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(24, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(32, 32)
        Me.Panel2.TabIndex = 4
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(64, 112)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Select"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(24, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(264, 23)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Polygon Edge Color (Polygon Edge)"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(24, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(64, 48)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Select"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(24, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(272, 23)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Map Background Color (Polygons)"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(24, 160)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(136, 23)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Polygon Edge Width"
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.Color = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(128, Byte))
        Me.ColorDialog1.FullOpen = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label27, Me.Label26, Me.pointwidth_c, Me.Label4, Me.pointstyle_c, Me.Label19, Me.pointradius_c, Me.Panel3, Me.Button3, Me.Label16, Me.Panel4, Me.Button4, Me.Label17, Me.Label18})
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(512, 300)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Data Point Settings"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(288, 160)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 23)
        Me.Label27.TabIndex = 17
        Me.Label27.Text = "pt"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(288, 112)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(16, 23)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "pt"
        '
        'pointwidth_c
        '
        Me.pointwidth_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pointwidth_c.Items.AddRange(New Object() {"0.25", "0.5", "0.75", "1", "1.5", "2", "2.5", "3", "3.5", "4", "4.5", "5", "5.5", "6", "6.5", "7", "7.5", "8", "8.5", "9", "9.5", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "25", "30", "40", "50", "60", "75", "100"})
        Me.pointwidth_c.Location = New System.Drawing.Point(176, 160)
        Me.pointwidth_c.Name = "pointwidth_c"
        Me.pointwidth_c.Size = New System.Drawing.Size(112, 21)
        Me.pointwidth_c.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(176, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Edge Width"
        '
        'pointstyle_c
        '
        Me.pointstyle_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pointstyle_c.Items.AddRange(New Object() {"none", "circle", "square", "triangle"})
        Me.pointstyle_c.Location = New System.Drawing.Point(24, 40)
        Me.pointstyle_c.Name = "pointstyle_c"
        Me.pointstyle_c.Size = New System.Drawing.Size(112, 21)
        Me.pointstyle_c.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(24, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Symbol Style"
        '
        'pointradius_c
        '
        Me.pointradius_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pointradius_c.Items.AddRange(New Object() {"0.25", "0.5", "0.75", "1", "1.5", "2", "2.5", "3", "3.5", "4", "4.5", "5", "5.5", "6", "6.5", "7", "7.5", "8", "8.5", "9", "9.5", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "25", "30", "40", "50", "60", "75", "100"})
        Me.pointradius_c.Location = New System.Drawing.Point(176, 112)
        Me.pointradius_c.Name = "pointradius_c"
        Me.pointradius_c.Size = New System.Drawing.Size(112, 21)
        Me.pointradius_c.TabIndex = 6
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(24, 152)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(32, 32)
        Me.Panel3.TabIndex = 4
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(64, 160)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Select"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(24, 136)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Edge Color"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(24, 88)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(32, 32)
        Me.Panel4.TabIndex = 1
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(64, 96)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "Select"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(24, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Fill Color"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(176, 96)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Size"
        '
        'arrowstyle_c
        '
        Me.arrowstyle_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.arrowstyle_c.Items.AddRange(New Object() {"simple", "standard", "barbed"})
        Me.arrowstyle_c.Location = New System.Drawing.Point(16, 40)
        Me.arrowstyle_c.Name = "arrowstyle_c"
        Me.arrowstyle_c.Size = New System.Drawing.Size(121, 21)
        Me.arrowstyle_c.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(208, 16)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Flow Band Arrow Style"
        '
        'flowtype_c
        '
        Me.flowtype_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.flowtype_c.Items.AddRange(New Object() {"Gross", "Net", "Two Way"})
        Me.flowtype_c.Location = New System.Drawing.Point(16, 72)
        Me.flowtype_c.Name = "flowtype_c"
        Me.flowtype_c.Size = New System.Drawing.Size(121, 21)
        Me.flowtype_c.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Flow Type"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(24, 64)
        Me.TextBox4.MaxLength = 3
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.TabIndex = 27
        Me.TextBox4.Text = "TextBox4"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 23)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Percentage"
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(32, 80)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 25
        Me.TextBox1.Text = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(24, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(144, 23)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Expected Maximum Flow"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(8, 152)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.TabIndex = 23
        Me.TextBox5.Text = "TextBox5"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 23)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Flow Line Max Width"
        '
        'flowwidth_c
        '
        Me.flowwidth_c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.flowwidth_c.Items.AddRange(New Object() {"0.25", "0.5", "0.75", "1", "1.5", "2", "2.5", "3", "3.5", "4", "4.5", "5", "5.5", "6", "6.5", "7", "7.5", "8", "8.5", "9", "9.5", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "22", "24", "26", "28", "30", "35", "40", "50", "60", "75", "100"})
        Me.flowwidth_c.Location = New System.Drawing.Point(8, 72)
        Me.flowwidth_c.Name = "flowwidth_c"
        Me.flowwidth_c.Size = New System.Drawing.Size(112, 21)
        Me.flowwidth_c.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(32, 40)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(32, 32)
        Me.Panel5.TabIndex = 4
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(72, 48)
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Select"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel8})
        Me.Panel6.Location = New System.Drawing.Point(24, 48)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(32, 32)
        Me.Panel6.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(-1, -1)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(32, 32)
        Me.Panel8.TabIndex = 2
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(64, 48)
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 0
        Me.Button6.Text = "Select"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 56)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Line Width"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label29, Me.Label28, Me.TextBox5, Me.RadioButton2, Me.RadioButton1, Me.flowwidth_c, Me.Label23, Me.Label6})
        Me.GroupBox4.Location = New System.Drawing.Point(240, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(264, 272)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Flow Line Width"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(112, 152)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(16, 23)
        Me.Label29.TabIndex = 40
        Me.Label29.Text = "pt"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(120, 72)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 23)
        Me.Label28.TabIndex = 39
        Me.Label28.Text = "pt"
        '
        'RadioButton2
        '
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(8, 104)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(128, 24)
        Me.RadioButton2.TabIndex = 38
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Porportional to Flow"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(8, 24)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabIndex = 37
        Me.RadioButton1.Text = "Fixed"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Sort Flow"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"Large Flows On Top", "Small Flows On Top"})
        Me.ComboBox1.Location = New System.Drawing.Point(16, 216)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(8, 24)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(240, 24)
        Me.RadioButton3.TabIndex = 28
        Me.RadioButton3.Text = "Show flows above percentage only"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox10, Me.TextBox2, Me.Label31, Me.RadioButton14, Me.RadioButton7, Me.RadioButton4, Me.TextBox4, Me.Label3, Me.RadioButton3, Me.Label32})
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(504, 272)
        Me.GroupBox6.TabIndex = 29
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Display Threshold"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox1, Me.Label12, Me.CheckBox5})
        Me.GroupBox10.Location = New System.Drawing.Point(264, 144)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(232, 120)
        Me.GroupBox10.TabIndex = 36
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Expected Maximum Flow"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(24, 24)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(184, 24)
        Me.CheckBox5.TabIndex = 32
        Me.CheckBox5.Text = "Use Expected Maximum Flow"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(24, 184)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TabIndex = 34
        Me.TextBox2.Text = "TextBox2"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(24, 168)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 35
        Me.Label31.Text = "Flow Value"
        '
        'RadioButton14
        '
        Me.RadioButton14.Location = New System.Drawing.Point(8, 144)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(216, 24)
        Me.RadioButton14.TabIndex = 33
        Me.RadioButton14.Text = "Show flows above flow value only"
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(8, 216)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.TabIndex = 30
        Me.RadioButton7.Text = "Show all flows"
        '
        'RadioButton4
        '
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(8, 96)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(432, 24)
        Me.RadioButton4.TabIndex = 29
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Show flows above average only"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(24, 120)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(384, 23)
        Me.Label32.TabIndex = 37
        Me.Label32.Text = "Note: Average calculated from Interaction Table Flow Values"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton6, Me.TextBox3, Me.Label8, Me.RadioButton5})
        Me.GroupBox7.Location = New System.Drawing.Point(240, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(264, 272)
        Me.GroupBox7.TabIndex = 30
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Single Line Threshold"
        Me.GroupBox7.Visible = False
        '
        'RadioButton6
        '
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(8, 104)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(152, 24)
        Me.RadioButton6.TabIndex = 30
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "No Threshold"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(8, 70)
        Me.TextBox3.MaxLength = 3
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.TabIndex = 29
        Me.TextBox3.Text = "TextBox3"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 23)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Percentage"
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(8, 24)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(136, 24)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.Text = "As Percentage of Flow"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckBox1, Me.RadioButton9, Me.Label20, Me.Panel12, Me.Button6, Me.Panel6, Me.Label33, Me.ComboBox2, Me.RadioButton8, Me.Panel9, Me.Panel11})
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(240, 270)
        Me.GroupBox5.TabIndex = 38
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Flow Band Color"
        '
        'Label35
        '
        Me.Label35.Enabled = False
        Me.Label35.Location = New System.Drawing.Point(528, 240)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(176, 16)
        Me.Label35.TabIndex = 40
        Me.Label35.Text = "0 : No Transparency"
        Me.Label35.Visible = False
        '
        'TextBox6
        '
        Me.TextBox6.Enabled = False
        Me.TextBox6.Location = New System.Drawing.Point(528, 216)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.TabIndex = 38
        Me.TextBox6.Text = "0"
        Me.TextBox6.Visible = False
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(32, 192)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(192, 32)
        Me.Label33.TabIndex = 37
        Me.Label33.Text = "Larger flows rendered darker, smaller flows rendered lighter color"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Location = New System.Drawing.Point(112, 152)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(32, 32)
        Me.Panel12.TabIndex = 35
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel10})
        Me.Panel9.Location = New System.Drawing.Point(-32, 136)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(32, 32)
        Me.Panel9.TabIndex = 34
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Location = New System.Drawing.Point(-1, -1)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(32, 32)
        Me.Panel10.TabIndex = 2
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(32, 152)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(32, 32)
        Me.Panel11.TabIndex = 2
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(32, 104)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(200, 24)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Reversed (Dark to Light)"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Items.AddRange(New Object() {"Red", "Blue", "Green", "Gray"})
        Me.ComboBox2.Location = New System.Drawing.Point(32, 128)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox2.TabIndex = 2
        '
        'RadioButton9
        '
        Me.RadioButton9.Location = New System.Drawing.Point(16, 88)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(216, 24)
        Me.RadioButton9.TabIndex = 1
        Me.RadioButton9.Text = "Flow Band - Proportional Gradient"
        '
        'RadioButton8
        '
        Me.RadioButton8.Checked = True
        Me.RadioButton8.Location = New System.Drawing.Point(16, 16)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(144, 24)
        Me.RadioButton8.TabIndex = 0
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "Flow Band Solid Color"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(80, 160)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 16)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "TO"
        '
        'Label34
        '
        Me.Label34.Enabled = False
        Me.Label34.Location = New System.Drawing.Point(528, 200)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(176, 23)
        Me.Label34.TabIndex = 39
        Me.Label34.Text = "Flow Band Transparency (%)"
        Me.Label34.Visible = False
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(144, 104)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(16, 23)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "pt"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Items.AddRange(New Object() {"0.25", "0.5", "0.75", "1", "1.5", "2", "2.5", "3", "3.5", "4", "4.5", "5", "5.5", "6", "6.5", "7", "7.5", "8", "8.5", "9", "9.5", "10"})
        Me.ComboBox3.Location = New System.Drawing.Point(32, 96)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(112, 21)
        Me.ComboBox3.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(32, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 23)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Flow Band Edge Width"
        '
        'RadioButton11
        '
        Me.RadioButton11.Location = New System.Drawing.Point(16, 128)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(160, 24)
        Me.RadioButton11.TabIndex = 5
        Me.RadioButton11.Text = "No Flow Band Edge Color"
        '
        'RadioButton10
        '
        Me.RadioButton10.Checked = True
        Me.RadioButton10.Location = New System.Drawing.Point(16, 16)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(136, 24)
        Me.RadioButton10.TabIndex = 0
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "Flow Band Edge Color"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage3, Me.TabPage2, Me.TabPage1, Me.TabPage8})
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(520, 326)
        Me.TabControl1.TabIndex = 25
        '
        'TabPage3
        '
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl2})
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(512, 300)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Flow Properties"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage6, Me.TabPage4, Me.TabPage7})
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(512, 300)
        Me.TabControl2.TabIndex = 40
        '
        'TabPage6
        '
        Me.TabPage6.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox9, Me.GroupBox4})
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(504, 274)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Flow Type/Width"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.RadioButton13, Me.RadioButton12, Me.flowtype_c, Me.ComboBox1, Me.Label1, Me.Label7})
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(240, 272)
        Me.GroupBox9.TabIndex = 38
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Flow Type"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 40)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "You must select a location via Flow Table or Flow Location Windows to use this opt" & _
        "ion"
        '
        'RadioButton13
        '
        Me.RadioButton13.Location = New System.Drawing.Point(16, 104)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(208, 32)
        Me.RadioButton13.TabIndex = 33
        Me.RadioButton13.Text = "Calculate Selected Location Flow"
        '
        'RadioButton12
        '
        Me.RadioButton12.Location = New System.Drawing.Point(16, 24)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(176, 24)
        Me.RadioButton12.TabIndex = 32
        Me.RadioButton12.Text = "Calculate All Flows"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox5, Me.GroupBox11, Me.GroupBox12})
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(504, 274)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Flow Color"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox6, Me.GroupBox7})
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(504, 274)
        Me.TabPage7.TabIndex = 3
        Me.TabPage7.Text = "Flow Threshold"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox2})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(512, 300)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Data Points"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(512, 300)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Map Color"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox3})
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(512, 300)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "Background & Title"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.titleFontLabel, Me.defaultFontLabel, Me.ComboBox6, Me.Label22, Me.ComboBox4, Me.Label21, Me.CheckBox4, Me.Button9, Me.Button8, Me.mapTitleTextBox, Me.Label11, Me.CheckBox3, Me.CheckBox2, Me.Panel7, Me.Button7, Me.Label10})
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(512, 300)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Background and Title"
        '
        'titleFontLabel
        '
        Me.titleFontLabel.Location = New System.Drawing.Point(296, 112)
        Me.titleFontLabel.Name = "titleFontLabel"
        Me.titleFontLabel.Size = New System.Drawing.Size(200, 80)
        Me.titleFontLabel.TabIndex = 20
        Me.titleFontLabel.Text = "Title Font Sample"
        '
        'defaultFontLabel
        '
        Me.defaultFontLabel.Enabled = False
        Me.defaultFontLabel.Location = New System.Drawing.Point(176, 232)
        Me.defaultFontLabel.Name = "defaultFontLabel"
        Me.defaultFontLabel.Size = New System.Drawing.Size(224, 56)
        Me.defaultFontLabel.TabIndex = 19
        Me.defaultFontLabel.Text = "Default Map Sample"
        Me.defaultFontLabel.Visible = False
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.Items.AddRange(New Object() {"Top - Center", "Top - Left", "Top - Right", "Bottom - Center", "Bottom - Left", "Bottom - Right"})
        Me.ComboBox6.Location = New System.Drawing.Point(16, 184)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox6.TabIndex = 17
        Me.ComboBox6.Visible = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(16, 168)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Title Location"
        Me.Label22.Visible = False
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Items.AddRange(New Object() {"Top - Center", "Top - Left", "Top - Right", "Bottom - Center", "Bottom - Left", "Bottom - Right"})
        Me.ComboBox4.Location = New System.Drawing.Point(368, 272)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox4.TabIndex = 15
        Me.ComboBox4.Visible = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(368, 248)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Statistics Location"
        Me.Label21.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(360, 32)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(128, 24)
        Me.CheckBox4.TabIndex = 14
        Me.CheckBox4.Text = "Use Default Font"
        Me.CheckBox4.Visible = False
        '
        'Button9
        '
        Me.Button9.Enabled = False
        Me.Button9.Location = New System.Drawing.Point(16, 256)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(128, 23)
        Me.Button9.TabIndex = 13
        Me.Button9.Text = "Statistics Font ..."
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(200, 136)
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 10
        Me.Button8.Text = "Title Font ..."
        '
        'mapTitleTextBox
        '
        Me.mapTitleTextBox.Location = New System.Drawing.Point(16, 136)
        Me.mapTitleTextBox.Name = "mapTitleTextBox"
        Me.mapTitleTextBox.Size = New System.Drawing.Size(160, 20)
        Me.mapTitleTextBox.TabIndex = 8
        Me.mapTitleTextBox.Text = "TextBox2"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Map Title"
        '
        'CheckBox3
        '
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(16, 224)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(144, 24)
        Me.CheckBox3.TabIndex = 7
        Me.CheckBox3.Text = "Display Map Statistics"
        Me.CheckBox3.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(16, 96)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(144, 24)
        Me.CheckBox2.TabIndex = 6
        Me.CheckBox2.Text = "Display Map Title"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.DarkOrchid
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(16, 40)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(32, 32)
        Me.Panel7.TabIndex = 4
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(56, 48)
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "Select"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 23)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Background Page Color"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.DataMember = Nothing
        '
        'FontDialog1
        '
        Me.FontDialog1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.AddRange(New System.Windows.Forms.Control() {Me.ComboBox3, Me.Label9, Me.Panel5, Me.RadioButton10, Me.RadioButton11, Me.Button5, Me.Label30})
        Me.GroupBox11.Location = New System.Drawing.Point(248, 0)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(256, 184)
        Me.GroupBox11.TabIndex = 41
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Flow Band Edge"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.AddRange(New System.Windows.Forms.Control() {Me.arrowstyle_c, Me.Label2})
        Me.GroupBox12.Location = New System.Drawing.Point(248, 192)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(256, 78)
        Me.GroupBox12.TabIndex = 41
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Flow Arrowhead"
        '
        'Form4
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(522, 328)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1, Me.Label35, Me.TextBox6, Me.Label34})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form4"
        Me.Text = "Project Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents polywidth_c As System.Windows.Forms.ComboBox
    Friend WithEvents pointwidth_c As System.Windows.Forms.ComboBox
    Friend WithEvents pointstyle_c As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents pointradius_c As System.Windows.Forms.ComboBox
    Friend WithEvents arrowstyle_c As System.Windows.Forms.ComboBox
    Friend WithEvents flowtype_c As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents flowwidth_c As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents defaultFontLabel As System.Windows.Forms.Label
    Friend WithEvents titleFontLabel As System.Windows.Forms.Label
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents mapTitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
End Class
