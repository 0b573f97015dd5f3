''' <summary>
''' Shows the map file at thisSource in the embedded browser and exports it. thisSource must be set
''' before the first timer tick.
''' </summary>
Public Class MapForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Win32 GDI block copy between device contexts, used to copy the form's on-screen pixels into
    ''' a bitmap.
    ''' </summary>
    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Int32) As Boolean

    Public thisMapNum As Integer
    Public firstTime As Boolean = True
    Public thisSource As String


    ''' <summary>
    ''' Picks the format from the last three characters of the file name, four for "html". Only
    ''' all-lowercase or all-uppercase extensions match, so a name like "map.Png" ends at the
    ''' not-saved message.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        SendKeys.Send("^")

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim fileSaveName As String = SaveFileDialog1.FileName

            If Microsoft.VisualBasic.Right(fileSaveName, 3) = "png" Or Microsoft.VisualBasic.Right(fileSaveName, 3) = "PNG" Then
                Dim g As Graphics = Me.CreateGraphics()
                Dim hdc1, hdc2 As IntPtr
                ' Repaints the form first so the capture gets the current screen contents.
                Me.Refresh()
                ' The bitmap leaves out the toolbar and status bar. With the designer sizes, 847 -
                ' 25 - 22 gives 720 x 800.
                Dim myImage As New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height - ToolBar1.Height - StatusBar1.Height, g)
                Threading.Thread.Sleep(1000) 'wait for 1 second
                Dim g1 As Graphics = Graphics.FromImage(myImage)
                ' The source y starts at ToolBar1.Height, so bitmap row 0 is the first row under
                ' the toolbar. &HCC0020 is SRCCOPY, a straight pixel copy.
                hdc1 = g.GetHdc
                hdc2 = g1.GetHdc
                'playing around with the speed of capture
                BitBlt(hdc2, 0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height - ToolBar1.Height - StatusBar1.Height, hdc1 _
                        , 0, ToolBar1.Height, &HCC0020)

                ' Both device contexts must be released before the bitmap is saved or either
                ' Graphics is used again.
                g.ReleaseHdc(hdc1)
                g1.ReleaseHdc(hdc2)
                '([out] HDC hdcDest,      // handle to destination device context
                '[in] int nXDest,       // x-coord of destination upper-left corner
                '[in] int nYDest,       // y-coord of destination upper-left corner
                '[in] int nWidth,       // width of destination rectangle
                '[in] int nHeight,      // height of destination rectangle
                '[in] HDC hdcSrc,       // handle to source device context
                '[in] int nXSrc,        // x-coordinate of source upper-left corner
                '[in] int nYSrc,        // y-coordinate of source upper-left corner
                '[in] DWORD dwRop);
                myImage.Save(fileSaveName, System.Drawing.Imaging.ImageFormat.Png)
                g1.Dispose()
                g.Dispose()
                myImage.Dispose()

                otherstatus.Text = "Exported to: " + fileSaveName

            ElseIf Microsoft.VisualBasic.Right(fileSaveName, 3) = "bmp" Or Microsoft.VisualBasic.Right(fileSaveName, 3) = "BMP" Then

                ' This is the same capture as the PNG branch; only the saved format differs.
                Dim g As Graphics = Me.CreateGraphics()
                Dim hdc1, hdc2 As IntPtr
                Me.Refresh()
                Dim myImage As New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height - ToolBar1.Height - StatusBar1.Height, g)
                Threading.Thread.Sleep(1000) 'wait for 1 second
                Dim g1 As Graphics = Graphics.FromImage(myImage)
                hdc1 = g.GetHdc
                hdc2 = g1.GetHdc
                'playing around with the speed of capture
                BitBlt(hdc2, 0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height - ToolBar1.Height - StatusBar1.Height, hdc1 _
                        , 0, ToolBar1.Height, &HCC0020)

                g.ReleaseHdc(hdc1)
                g1.ReleaseHdc(hdc2)
                '([out] HDC hdcDest,      // handle to destination device context
                '[in] int nXDest,       // x-coord of destination upper-left corner
                '[in] int nYDest,       // y-coord of destination upper-left corner
                '[in] int nWidth,       // width of destination rectangle
                '[in] int nHeight,      // height of destination rectangle
                '[in] HDC hdcSrc,       // handle to source device context
                '[in] int nXSrc,        // x-coordinate of source upper-left corner
                '[in] int nYSrc,        // y-coordinate of source upper-left corner
                '[in] DWORD dwRop);
                myImage.Save(fileSaveName, System.Drawing.Imaging.ImageFormat.Bmp)
                g1.Dispose()
                g.Dispose()
                myImage.Dispose()
                otherstatus.Text = "Exported to: " + fileSaveName


            ElseIf Microsoft.VisualBasic.Right(fileSaveName, 3) = "tif" Or Microsoft.VisualBasic.Right(fileSaveName, 3) = "TIF" Then


                ' This is the same capture as the PNG branch; only the saved format differs.
                Dim g As Graphics = Me.CreateGraphics()
                Dim hdc1, hdc2 As IntPtr
                Me.Refresh()
                Dim myImage As New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height - ToolBar1.Height - StatusBar1.Height, g)
                Threading.Thread.Sleep(1000) 'wait for 1 second
                Dim g1 As Graphics = Graphics.FromImage(myImage)
                hdc1 = g.GetHdc
                hdc2 = g1.GetHdc
                'playing around with the speed of capture
                BitBlt(hdc2, 0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height - ToolBar1.Height - StatusBar1.Height, hdc1 _
                        , 0, ToolBar1.Height, &HCC0020)

                g.ReleaseHdc(hdc1)
                g1.ReleaseHdc(hdc2)
                '([out] HDC hdcDest,      // handle to destination device context
                '[in] int nXDest,       // x-coord of destination upper-left corner
                '[in] int nYDest,       // y-coord of destination upper-left corner
                '[in] int nWidth,       // width of destination rectangle
                '[in] int nHeight,      // height of destination rectangle
                '[in] HDC hdcSrc,       // handle to source device context
                '[in] int nXSrc,        // x-coordinate of source upper-left corner
                '[in] int nYSrc,        // y-coordinate of source upper-left corner
                '[in] DWORD dwRop);
                myImage.Save(fileSaveName, System.Drawing.Imaging.ImageFormat.Tiff)
                g1.Dispose()
                g.Dispose()
                myImage.Dispose()
                otherstatus.Text = "Exported to: " + fileSaveName


            ElseIf Microsoft.VisualBasic.Right(fileSaveName, 3) = "htm" Or Microsoft.VisualBasic.Right(fileSaveName, 3) = "HTM" Or Microsoft.VisualBasic.Right(fileSaveName, 4) = "html" Or Microsoft.VisualBasic.Right(fileSaveName, 4) = "HTML" Then
                Dim pos As Integer
                Dim htmltext As String
                Dim svgname As String


                ' pos is 0 when there is no backslash, and then the whole name is kept.
                pos = InStrRev(fileSaveName, "\")
                svgname = Microsoft.VisualBasic.Right(fileSaveName, Len(fileSaveName) - pos)
                htmltext = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.0 Transitional//EN"">"
                htmltext = htmltext & "<HTML>"
                htmltext = htmltext & "<HEAD>"
                htmltext = htmltext & "</head>"
                htmltext = htmltext & "<META http-equiv=Content-Type content=""text/html; charset=unicode"">"
                htmltext = htmltext & "<BODY bgcolor=white>"
                ' The page refers to the SVG by bare file name, so it resolves only while the SVG
                ' sits in the same folder. For "C:\maps\flow.htm", SRC is "flow.svg" and NAME and
                ' ID are "flow".
                htmltext = htmltext & "<p align=center><EMBED SRC=""" & Microsoft.VisualBasic.Left(svgname, InStrRev(svgname, ".")) & "svg"" width=1000 height=1000 NAME=""" & Microsoft.VisualBasic.Left(svgname, InStrRev(svgname, ".") - 1) & """ ID=""" & Microsoft.VisualBasic.Left(svgname, InStrRev(svgname, ".") - 1) & """ type=""image/svg-xml""></p>"

                htmltext = htmltext & "</BODY>"
                htmltext = htmltext & "</HTML>"

                ' FileMode.Create overwrites an existing page of the same name.
                Dim fs As New System.IO.FileStream(fileSaveName, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                Dim sw As New System.IO.StreamWriter(fs)
                sw.WriteLine(htmltext)
                sw.Close()
                fs.Close()
                ' The SVG goes beside the page under the same base name, overwriting any earlier
                ' copy.
                System.IO.File.Copy(thisSource, Microsoft.VisualBasic.Left(fileSaveName, InStrRev(fileSaveName, ".")) & "svg", True)
                otherstatus.Text = "Map Exported as a web page with embedded SVG (HTML & SVG) to: " + fileSaveName


            ElseIf Microsoft.VisualBasic.Right(fileSaveName, 3) = "svg" Or Microsoft.VisualBasic.Right(fileSaveName, 3) = "SVG" Then
                ' Copy the source file to the destination directory, and allow an overwrite.
                ' The export is the file the browser shows, so it outlives the temporary one
                ' deleted on close.
                System.IO.File.Copy(thisSource, fileSaveName, True)
                otherstatus.Text = "Map Exported as vector SVG to: " + fileSaveName

            Else
                MsgBox("Your map was not saved, as the file type was not identifiable!", MsgBoxStyle.Critical)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Once the window has closed (a cancelled close, such as Cancel at the exit prompt, does not
    ''' get here), deletes this map's temporary SVG and drops its entries, keyed by thisMapNum as
    ''' text, from Module1.g_svgFiles and Module1.g_svgFileType.
    ''' </summary>
    Private Sub MapForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' The path is read before Remove because it comes from the entry being removed.
        Dim svgfilename As String = Module1.g_svgFiles(CStr(thisMapNum))
        Module1.g_svgFiles.Remove(CStr(thisMapNum))
        Module1.g_svgFileType.Remove(CStr(thisMapNum))
        ' Delete the file.
        System.IO.File.Delete(svgfilename)

    End Sub

    Private Sub MapForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Start()

    End Sub

    ''' <summary>
    ''' Navigates once, on the first tick, and then stops the timer. firstTime keeps any later tick
    ''' from navigating again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If firstTime Then 'If this is the first time that the timer loop is reached, then change the state of the...

            ' A missing file is reported in the status bar instead of being navigated to.
            If System.IO.File.Exists(thisSource) Then


                webbrowser.Navigate(thisSource)
                flowstatus.Text = "Map Loaded Successfully!"
            Else
                flowstatus.Text = "ERROR: Map was not found at: " + thisSource

            End If
            firstTime = False
            Timer1.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the browser's status text, so the load message is replaced as soon as the browser
    ''' reports progress.
    ''' </summary>
    Private Sub webbrowser_StatusTextChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent) Handles webbrowser.StatusTextChange
        flowstatus.Text = e.text
    End Sub

End Class
