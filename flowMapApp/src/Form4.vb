' Edits the map's display settings, which live in g_-prefixed globals shared with the rest of the
' program. Form4_Load copies each global into its control once. From then on, each control's
' change or click handler writes its value straight back to its global and enables or disables the
' controls that depend on it, so edits take effect as they are made, with no apply or cancel step.
' Color and font buttons round-trip through the shared ColorDialog1 and FontDialog1. Closing the
' window only hides it, and switching back to all locations clears the selection held by the
' places list or the matrix grid.
Option Strict Off
Option Explicit On
Imports System.ComponentModel

Public Class Form4

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Color Buttons"
    ''' <summary>
    ''' Edits the background polygon fill. An empty Color means the value was never set, so it is
    ''' seeded with Beige. The dialog opens on the swatch's color and is read back without checking
    ''' its result, so Cancel keeps the color it opened with. Example: a first click with the global
    ''' empty, followed by Cancel, stores Beige.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If g_backPolyFillColor.IsEmpty() = True Then
            'Initialization
            g_backPolyFillColor = Drawing.Color.Beige
            Panel1.BackColor = g_backPolyFillColor
        Else
            Panel1.BackColor = g_backPolyFillColor
        End If
        ColorDialog1.Color = Panel1.BackColor
        ColorDialog1.ShowDialog(Me)
        Panel1.BackColor = ColorDialog1.Color
        g_backPolyFillColor = ColorDialog1.Color
    End Sub

    ''' <summary>
    ''' Same pattern for the background polygon stroke, also seeded with Beige, with Panel2 as its
    ''' swatch.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If g_backPolyStrokeColor.IsEmpty() = True Then
            'Initialization
            g_backPolyStrokeColor = Drawing.Color.Beige
            Panel2.BackColor = g_backPolyStrokeColor
        Else
            Panel2.BackColor = g_backPolyStrokeColor
        End If
        ColorDialog1.Color = Panel2.BackColor
        ColorDialog1.ShowDialog(Me)
        Panel2.BackColor = ColorDialog1.Color
        g_backPolyStrokeColor = ColorDialog1.Color
    End Sub

    ''' <summary>
    ''' Point fill color, shown in Panel4; this button and Button3 are disabled whenever the point
    ''' symbol is "none".
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If g_pointFillColor.IsEmpty() = True Then
            'Initialization
            g_pointFillColor = Drawing.Color.Beige
            Panel4.BackColor = g_pointFillColor
        Else
            Panel4.BackColor = g_pointFillColor
        End If
        ColorDialog1.Color = Panel4.BackColor
        ColorDialog1.ShowDialog(Me)
        Panel4.BackColor = ColorDialog1.Color
        g_pointFillColor = ColorDialog1.Color
    End Sub

    ''' <summary>
    ''' Point stroke color, shown in Panel3, with the same seeding and Cancel behaviour as the fill
    ''' button.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If g_pointStrokeColor.IsEmpty() = True Then
            'Initialization
            g_pointStrokeColor = Drawing.Color.Beige
            Panel3.BackColor = g_pointStrokeColor
        Else
            Panel3.BackColor = g_pointStrokeColor
        End If
        ColorDialog1.Color = Panel3.BackColor
        ColorDialog1.ShowDialog(Me)
        Panel3.BackColor = ColorDialog1.Color
        g_pointStrokeColor = ColorDialog1.Color
    End Sub

    ''' <summary>
    ''' Flow line stroke color, seeded with Black instead of Beige; RadioButton11 disables this
    ''' button while line stroke is off.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        If g_lineStrokeColor.IsEmpty() = True Then
            'Initialization
            Panel5.BackColor = Drawing.Color.Black
            g_lineStrokeColor = Panel5.BackColor
        Else
            Panel5.BackColor = g_lineStrokeColor
        End If
        ColorDialog1.Color = Panel5.BackColor
        ColorDialog1.ShowDialog(Me)
        Panel5.BackColor = ColorDialog1.Color
        g_lineStrokeColor = ColorDialog1.Color
    End Sub

    ''' <summary>
    ''' Solid flow fill color in Panel8; the button is enabled only for fill type 0, since type 1
    ''' takes its colors from the gradient chosen in ComboBox2.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If g_lineFillColor.IsEmpty() = True Then
            'Initialization
            Panel8.BackColor = Drawing.Color.Black
            g_lineFillColor = Panel8.BackColor
        Else
            Panel8.BackColor = g_lineFillColor
        End If
        ColorDialog1.Color = Panel8.BackColor
        ColorDialog1.ShowDialog(Me)
        Panel8.BackColor = ColorDialog1.Color
        g_lineFillColor = ColorDialog1.Color
    End Sub
