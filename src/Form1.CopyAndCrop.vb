'Copy, paste, crop and screen capture
Partial Public Class Form1

    Private Sub ButtonMenuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuCopy.Click
        ContextMenuStripCopy.Show(ButtonMenuCopy, New Point(0, ButtonMenuCopy.Height))
    End Sub

    Private Sub ButtonMenuCopy_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenuCopy.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ContextMenuStripCopy.Show(ButtonMenuCopy, New Point(0, ButtonMenuCopy.Height))
        End If
    End Sub

    Private Sub ButtonMenuScreenshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuScreenshot.Click
        Try
            frmScreen = New FormScreenvb
            frmScreen.Location = ButtonMenuScreenshot.PointToScreen(New Point(0, ButtonMenuScreenshot.Height))
            frmScreen.Show()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E800"
        End Try
    End Sub

    ''' <summary>
    ''' Copies the part of the page in view in Panel1 to the clipboard.
    ''' </summary>
    Public Sub copyvisible()
        Try
            ratiox = img.Width / PictureBox2.Image.Width
            ratioy = img.Height / PictureBox2.Image.Height
            ' Panel1's client area in PictureBox2's coordinates (display px).
            Dim v As New Rectangle(-PictureBox2.Left, -PictureBox2.Top, Panel1.ClientSize.Width, Panel1.ClientSize.Height)
            v.Intersect(New Rectangle(0, 0, PictureBox2.Image.Width, PictureBox2.Image.Height))
            Dim bm As Bitmap = cropimage(New Rectangle(CInt(v.X * ratiox), CInt(v.Y * ratioy), CInt(v.Width * ratiox), CInt(v.Height * ratioy)))
            If bm Is Nothing Then Exit Sub
            copytoclipboard(bm)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E801"
        End Try
    End Sub

    ''' <summary>
    ''' Copies the whole page to the clipboard; the caller has run savefinalizepage, so img holds
    ''' the markups.
    ''' </summary>
    Public Sub copywholeimage()
        Try
            copytoclipboard(img)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E802"
        End Try
    End Sub

    ''' <summary>
    ''' Puts a picture on the clipboard and remembers its width and resolution, which the paste
    ''' offers again when the clipboard still holds it.
    ''' </summary>
    Private Sub copytoclipboard(ByVal bm As Image)
        widthlastcopy = bm.Width
        resolutionlastcopy = CInt(bm.HorizontalResolution)
        Try
            Clipboard.SetImage(bm)
        Catch ex As Exception
            'Mono's X11 clipboard may refuse images
            Beep()
            ToolStripStatusLabelError.Text = "E803"
        End Try
    End Sub

    ''' <summary>
    ''' Opens the clipboard's image as the current image at resolutionlastcopy dpi.
    ''' </summary>
    Public Sub PastefromClipboard()
        Try
            If Not Clipboard.ContainsImage() Then
                Beep()
                ToolStripStatusLabelError.Text = "E804"
                Exit Sub
            End If
            pasteimage(New Bitmap(Clipboard.GetImage()))
        Catch ex As Exception
            'Mono cannot read an image that another program put on the X clipboard
            Beep()
            ToolStripStatusLabelError.Text = "E805"
        End Try
    End Sub

    ''' <summary>
    ''' Opens a pasted bitmap as the current image, outside the recent files, as the screen
    ''' capture does.
    ''' </summary>
    Public Sub pasteimage(ByVal bm As Bitmap)
        Try
            bm.SetResolution(resolutionlastcopy, resolutionlastcopy)
            Dim newfilename As String = Path.Combine(tempfolder, "paste.png")
            Using fs As New FileStream(newfilename, FileMode.Create)
                bm.Save(fs, ImageFormat.Png)
            End Using
            bm.Dispose()
            sourcefile = newfilename
            excluderecentfiles = True
            openfile2()
            'libgdiplus writes no resolution into the file
            If currentfile = newfilename Then img.SetResolution(resolutionlastcopy, resolutionlastcopy)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E806"
        End Try
    End Sub

    ''' <summary>
    ''' The rubber band of a "crop" ended: r in image px, in any direction.
    ''' </summary>
    Public Sub cropselection(ByVal r As Rectangle)
        Try
            Dim bm As Bitmap = cropimage(r)
            ' A click without a drag keeps the crop mode for another try.
            If bm Is Nothing Then Exit Sub
            operationtype = ""
            PictureBox2.Cursor = Cursors.Default
            PictureBox2.Refresh()
            askcrop(bm)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E807"
        End Try
    End Sub

    ''' <summary>
    ''' Copies the pixels of img inside freehandpath2 (image px), white outside, into a bitmap of
    ''' its bounds and hands it on like a rectangle crop.
    ''' </summary>
    Public Sub clip_freehand()
        Try
            operationtype = ""
            PictureBox2.Cursor = Cursors.Default
            PictureBox2.Refresh()
            Dim bm As Bitmap = clipimage(freehandpath2)
            If bm Is Nothing Then Exit Sub
            askcrop(bm)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E808"
        End Try
    End Sub

    ''' <summary>
    ''' The pixels of img inside the path, white outside, in a bitmap of the path's bounds;
    ''' Nothing when the path encloses no pixel of the image.
    ''' </summary>
    Public Function clipimage(ByVal p As GraphicsPath) As Bitmap
        Dim r As Rectangle = Rectangle.Round(p.GetBounds())
        r.Intersect(New Rectangle(0, 0, img.Width, img.Height))
        If r.Width < 1 Or r.Height < 1 Then Return Nothing
        Dim bm As New Bitmap(r.Width, r.Height, PixelFormat.Format24bppRgb)
        bm.SetResolution(img.HorizontalResolution, img.VerticalResolution)
        Using g As Graphics = Graphics.FromImage(bm)
            g.Clear(Color.White)
            g.TranslateTransform(-r.X, -r.Y)
            g.SetClip(p)
            g.DrawImage(img, r, r, GraphicsUnit.Pixel)
        End Using
        Return bm
    End Function

    ''' <summary>
    ''' The pixels of img in r (image px; a rectangle dragged backwards is turned round, parts
    ''' outside the image are dropped); Nothing when nothing is left.
    ''' </summary>
    Public Function cropimage(ByVal r As Rectangle) As Bitmap
        r = Rectangle.FromLTRB(Math.Min(r.Left, r.Right), Math.Min(r.Top, r.Bottom), Math.Max(r.Left, r.Right), Math.Max(r.Top, r.Bottom))
        r.Intersect(New Rectangle(0, 0, img.Width, img.Height))
        If r.Width < 1 Or r.Height < 1 Then Return Nothing
        Dim bm As New Bitmap(r.Width, r.Height, PixelFormat.Format24bppRgb)
        bm.SetResolution(img.HorizontalResolution, img.VerticalResolution)
        Using g As Graphics = Graphics.FromImage(bm)
            g.DrawImage(img, New Rectangle(0, 0, r.Width, r.Height), r, GraphicsUnit.Pixel)
        End Using
        Return bm
    End Function

    ''' <summary>
    ''' FormCrop asks where the cropped bitmap goes.
    ''' </summary>
    Private Sub askcrop(ByVal bm As Bitmap)
        frmCrop = New FormCrop
        frmCrop.Left = Math.Max(0, Math.Min(Cursor.Position.X, screenwidth - frmCrop.Width))
        frmCrop.Top = Math.Max(0, Math.Min(Cursor.Position.Y, screenheight - frmCrop.Height))
        frmCrop.ShowDialog()
        croptarget(bm, CStr(frmCrop.Tag))
    End Sub

    ''' <summary>
    ''' FormCrop's choice: "clipboard", "file" (asks the file name) or "" (cancelled).
    ''' </summary>
    Private Sub croptarget(ByVal bm As Bitmap, ByVal choice As String)
        If choice = "file" Then
            SaveFileDialog1.Filter = "PNG|*.png|TIFF|*.tif|JPEG|*.jpg|BMP|*.bmp|GIF|*.gif"
            SaveFileDialog1.FileName = ""
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            choice = SaveFileDialog1.FileName
        End If
        sendcrop(bm, choice)
    End Sub

    ''' <summary>
    ''' Puts a cropped bitmap on the clipboard (target "clipboard") or in the file named by
    ''' target, centred on a blank sheet of the page's size when centeredcrop; "" does nothing.
    ''' </summary>
    Public Sub sendcrop(ByVal bm As Bitmap, ByVal target As String)
        Try
            If target = "" Then Exit Sub
            If centeredcrop Then
                Dim sheet As New Bitmap(Math.Max(img.Width, bm.Width), Math.Max(img.Height, bm.Height), PixelFormat.Format24bppRgb)
                sheet.SetResolution(bm.HorizontalResolution, bm.VerticalResolution)
                Using g As Graphics = Graphics.FromImage(sheet)
                    g.Clear(Color.White)
                    g.DrawImage(bm, New Rectangle((sheet.Width - bm.Width) \ 2, (sheet.Height - bm.Height) \ 2, bm.Width, bm.Height), New Rectangle(0, 0, bm.Width, bm.Height), GraphicsUnit.Pixel)
                End Using
                bm = sheet
            End If
            If target = "clipboard" Then
                copytoclipboard(bm)
                Exit Sub
            End If
            'PNG and TIFF through the program's own writers, which keep the crop's resolution
            Dim fmt As ImageFormat = ImageFormat.Png
            Select Case Path.GetExtension(target).ToLower
                Case ".png"
                    savepng(bm, target)
                    Exit Sub
                Case ".tif", ".tiff"
                    writetiff(target, New List(Of Bitmap) From {bm})
                    Exit Sub
                Case ".jpg", ".jpeg" : fmt = ImageFormat.Jpeg
                Case ".bmp" : fmt = ImageFormat.Bmp
                Case ".gif" : fmt = ImageFormat.Gif
            End Select
            Using fs As New FileStream(target, FileMode.Create)
                bm.Save(fs, fmt)
            End Using
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E809"
        End Try
    End Sub

    ''' <summary>
    ''' The image px under the crop frame frminvisible: (frame screen position - PictureBox2's
    ''' screen origin) x ratiox/ratioy.
    ''' </summary>
    Public Function framerectangle() As Rectangle
        ratiox = img.Width / PictureBox2.Image.Width
        ratioy = img.Height / PictureBox2.Image.Height
        Dim o As Point = PictureBox2.PointToScreen(New Point(0, 0))
        Return New Rectangle(CInt((frminvisible.Left - o.X) * ratiox), CInt((frminvisible.Top - o.Y) * ratioy), CInt(frminvisible.Width * ratiox), CInt(frminvisible.Height * ratioy))
    End Function

    ''' <summary>
    ''' FormCrop's OK for the crop frame: crops what lies under the frame at the resolution of its
    ''' spec (Tag "w:h:res"), closes the frame and sends the piece where FormCrop's choice says.
    ''' </summary>
    Public Sub cropframe(ByVal choice As String)
        Try
            Dim bm As Bitmap = cropimage(framerectangle())
            Dim res As Integer = CInt(Val(CStr(frminvisible.Tag).Split(":"c)(2)))
            frminvisible.Close()
            If bm Is Nothing Then
                Beep()
                ToolStripStatusLabelError.Text = "E810"
                Exit Sub
            End If
            If res > 0 Then bm.SetResolution(res, res * img.VerticalResolution / img.HorizontalResolution)
            croptarget(bm, choice)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E811"
        End Try
    End Sub

End Class
