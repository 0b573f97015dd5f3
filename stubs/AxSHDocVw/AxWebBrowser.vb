' Plain stand-in for AxSHDocVw.AxWebBrowser, the Windows Forms wrapper of the Windows web browser
' ActiveX control. That control is a renderer and is not rebuilt here: this one draws nothing of a
' page. Navigate only reports, through StatusTextChange, what it opened.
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

    Public Sub Navigate(ByVal URL As String)
        RaiseEvent StatusTextChange(Me, New DWebBrowserEvents2_StatusTextChangeEvent("Opened " & URL))
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