#End Region 'Color Button Handlers

#Region "General Subroutines"

    ''' <summary>
    ''' Returns the position of the first item whose text equals value, comparing as strings, so
    ''' callers can pass numbers and they are matched by their string form. With no match the loop
    ''' falls through and the function returns Integer's default 0, so the first item gets selected.
    ''' Example: items "1","2","4" with value 4 give 2, and value 3 gives 0.
    ''' </summary>
    Public Function getIndexFromcombo(ByVal thecombo As System.Windows.Forms.ComboBox, ByVal value As String) As Integer
        Dim index As Integer
        Dim thisString As String
        index = 0
        ' Each item is converted to String as it is read, which Option Strict Off allows.
        For Each thisString In thecombo.Items
            If thisString = value Then
                getIndexFromcombo = index
                Exit Function
            End If
            index = index + 1
        Next
    End Function

    ''' <summary>
    ''' Cancelling the close keeps the form and its controls alive, and g_projProperties is hidden
    ''' instead. Load runs only before a form is first shown, so later shows keep the controls as
    ''' the user left them rather than rereading the globals.
    ''' </summary>
    Private Sub Form4_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        g_projProperties.Hide()
    End Sub

#End Region 'General Subroutines

#Region "Properties Form Loader"
    ''' <summary>
    ''' Setting SelectedIndex, Checked or Text here raises the same handlers the user would, so each
    ''' global is also written back from its control. If a stored value is missing from a combo's
    ''' list, item 0 is selected and the global takes that item's text. The order of the blocks
    ''' matters, because later handlers override enable states set earlier.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'initialize all the controls to the values found in the set variables

        polywidth_c.SelectedIndex = getIndexFromcombo(polywidth_c, g_backPolyStrokeWidth)
        pointwidth_c.SelectedIndex = getIndexFromcombo(pointwidth_c, g_pointStrokeWidth)
        ' g_pointRadius is a Single, so fractional sizes such as "0.25" and "2.5" round-trip.
        pointradius_c.SelectedIndex = getIndexFromcombo(pointradius_c, g_pointRadius)

        pointstyle_c.SelectedIndex = getIndexFromcombo(pointstyle_c, g_pointSymbol)

        flowwidth_c.SelectedIndex = getIndexFromcombo(flowwidth_c, g_lineWidth)
        flowtype_c.SelectedIndex = getIndexFromcombo(flowtype_c, g_flowDir)

        Panel1.BackColor = g_backPolyFillColor
        Panel2.BackColor = g_backPolyStrokeColor
        Panel4.BackColor = g_pointFillColor
        Panel3.BackColor = g_pointStrokeColor
        Panel8.BackColor = g_lineFillColor
        Panel5.BackColor = g_lineStrokeColor
        Panel7.BackColor = g_mapBackgroundColor

        ' These boxes show the raw stored values; their TextChanged handlers write back only text
        ' that is numeric.
        TextBox4.Text = g_flowThresholdPercent
        TextBox3.Text = g_flowThinLineThresholdPercent
        TextBox5.Text = g_lineMaxWidth
        TextBox6.Text = g_flowTransparency

        ' The reverse box is set first, so the gradient swatches are painted once, in its order.
        CheckBox1.Checked = g_lineGradientColorReversed
        ComboBox2.SelectedIndex = getIndexFromcombo(ComboBox2, g_lineGradientColor)
        ' The stored sort and arrow style numbers are used directly as list indexes. For the
        ' handlers to map them back to the same numbers, "Large Flows On Top" must sit at index 0,
        ' and "simple", "standard" and "barbed" at 0, 1 and 2.
        ComboBox1.SelectedIndex = g_flowSort

        ComboBox3.SelectedIndex = getIndexFromcombo(ComboBox3, g_lineStrokeWidth)
        arrowstyle_c.SelectedIndex = g_lineArrowStyle

        ' Checking either button raises RadioButton10 or RadioButton11's handler, which also sets
        ' ComboBox3 and Button5 to match the stroke type.
        If g_lineStrokeType = 1 Then
            RadioButton10.Checked = True
            RadioButton11.Checked = False
        Else
            RadioButton11.Checked = True
            RadioButton10.Checked = False
        End If

        defaultFontLabel.Font = g_defaultFont
        titleFontLabel.Font = g_titleFont
        defaultFontLabel.ForeColor = g_defaultFontColor
        titleFontLabel.ForeColor = g_titleFontColor

        CheckBox2.Checked = g_showMapTitle
        CheckBox3.Checked = g_showMapStats
        CheckBox4.Checked = g_mapTitleUseDefaultFont
        mapTitleTextBox.Text = g_mapTitle
        ComboBox6.SelectedIndex = getIndexFromcombo(ComboBox6, g_mapTitleLocation)
        ComboBox4.SelectedIndex = getIndexFromcombo(ComboBox4, g_mapStatisticsLocation)


        TextBox1.Text = g_expectedMaxFlow
        CheckBox5.Checked = g_useExpectedMaxFlow
        TextBox2.Text = g_flowThresholdFlow
        If g_useExpectedMaxFlow Then
            TextBox1.Enabled = True
        Else
            TextBox1.Enabled = False
        End If

        ' Type 1 is width proportional to flow (RadioButton2), and type 0 is fixed width
        ' (RadioButton1).
        ' Checking a radio button here raises its handler, which writes the same setting back.
        If g_lineWidthType = 1 Then
            RadioButton2.Checked = True
            TextBox5.Enabled = True
            flowwidth_c.Enabled = False
        Else
            RadioButton1.Checked = True
            TextBox5.Enabled = False
            flowwidth_c.Enabled = True
        End If
        ' Values outside 0 to 3 check no button. Only types 0 and 3 have an input box: 0 reads the
        ' percent in TextBox4, and 3 reads the flow value in TextBox2.
        Select Case g_flowThresholdType
            Case 0 : RadioButton3.Checked = True
            Case 1 : RadioButton4.Checked = True
            Case 2 : RadioButton7.Checked = True
            Case 3 : RadioButton14.Checked = True
        End Select
        If g_flowThinLineThresholdType = 0 Then
            RadioButton5.Checked = True
        Else
            RadioButton6.Checked = True
        End If
        ' TextBox4's state is set again here because a radio handler is raised only when the
        ' Checked value actually changes.
        If g_flowThresholdType = 0 Then
            TextBox4.Enabled = True
        Else
            TextBox4.Enabled = False
        End If
        If g_lineFillType = 1 Then
            RadioButton9.Checked = True
            ComboBox2.Enabled = True
            Button6.Enabled = False
        Else
            RadioButton8.Checked = True
            ComboBox2.Enabled = False
            Button6.Enabled = True
        End If
        If g_lineStrokeType = 1 Then
            ComboBox3.Enabled = True
        Else
            ComboBox3.Enabled = False
        End If
        If g_showMapTitle Then
            mapTitleTextBox.Enabled = True
        Else
            mapTitleTextBox.Enabled = False
        End If

        ' Symbol "none" disables the radius, width and both point color controls, matching the
        ' pointstyle_c handler.
        If g_pointSymbol = "none" Then
            pointradius_c.Enabled = False
            pointwidth_c.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
        Else
            pointradius_c.Enabled = True
            pointwidth_c.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
        End If
        If g_flowDir = "Gross" Then
            arrowstyle_c.Enabled = False
        Else
            arrowstyle_c.Enabled = True
        End If

        ' This block runs last because, when it changes a check state, the RadioButton12 or
        ' RadioButton13 handler sets arrowstyle_c and flowtype_c again, overriding the
        ' flow-direction block just above. Checking RadioButton12 here also clears any places or
        ' grid selection.
        If g_flowSel = False Then
            flowtype_c.Enabled = True
            RadioButton12.Checked = True
            RadioButton13.Checked = False
        Else
            flowtype_c.Enabled = False
            RadioButton13.Checked = True
            RadioButton12.Checked = False
        End If
    End Sub
