Module MainModule

    <STAThread()> _
    Sub main(ByVal args() As String)
        setGlobalDefaults()

        Dim f1 As New Form1()
        ' Only "open <path>" as the first two arguments opens a project first.
        If args.Length > 1 Then

            If args(0) = "open" Then
                MsgBox("Open: " + args(1))
                ' An MDI child loads only once its parent shows, and the Locations window's Load
                ' resets its grid: the project opens as the main window loads, before it is drawn.
                AddHandler f1.Load, Sub() openProject(args(1), f1)

            End If


        End If


        f1.ShowDialog()

    End Sub
End Module
