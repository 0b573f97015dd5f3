Imports System.io
Public Class Form2
  Inherits System.Windows.Forms.Form

  Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    With Grid1
      'initializes grid 
      .Redim(1, 3)
      .Item(0, 0) = New SourceGrid.Cell("Point")
      .Item(0, 1) = New SourceGrid.Cell("X")
      .Item(0, 2) = New SourceGrid.Cell("Y")

      .Item(0, 0).BackColor = Color.LightSteelBlue
      .Item(0, 1).BackColor = Color.LightSteelBlue
      .Item(0, 2).BackColor = Color.LightSteelBlue
      .AutoSizeAll()
    End With
  End Sub

  Private Sub Form2_Closing(ByVal sender As Object, _
     ByVal e As System.ComponentModel.CancelEventArgs) _
      Handles MyBase.Closing
    ' Cancel and hide instead of closing, so the same form and its grid rows stay alive for the
    ' next show.
    e.Cancel = True
    g_pointForm.Hide()
  End Sub

  Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

    Dim strItem As String          'single line in file

    Dim fs As FileStream
    'file object
    Dim sr As StreamReader                  'file i/o

    Dim intCount As Integer                      'counter in loading data points
    Dim intSeparator As Integer                  'position of the X/Y separator, from 1
    Dim singleX, singleY As Single                'X,Y values of point (stored in file)

    If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

      'opens file for reading
      fs = New FileStream(OpenFileDialog1.FileName, FileMode.OpenOrCreate, FileAccess.Read, FileShare.Read)
      sr = New StreamReader(fs)

      intCount = 1
      ' Drops any points loaded before and leaves one element ready for the first point.
      ReDim g_dataPoints(0)

      While sr.Peek > -1
        'grabs and cleans a string of data from file.
        strItem = sr.ReadLine()
        strItem = strItem.Trim       '(removes leading and trailing spaces)

        'mark off end of string section
        intSeparator = strItem.IndexOfAny(valueSeparators) + 1

        ' Blank and single-character lines, and lines of one value, are skipped and do not use
        ' up a point number.
        If Len(strItem) > 1 And intSeparator > 1 Then

          'Put data values from strItem to shape points() array
          singleX = CSng(strItem.Substring(0, intSeparator - 1))
          ' intSeparator counts from 1, so for "1.5 2.0" intSeparator is 4, X is "1.5" and Y is
          ' "2.0".
          singleY = CSng(strItem.Substring(intSeparator))


          ' Row 0 is the header, so point n sits in row n and the grid has one more row than
          ' points.
          Grid1.Redim(intCount + 1, 3)
          Grid1.Item(intCount, 0) = New SourceGrid.Cell(intCount)
          Grid1.Item(intCount, 1) = New SourceGrid.Cell(singleX)
          Grid1.Item(intCount, 2) = New SourceGrid.Cell(singleY)

          Grid1.Item(intCount, 1).CellEditor = New SourceGrid.CellEditor.TextBoxEditor
          Grid1.Item(intCount, 2).CellEditor = New SourceGrid.CellEditor.TextBoxEditor

          g_dataPoints(intCount - 1).X = singleX
          g_dataPoints(intCount - 1).Y = singleY

          ' Grow by one after each point, so the array always ends with one unfilled element; 3
          ' points give UBound 3.
          ReDim Preserve g_dataPoints(UBound(g_dataPoints) + 1)
          intCount = intCount + 1
        End If
      End While

      Grid1.AutoSizeAll()
      sr.Close()
      fs.Close()
    End If

  End Sub

  Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

    Dim bolGood As Boolean    'check if sub succeeded

    ' instantiates save dialog box
    If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

      bolGood = savePoints(SaveFileDialog1.FileName)

    End If

  End Sub

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    'adds new row & inits cells
    Dim intRow As Integer
    ' With the header in row 0, the current row count is the index and point number of the new
    ' row.
    intRow = Grid1.Rows


    Grid1.Redim(intRow + 1, 3)
    Grid1.Item(intRow, 0) = New SourceGrid.Cell(intRow)
    Grid1.Item(intRow, 1) = New SourceGrid.Cell("")
    Grid1.Item(intRow, 2) = New SourceGrid.Cell("")

    Grid1.Item(intRow, 1).CellEditor = New SourceGrid.CellEditor.TextBoxEditor
    Grid1.Item(intRow, 2).CellEditor = New SourceGrid.CellEditor.TextBoxEditor


  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    MsgBox("not working yet")

  End Sub
End Class
