''' <summary>
''' Checks that the main window is an MDI container holding the start page, visible and maximized,
''' with five toolbar buttons.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowHoldsTheStartPageMaximized()
        Dim f1 As Form1 = StartProgram()
        Assert.True(f1.IsMdiContainer)
        Assert.Contains(g_startupForm, f1.MdiChildren)
        Assert.True(g_startupForm.Visible)
        Assert.Equal(FormWindowState.Maximized, g_startupForm.WindowState)
        Assert.Equal(5, f1.ToolBar1.Buttons.Count)
        f1.Dispose()
    End Sub
End Class