#End Region 'Properties Form Loader

#Region "Point Symbology Listeners"
    ''' <summary>
    ''' The width, radius and style lists store their selected item straight into the globals, and
    ''' Load reselects them by matching those values back as text.
    ''' </summary>
    Private Sub polywidth_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles polywidth_c.SelectedIndexChanged
        g_backPolyStrokeWidth = polywidth_c.SelectedItem
    End Sub
    Private Sub pointRadius_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pointradius_c.SelectedIndexChanged
        ' CSng parses the item text with the current culture, so "2.5" becomes 2.5 where the
        ' period is the decimal separator.
        g_pointRadius = CSng(pointradius_c.SelectedItem)
    End Sub
    Private Sub pointstyle_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pointstyle_c.SelectedIndexChanged
        ' The symbol name itself is stored; "none" switches off every point control except this
        ' list.
        g_pointSymbol = pointstyle_c.SelectedItem
        If g_pointSymbol = "none" Then
            pointradius_c.Enabled = False
            pointwidth_c.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
        Else
            pointradius_c.Enabled = True
            pointwidth_c.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
        End If
    End Sub
    Private Sub pointwidth_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pointwidth_c.SelectedIndexChanged
        g_pointStrokeWidth = pointwidth_c.SelectedItem
    End Sub
