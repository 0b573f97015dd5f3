Module MainModule

    <STAThread()> _
    Sub main(ByVal args() As String)
        setGlobalDefaults()

        Dim f1 As New Form1()
        ' Only "open <path>" as the first two arguments opens a project first.
        If args.Length > 1 Then

            If args(0) = "open" Then
                MsgBox("Open: " + args(1))
                openProject(args(1), f1)

            End If


        End If


        f1.ShowDialog()

    End Sub
End Module
