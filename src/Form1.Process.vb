'Image processing: the workers behind FormMarkupOptions and the option panels of FormMarkup
Partial Public Class Form1

    ''' <summary>
    ''' What a click on the image does in operationtype "other": "pick" (colour pick), "flood",
    ''' "redeye" (two clicks bound the eye), or "" (nothing). The "other" panel sets it.
    ''' </summary>
    Public pixeltool As String = ""
    Dim redeyecorner As Point = Point.Empty
    ''' <summary>
    ''' The markups a restore dropped before they were burnt in; Retrieve inserts brings them back.
    ''' </summary>
    Dim insertsdropped As Integer = 0

    Private Sub ButtonMenuProcess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenuProcess.Click

        Try
            If img Is Nothing Then Exit Sub
            Dim p As Point = ButtonMenuProcess.PointToScreen(New Point(0, ButtonMenuProcess.Height))
            frmMarkupOptions.Left = p.X
            frmMarkupOptions.Top = p.Y
            frmMarkupOptions.Show(Me)
            frmMarkupOptions.BringToFront()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E500"
        End Try

    End Sub

    ''' <summary>
    ''' Cancel in ContextMenuStripPixels also ends the colour pick.
    ''' </summary>
    Private Sub CancelPick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        pixeltool = ""
    End Sub

    ''' <summary>
    ''' The 24 bpp bytes of temp (rows of stride bytes, B G R order).
    ''' </summary>
    Private Function readtemp(ByRef stride As Integer) As Byte()
        Dim d As BitmapData = temp.LockBits(New Rectangle(0, 0, temp.Width, temp.Height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
        stride = d.Stride
        Dim b(d.Stride * temp.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(d.Scan0, b, 0, b.Length)
        temp.UnlockBits(d)
        Return b
    End Function

    Private Sub writetemp(ByVal b() As Byte)
        Dim d As BitmapData = temp.LockBits(New Rectangle(0, 0, temp.Width, temp.Height), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
        Runtime.InteropServices.Marshal.Copy(b, 0, d.Scan0, b.Length)
        temp.UnlockBits(d)
    End Sub

    ''' <summary>
    ''' Maps every channel value of temp through the table.
    ''' </summary>
    Private Sub maptemp(ByVal table() As Byte)
        Dim stride As Integer
        Dim b() As Byte = readtemp(stride)
        For i As Integer = 0 To b.Length - 1
            b(i) = table(b(i))
        Next
        writetemp(b)
    End Sub

    ''' <summary>
    ''' Commits temp as the page: savetemppage, Undo, display.
    ''' </summary>
    Private Sub committemp()
        savetemppage()
        ButtonMenuUndo.Enabled = True
        PictureBox2.Refresh()
    End Sub

    ''' <summary>
    ''' Stretches the darkest and lightest channel values of the page to 0 and 255.
    ''' </summary>
    Public Sub runcontrast()

        Try
            create_temp()
            Dim stride As Integer
            Dim b() As Byte = readtemp(stride)
            Dim lo As Integer = 255, hi As Integer = 0
            For y As Integer = 0 To temp.Height - 1
                For i As Integer = y * stride To y * stride + temp.Width * 3 - 1
                    lo = Math.Min(lo, CInt(b(i)))
                    hi = Math.Max(hi, CInt(b(i)))
                Next
            Next
            If hi <= lo Then Exit Sub
            Dim table(255) As Byte
            For v As Integer = 0 To 255
                table(v) = CByte(Math.Max(0, Math.Min(255, (v - lo) * 255 \ (hi - lo))))
            Next
            maptemp(table)
            outputbits = 24
            committemp()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E501"
        End Try

    End Sub

    ''' <summary>
    ''' mode "SHARPEN" or "BLUR": a 3 x 3 convolution of the page; the edge pixels stay.
    ''' </summary>
    Public Sub sharpen_blur(ByVal mode As String)

        Try
            Dim k() As Integer
            If mode = "SHARPEN" Then
                k = {0, -1, 0, -1, 5, -1, 0, -1, 0}
            Else
                k = {1, 1, 1, 1, 1, 1, 1, 1, 1}
            End If
            Dim ksum As Integer = k.Sum()
            create_temp()
            Dim stride As Integer
            Dim b() As Byte = readtemp(stride)
            Dim n() As Byte = CType(b.Clone(), Byte())
            For y As Integer = 1 To temp.Height - 2
                For x As Integer = 3 To (temp.Width - 1) * 3 - 1
                    Dim s As Integer = 0
                    For j As Integer = -1 To 1
                        For i As Integer = -1 To 1
                            s += k((j + 1) * 3 + i + 1) * b((y + j) * stride + x + i * 3)
                        Next
                    Next
                    n(y * stride + x) = CByte(Math.Max(0, Math.Min(255, s \ ksum)))
                Next
            Next
            writetemp(n)
            outputbits = 24
            committemp()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E502"
        End Try

    End Sub

    ''' <summary>
    ''' amount = factor * 100 - 100 from Darken (positive: the page is divided by the factor) or its
    ''' negation from Brighten (negative: the page is multiplied by the factor).
    ''' </summary>
    Public Sub rundarkenbrighten(ByVal amount As Single)

        Try
            Dim f As Single
            If amount >= 0 Then f = 100 / (100 + amount) Else f = (100 - amount) / 100
            create_temp()
            Dim table(255) As Byte
            For v As Integer = 0 To 255
                table(v) = CByte(Math.Min(255, v * f))
            Next
            maptemp(table)
            outputbits = 24
            committemp()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E503"
        End Try

    End Sub

    ''' <summary>
    ''' Turns temp black and white (luminance below 128 is black); the caller commits it.
    ''' </summary>
    Public Sub convert2mono()

        Try
            Dim stride As Integer
            Dim b() As Byte = readtemp(stride)
            For y As Integer = 0 To temp.Height - 1
                For i As Integer = y * stride To y * stride + temp.Width * 3 - 1 Step 3
                    Dim v As Byte = If(0.114 * b(i) + 0.587 * b(i + 1) + 0.299 * b(i + 2) < 128, CByte(0), CByte(255))
                    b(i) = v : b(i + 1) = v : b(i + 2) = v
                Next
            Next
            writetemp(b)
            outputbits = 1
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E504"
        End Try

    End Sub

    ''' <summary>
    ''' Colour negative of the page.
    ''' </summary>
    Public Sub invertpage()

        Try
            create_temp()
            Dim table(255) As Byte
            For v As Integer = 0 To 255
                table(v) = CByte(255 - v)
            Next
            maptemp(table)
            committemp()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E505"
        End Try

    End Sub

    ''' <summary>
    ''' Rotation panel: turns the page itself (Rotate90FlipNone clockwise, Rotate270FlipNone
    ''' counterclockwise, Rotate180FlipNone upside-down). The pixels are moved one by one, since
    ''' libgdiplus' RotateFlip corrupts a bitmap that has been drawn on.
    ''' </summary>
    Public Sub rotatepage(ByVal turn As RotateFlipType)

        Try
            If mCount > 0 Then savemarkup()
            create_temp()
            gt.Dispose()
            gt = Nothing
            Dim stride As Integer
            Dim b() As Byte = readtemp(stride)
            Dim w As Integer = temp.Width, h As Integer = temp.Height
            Dim quarter As Boolean = turn <> RotateFlipType.Rotate180FlipNone
            Dim bmp As New Bitmap(If(quarter, h, w), If(quarter, w, h), PixelFormat.Format24bppRgb)
            If quarter Then
                bmp.SetResolution(temp.VerticalResolution, temp.HorizontalResolution)
            Else
                bmp.SetResolution(temp.HorizontalResolution, temp.VerticalResolution)
            End If
            Dim d As BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
            Dim n(d.Stride * bmp.Height - 1) As Byte
            For y As Integer = 0 To h - 1
                For x As Integer = 0 To w - 1
                    Dim nx, ny As Integer
                    If turn = RotateFlipType.Rotate90FlipNone Then
                        nx = h - 1 - y : ny = x
                    ElseIf turn = RotateFlipType.Rotate270FlipNone Then
                        nx = y : ny = w - 1 - x
                    Else
                        nx = w - 1 - x : ny = h - 1 - y
                    End If
                    Array.Copy(b, y * stride + x * 3, n, ny * d.Stride + nx * 3, 3)
                Next
            Next
            Runtime.InteropServices.Marshal.Copy(n, 0, d.Scan0, n.Length)
            bmp.UnlockBits(d)
            temp.Dispose()
            temp = bmp
            committemp()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E506"
        End Try

    End Sub

    ''' <summary>
    ''' Deskew panel, automatic: ModuleDeskew measures and corrects the skew of the page. Returns
    ''' the angle or deskew_auto's code (1001 too small, 1002 too large, 1003 error).
    ''' </summary>
    Public Function deskewpage() As Double

        Try
            If mCount > 0 Then savemarkup()
            create_temp()
            Dim angle As Double = deskew_auto()
            If angle < 1000 Then committemp()
            Return angle
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E507"
            Return 1003
        End Try

    End Function

    ''' <summary>
    ''' Manual deskew (operationtype "deskew"): the user drew a line along the skew, in image px.
    ''' The page turns about its centre by the line's angle to the nearer of horizontal and
    ''' vertical; the corners left uncovered turn white.
    ''' </summary>
    Public Sub deskewmanual(ByVal p1 As Point, ByVal p2 As Point)

        Try
            Dim dx As Double = p2.X - p1.X, dy As Double = p2.Y - p1.Y
            Dim angle As Double
            If Math.Abs(dx) >= Math.Abs(dy) Then
                If dx < 0 Then dx = -dx : dy = -dy
                angle = Math.Atan2(dy, dx) * 180 / Math.PI
            Else
                If dy < 0 Then dx = -dx : dy = -dy
                angle = -Math.Atan2(dx, dy) * 180 / Math.PI
            End If
            If angle = 0 Then Exit Sub

            If mCount > 0 Then savemarkup()
            create_temp()
            gt.Dispose()
            gt = Nothing
            Dim w As Integer = temp.Width, h As Integer = temp.Height
            Dim bmp As New Bitmap(w, h, PixelFormat.Format24bppRgb)
            bmp.SetResolution(temp.HorizontalResolution, temp.VerticalResolution)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.TranslateTransform(w / 2.0F, h / 2.0F)
                g.RotateTransform(CSng(-angle))
                g.TranslateTransform(-w / 2.0F, -h / 2.0F)
                g.DrawImage(temp, New Rectangle(0, 0, w, h), New Rectangle(0, 0, w, h), GraphicsUnit.Pixel)
            End Using
            temp.Dispose()
            temp = bmp
            If outputbits = 1 Then convert2mono()
            operationtype = ""
            PictureBox2.Cursor = Cursors.Default
            frmMarkup.Hide()
            committemp()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E508"
        End Try

    End Sub

    ''' <summary>
    ''' Resolution panel: sets the horizontal and vertical dpi. With resample the pixels are
    ''' scaled so the page keeps its physical size; without, only the dpi changes.
    ''' </summary>
    Public Sub changeresolution(ByVal resx As Single, ByVal resy As Single, ByVal resample As Boolean)

        Try
            If resx < 1 Or resy < 1 Then Exit Sub
            If mCount > 0 Then savemarkup()
            create_temp()
            If resample Then
                gt.Dispose()
                gt = Nothing
                Dim w As Integer = Math.Max(1, CInt(temp.Width * resx / temp.HorizontalResolution))
                Dim h As Integer = Math.Max(1, CInt(temp.Height * resy / temp.VerticalResolution))
                Dim bmp As New Bitmap(w, h, PixelFormat.Format24bppRgb)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    g.PixelOffsetMode = PixelOffsetMode.HighQuality
                    g.DrawImage(temp, New Rectangle(0, 0, w, h), New Rectangle(0, 0, temp.Width, temp.Height), GraphicsUnit.Pixel)
                End Using
                temp.Dispose()
                temp = bmp
                If outputbits = 1 Then convert2mono()
            End If
            temp.SetResolution(resx, resy)
            committemp()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E509"
        End Try

    End Sub

    ''' <summary>
    ''' Mouse hook of "borders1" (crop: keep the inside of r) and "borders2" (border cleanup:
    ''' white-wash the outside of r); r in image px. Leaves the program idle.
    ''' </summary>
    Public Sub cropborders(ByVal r As Rectangle)

        Try
            r.Intersect(New Rectangle(0, 0, img.Width, img.Height))
            If r.Width < 1 Or r.Height < 1 Then Exit Sub
            If mCount > 0 Then savemarkup()
            create_temp()
            If operationtype = "borders1" Then
                gt.Dispose()
                gt = Nothing
                Dim bmp As Bitmap = temp.Clone(r, PixelFormat.Format24bppRgb)
                bmp.SetResolution(temp.HorizontalResolution, temp.VerticalResolution)
                temp.Dispose()
                temp = bmp
            Else
                Dim outside As New Region(New Rectangle(0, 0, temp.Width, temp.Height))
                outside.Exclude(r)
                gt.FillRegion(Brushes.White, outside)
                outside.Dispose()
            End If
            operationtype = ""
            PictureBox2.Cursor = Cursors.Default
            committemp()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E510"
        End Try

    End Sub

    ''' <summary>
    ''' Mouse hook of "other": a click at p (image px) does what pixeltool says. A colour pick
    ''' (one pixel, or the average of the 5 x 5 cluster when colorpickmethod is "sampling")
    ''' becomes the flooding and ColorDialog1 colour and is shown in the panel; flood fills the
    ''' area of p's colour with ColorFlooding; red eye takes two clicks, the corners of the eye.
    ''' </summary>
    Public Sub pixelclick(ByVal p As Point)

        Try
            If p.X < 0 Or p.Y < 0 Or p.X >= img.Width Or p.Y >= img.Height Then Exit Sub
            Select Case pixeltool
                Case "pick"
                    Dim r, g, b, n As Integer
                    Dim d As Integer = If(colorpickmethod = "sampling", 2, 0)
                    For x As Integer = Math.Max(0, p.X - d) To Math.Min(img.Width - 1, p.X + d)
                        For y As Integer = Math.Max(0, p.Y - d) To Math.Min(img.Height - 1, p.Y + d)
                            Dim c As Color = img.GetPixel(x, y)
                            r += c.R : g += c.G : b += c.B : n += 1
                        Next
                    Next
                    ColorFlooding = Color.FromArgb(r \ n, g \ n, b \ n)
                    ColorDialog1.Color = ColorFlooding
                    frmMarkup.showcolor()
                    frmMarkup.Show()
                    pixeltool = ""
                    PictureBox2.Cursor = Cursors.Default
                Case "flood"
                    pixeltool = ""
                    PictureBox2.Cursor = Cursors.Default
                    If mCount > 0 Then savemarkup()
                    create_temp()
                    If Flooding(p, ColorFlooding) = 0 Then committemp()
                Case "redeye"
                    If redeyecorner.IsEmpty Then
                        redeyecorner = p
                        Exit Sub
                    End If
                    Dim c1 As Point = redeyecorner
                    redeyecorner = Point.Empty
                    pixeltool = ""
                    PictureBox2.Cursor = Cursors.Default
                    If mCount > 0 Then savemarkup()
                    create_temp()
                    If redeye(New Point(Math.Min(p.X, c1.X), Math.Min(p.Y, c1.Y)),
                              New Point(Math.Max(p.X, c1.X), Math.Max(p.Y, c1.Y))) Then committemp()
            End Select
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E511"
        End Try

    End Sub

    ''' <summary>
    ''' Other panel: clears small specks (despeckle) and commits the page.
    ''' </summary>
    Public Sub despecklepage()

        Try
            If mCount > 0 Then savemarkup()
            create_temp()
            ' arr keeps the marks of the last run; despeckle reads it as this page's
            Array.Clear(arr, 0, arr.Length)
            If despeckle() Then committemp()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E512"
        End Try

    End Sub

    ''' <summary>
    ''' Utils panel, Restore page: the current page as the file holds it, its markups dropped;
    ''' committed, so undo reaches the edited page again.
    ''' </summary>
    Public Sub restorepage()

        Try
            If img Is Nothing Or sourcefile = "" Then Exit Sub
            dropinserts()
            If temp IsNot Nothing Then temp.Dispose()
            temp = readpage(sourcefile, currentpage)
            gt = Nothing
            outputbits = sourcebits
            committemp()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E513"
        End Try

    End Sub

    ''' <summary>
    ''' Utils panel, Restore file: every page as the file holds it; the edited pages, markups and
    ''' undo steps go.
    ''' </summary>
    Public Sub restorefile()

        Try
            If img Is Nothing Or sourcefile = "" Then Exit Sub
            For Each f As String In Directory.GetFiles(tempfoldermultipage)
                File.Delete(f)
            Next
            dropinserts()
            For i As Integer = 0 To 199
                If backupfiles(i) IsNot Nothing Then backupfiles(i).Dispose()
                backupfiles(i) = Nothing
            Next
            backup_current = 0
            backup_max = 0
            ButtonMenuUndo.Enabled = False
            ButtonMenuRedo.Enabled = False
            outputbits = sourcebits
            openpage(currentpage, False)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E514"
        End Try

    End Sub

    ''' <summary>
    ''' Hides the markups not yet burnt in; their slots stay for retrieveinserts.
    ''' </summary>
    Private Sub dropinserts()
        If mCount > 0 Then insertsdropped = mCount
        For i As Integer = 1 To mCount
            mvalidate(i) = False
        Next
        mCount = 0
        currentitem = 0
    End Sub

    ''' <summary>
    ''' Utils panel, Retrieve inserts: the markups the last restore dropped show again as items.
    ''' </summary>
    Public Sub retrieveinserts()

        Try
            If img Is Nothing Or insertsdropped = 0 Or mCount > 0 Then Exit Sub
            For i As Integer = 1 To insertsdropped
                mvalidate(i) = mOptions(i) <> "" And mPaths(i) IsNot Nothing
            Next
            mCount = insertsdropped
            insertsdropped = 0
            filesaved = False
            PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E515"
        End Try

    End Sub

End Class