#End Region 'Point Symbology Controllers

#Region "Flow Properties"
    ''' <summary>
    ''' Stores the chosen direction name. Independently of this choice, RadioButton13 re-enables
    ''' arrow styles and RadioButton12 disables them.
    ''' </summary>
    Private Sub flowtype_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flowtype_c.SelectedIndexChanged
        g_flowDir = flowtype_c.SelectedItem
        If g_flowDir = "Gross" Or g_flowDir = "Two Way" Then
            arrowstyle_c.Enabled = False
        Else
            arrowstyle_c.Enabled = True
        End If
    End Sub
    Private Sub arrowstyle_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles arrowstyle_c.SelectedIndexChanged
        ' Maps the item text to 0, 1 or 2, and any other text leaves g_lineArrowStyle unchanged.
        ' These numbers match the indexes Load uses to reselect the item.
        If arrowstyle_c.SelectedItem = "simple" Then
            g_lineArrowStyle = 0
        ElseIf arrowstyle_c.SelectedItem = "standard" Then
            g_lineArrowStyle = 1
        ElseIf arrowstyle_c.SelectedItem = "barbed" Then
            g_lineArrowStyle = 2
        End If
    End Sub
    Private Sub flowwidth_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flowwidth_c.SelectedIndexChanged
        g_lineWidth = flowwidth_c.SelectedItem
    End Sub
#End Region 'Flow Properties

