' Helpers for the flowMapApp tests: the program started as MainModule starts it, data files,
' the toolbar, and answers to the message boxes and file dialogs that the program opens.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestSupport
    ''' <summary>Fresh settings and a shown main window, as MainModule.main starts the program.</summary>
    Function StartProgram() As Form1
        setGlobalDefaults()
        g_showStartUp = True
        g_dataPoints = Nothing
        g_dataMatrix = Nothing
        g_mapMinX = Single.MaxValue : g_mapMaxX = Single.MinValue
        g_mapMinY = Single.MaxValue : g_mapMaxY = Single.MinValue
        Dim f1 As New Form1()
        f1.Show()
        Application.DoEvents()
        Return f1
    End Function

    ''' <summary>Writes a data file into a new folder of its own and returns its path.</summary>
    Function DataFile(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "flowMapTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim fileName As String = Path.Combine(folder, name)
        File.WriteAllLines(fileName, lines)
        Return fileName
    End Function

    Sub ClickToolbarButton(ByVal aToolBar As ToolBar, ByVal index As Integer)
        Dim onButtonClick = GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onButtonClick.Invoke(aToolBar, New Object() {New ToolBarButtonClickEventArgs(aToolBar.Buttons(index))})
    End Sub

    Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(10)
        While Not done() And Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Answers the next modal windows in turn (message boxes, file dialogs): a DialogResult closes
    ''' the window with it, a String is typed into a file dialog as the file name and confirmed.
    ''' Returns the captions of the windows answered.
    ''' </summary>
    Function AnswerModals(ByVal ParamArray answers() As Object) As List(Of String)
        Dim pending As New Queue(Of Object)(answers)
        Dim answered As New List(Of String)
        Dim done As New HashSet(Of Form)
        Dim aTimer As New Timer With {.Interval = 200}
        AddHandler aTimer.Tick, Sub()
                                    ' The newest modal window is the one on top.
                                    Dim aForm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal And f.Visible And Not f.IsMdiChild And Not done.Contains(f))
                                    If aForm Is Nothing Or pending.Count = 0 Then Return
                                    done.Add(aForm)
                                    answered.Add(aForm.Text)
                                    Dim answer As Object = pending.Dequeue()
                                    ' Answered after this tick: closing a window may open the next one.
                                    aForm.BeginInvoke(Sub()
                                                          If TypeOf answer Is String Then
                                                              aForm.Controls.OfType(Of ComboBox).First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = answer
                                                              aForm.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
                                                          Else
                                                              aForm.DialogResult = answer
                                                          End If
                                                      End Sub)
                                    If pending.Count = 0 Then aTimer.Stop()
                                End Sub
        aTimer.Start()
        Return answered
    End Function

    ''' <summary>The SVG of a map window's file.</summary>
    Function MapSvg(ByVal aMap As MapForm) As XmlDocument
        Dim doc As New XmlDocument
        doc.Load(aMap.thisSource)
        Return doc
    End Function

    Function Elements(ByVal doc As XmlDocument, ByVal xpath As String) As List(Of XmlElement)
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("s", "http://www.w3.org/2000/svg")
        Return doc.SelectNodes(xpath, ns).Cast(Of XmlElement).ToList()
    End Function
End Module
