' Plain stand-in for AxSHDocVw.AxWebBrowser, the Windows Forms wrapper of the Windows web browser
' ActiveX control. That control is a renderer and is not rebuilt here: this one shows only the SVG
' files that the map window hands it, drawn by the Svg package and scaled to fit its area, and
' reports through StatusTextChange what it opened.
Imports System.ComponentModel

Public Class DWebBrowserEvents2_StatusTextChangeEvent
    Public text As String

    Public Sub New(ByVal text As String)
        Me.text = text
    End Sub
End Class

Public Delegate Sub DWebBrowserEvents2_StatusTextChangeEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_StatusTextChangeEvent)

Public Class AxWebBrowser
    Inherits Control
    Implements ISupportInitialize

    Public Event StatusTextChange As DWebBrowserEvents2_StatusTextChangeEventHandler

    ''' <summary>The saved state of the ActiveX control; kept, never read.</summary>
    Public Property OcxState As AxHost.State

    ''' <summary>The page shown: the SVG document last navigated to.</summary>
    Private page As Svg.SvgDocument

    Public Sub New()
        ' The page is drawn anew to the new size.
        ResizeRedraw = True
    End Sub

    Public Sub Navigate(ByVal URL As String)
        page = Svg.SvgDocument.Open(URL)
        Invalidate()
        RaiseEvent StatusTextChange(Me, New DWebBrowserEvents2_StatusTextChangeEvent("Opened " & URL))
    End Sub

    ''' <summary>
    ''' Repaints at once, as the browser's own window does, so that a capture of the screen right
    ''' after a Refresh of the map window finds the page and not what lay over it.
    ''' </summary>
    Protected Overrides Sub OnInvalidated(ByVal e As InvalidateEventArgs)
        MyBase.OnInvalidated(e)
        Update()
    End Sub

    ''' <summary>Draws the page as large as fits the control, keeping its proportions.</summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If page Is Nothing Then Return
        Dim scale As Single = Math.Min(ClientSize.Width / page.Width.Value, ClientSize.Height / page.Height.Value)
        Using picture As Bitmap = page.Draw(CInt(Math.Max(1, page.Width.Value * scale)), CInt(Math.Max(1, page.Height.Value * scale)))
            ' A page with no size of its own (width and height in percent) draws nothing.
            If picture IsNot Nothing Then e.Graphics.DrawImage(picture, 0, 0)
        End Using
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