#Region "Display Threshold"
    ''' <summary>
    ''' The threshold handlers do not test Checked, so they also run when their button is cleared,
    ''' and each writes its own type number. RadioButton12 is the only radio handler here that
    ''' returns early when cleared.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        g_flowThresholdType = 0
        TextBox4.Enabled = True
        TextBox2.Enabled = False
    End Sub
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        g_flowThresholdType = 1
        TextBox4.Enabled = False
        TextBox2.Enabled = False
    End Sub
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        g_flowThresholdType = 2
        TextBox4.Enabled = False
        TextBox2.Enabled = False
    End Sub
    ''' <summary>
    ''' Thin-line threshold type is 0 for RadioButton5 and 1 for RadioButton6; TextBox3 holds its
    ''' percent and is not disabled by either.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        g_flowThinLineThresholdType = 0
    End Sub
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        g_flowThinLineThresholdType = 1
    End Sub
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        ' Non-numeric text such as an empty box or a lone "-" is ignored, so the global keeps the
        ' last numeric value typed. Example: typing "12" then "12a" leaves 12.
        If IsNumeric(TextBox4.Text) Then
            g_flowThresholdPercent = TextBox4.Text
        End If
    End Sub
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        If IsNumeric(TextBox3.Text) Then
            g_flowThinLineThresholdPercent = TextBox3.Text
        End If

    End Sub
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        If IsNumeric(TextBox5.Text) Then
            ' CInt rounds halves to the nearest even number, so "2.5" stores 2 and "3.5" stores 4.
            g_lineMaxWidth = CInt(TextBox5.Text)
        End If
    End Sub
#End Region 'Display Threshold

#Region "Flow Width"
    ''' <summary>
    ''' Width type 0 uses the fixed width from flowwidth_c and type 1 uses TextBox5's value, so only
    ''' one of the two inputs is enabled at a time.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        g_lineWidthType = 0
        TextBox5.Enabled = False
        flowwidth_c.Enabled = True
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        g_lineWidthType = 1
        TextBox5.Enabled = True
        flowwidth_c.Enabled = False
    End Sub
    ''' <summary>
    ''' Fill type 1 takes its colors from the ComboBox2 gradient and type 0 from the single color on
    ''' Button6; each handler enables only the matching control.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        g_lineFillType = 1
        ComboBox2.Enabled = True
        Button6.Enabled = False
    End Sub
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        g_lineFillType = 0
        ComboBox2.Enabled = False
        Button6.Enabled = True
    End Sub
#End Region 'Flow Width

#Region "Flow Color"
    ''' <summary>
    ''' Both branches swap the two swatches, because every toggle reverses the gradient ends; only
    ''' the flag and the caption differ. Example: unreversed Red shows Panel12 red and Panel11 pale;
    ''' checking swaps them, and unchecking swaps them back.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim thisColor As Color
        If CheckBox1.Checked Then
            g_lineGradientColorReversed = True
            thisColor = Panel11.BackColor
            Panel11.BackColor = Panel12.BackColor
            Panel12.BackColor = thisColor
            Label33.Text = "Smaller flows rendered darker, larger flows rendered lighter color"
        Else
            g_lineGradientColorReversed = False
            thisColor = Panel11.BackColor
            Panel11.BackColor = Panel12.BackColor
            Panel12.BackColor = thisColor
            Label33.Text = "Larger flows rendered darker, smaller flows rendered lighter color"
        End If
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Any item other than "Large Flows On Top" stores 1.
        If ComboBox1.SelectedItem = "Large Flows On Top" Then
            g_flowSort = 0
        Else
            g_flowSort = 1
        End If
    End Sub
    ''' <summary>
    ''' Repaints both swatches from scratch each time and then reapplies the reverse swap, so the
    ''' result does not depend on which way round the panels were before.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        g_lineGradientColor = ComboBox2.SelectedItem
        ' Panel12 shows the dark end and Panel11 the light end; with Reversed checked the two are
        ' swapped, as CheckBox1 swaps them.
        If g_lineGradientColor = "Red" Then
            Panel12.BackColor = Drawing.Color.Red
            Panel11.BackColor = Drawing.Color.FromArgb(255, 230, 230)
        ElseIf g_lineGradientColor = "Blue" Then
            Panel12.BackColor = Drawing.Color.Blue
            Panel11.BackColor = Drawing.Color.FromArgb(230, 230, 255)
        ElseIf g_lineGradientColor = "Green" Then
            Panel12.BackColor = Drawing.Color.Green
            Panel11.BackColor = Drawing.Color.FromArgb(230, 255, 230)
        ElseIf g_lineGradientColor = "Gray" Then
            Panel12.BackColor = Drawing.Color.FromArgb(30, 30, 30)
            Panel11.BackColor = Drawing.Color.FromArgb(230, 230, 230)
        End If
        If g_lineGradientColorReversed Then
            Dim thisColor As Color = Panel11.BackColor
            Panel11.BackColor = Panel12.BackColor
            Panel12.BackColor = thisColor
        End If
    End Sub
#End Region 'Flow Color

