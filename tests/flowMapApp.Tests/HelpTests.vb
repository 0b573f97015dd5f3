''' <summary>
''' Opens the About box from the main window's menu and checks that its label carries the program
''' name and the assembly version.
''' </summary>
Public Class HelpTests
    <Fact>
    Public Sub AboutShowsTheProgramNameAndVersion()
        Dim f1 As Form1 = StartProgram()
        f1.MenuItem11.PerformClick()
        Dim aboutBox As about = f1.MdiChildren.OfType(Of about).Single()
        Assert.Contains("Flow Mapper", aboutBox.Label1.Text)
        Assert.Contains(GetType(Form1).Assembly.GetName().Version.ToString(), aboutBox.Label1.Text)
        f1.Dispose()
    End Sub
End Class