#Region "Flow Line Stroke"
    ''' <summary>
    ''' With stroke off, both its width list and its color button are disabled; RadioButton10 turns
    ''' them back on.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        g_lineStrokeType = 0
        ComboBox3.Enabled = False
        Button5.Enabled = False
    End Sub
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        g_lineStrokeType = 1
        ComboBox3.Enabled = True
        Button5.Enabled = True
    End Sub
#End Region 'Flow Line Stroke

#Region "Background & Title"
    ''' <summary>
    ''' An unset background opens the dialog on White. As with the other color buttons, Cancel
    ''' stores whatever the dialog opened with, so a first Cancel saves White.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If g_mapBackgroundColor.IsEmpty Then
            Panel7.BackColor = Color.White
        Else
            Panel7.BackColor = g_mapBackgroundColor
        End If
        ColorDialog1.Color = Panel7.BackColor
        ColorDialog1.ShowDialog(Me)
        Panel7.BackColor = ColorDialog1.Color
        g_mapBackgroundColor = ColorDialog1.Color
    End Sub

    ''' <summary>
    ''' FontDialog1 is shared with the title font button, so each call loads its own font and color
    ''' first, and ShowColor makes the dialog offer a color. The dialog result is not checked, so
    ''' Cancel writes back the font and color it opened with.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        FontDialog1.Font = g_defaultFont
        FontDialog1.Color = g_defaultFontColor
        FontDialog1.ShowColor = True
        FontDialog1.ShowDialog()
        g_defaultFont = FontDialog1.Font
        g_defaultFontColor = FontDialog1.Color
        defaultFontLabel.Font = g_defaultFont
        defaultFontLabel.ForeColor = g_defaultFontColor
    End Sub
    ''' <summary>
    ''' The title text box is enabled only while the title is shown; its text stays in g_mapTitle
    ''' either way.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then
            g_showMapTitle = True
            mapTitleTextBox.Enabled = True
        Else
            g_showMapTitle = False
            mapTitleTextBox.Enabled = False
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            g_showMapStats = True
        Else
            g_showMapStats = False
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked Then
            g_mapTitleUseDefaultFont = True
        Else
            g_mapTitleUseDefaultFont = False
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Button9_Click, applied to the map title font and its label.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        FontDialog1.Font = g_titleFont
        FontDialog1.Color = g_titleFontColor
        FontDialog1.ShowColor = True
        FontDialog1.ShowDialog()
        g_titleFont = FontDialog1.Font
        g_titleFontColor = FontDialog1.Color
        titleFontLabel.Font = g_titleFont
        titleFontLabel.ForeColor = g_titleFontColor
    End Sub

    ''' <summary>
    ''' Location names are stored as their item text, which is what Load matches to reselect them.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        g_mapStatisticsLocation = ComboBox4.SelectedItem
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        g_mapTitleLocation = ComboBox6.SelectedItem
    End Sub

    ''' <summary>
    ''' Every keystroke updates g_mapTitle, including an empty box.
    ''' </summary>
    Private Sub mapTitleTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mapTitleTextBox.TextChanged
        g_mapTitle = mapTitleTextBox.Text
    End Sub

#End Region 'Window title etc

#Region "Expected Max flow"
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If IsNumeric(TextBox1.Text) Then
            g_expectedMaxFlow = TextBox1.Text
        End If
    End Sub

    ''' <summary>
    ''' TextBox1 is usable only while the expected maximum flow is switched on; its last value is
    ''' kept when switched off.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked Then
            g_useExpectedMaxFlow = True
            TextBox1.Enabled = True
        Else
            g_useExpectedMaxFlow = False
            TextBox1.Enabled = False
        End If
    End Sub
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        g_lineStrokeWidth = ComboBox3.SelectedItem
    End Sub

#End Region 'Expected max flow methods

#Region "Calculate All or Selected Locations"
    ''' <summary>
    ''' In selected-locations mode, the flow direction list is locked and arrow styles are enabled.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        flowtype_c.Enabled = False
        g_flowSel = True
        arrowstyle_c.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs only when the button is checked: cleared because RadioButton13 was picked, it leaves
    ''' the places or grid selection for the selected location flow.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        ' This button is cleared whenever RadioButton13 is picked, and returning early stops that
        ' from undoing the selected-locations settings.
        If RadioButton12.Checked = False Then Exit Sub
        g_flowSel = False
        arrowstyle_c.Enabled = False
        flowtype_c.Enabled = True
        ' The selection lives in the places list when place names are in use and in the matrix
        ' grid otherwise; either way it is emptied, so no stale selection is left behind.
        If g_usePlaceNames Then
            g_placesForm.ListBox1.ClearSelected()
            g_useSelectionSet = False
        Else
            g_matrixForm.clearGridSelection(-1, False)
            g_useSelectionSet = False
        End If
    End Sub
#End Region 'Calculate All or selected

#Region "Gain / threshold by value"
    ''' <summary>
    ''' Type 3 reads its threshold from TextBox2 instead of the percent in TextBox4, so only
    ''' TextBox2 is enabled.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        g_flowThresholdType = 3
        TextBox4.Enabled = False
        TextBox2.Enabled = True
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        ' As with the other numeric boxes, text that is not numeric leaves the previous value in
        ' place.
        If IsNumeric(TextBox2.Text) = True Then
            g_flowThresholdFlow = TextBox2.Text
        End If
    End Sub
#End Region

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        ' Transparency is stored as typed once it is numeric; no range is applied here, so values
        ' such as -5 or 500 pass through.
        If IsNumeric(TextBox6.Text) Then
            g_flowTransparency = TextBox6.Text
        End If
    End Sub
End Class
