'Viewing: open, pages, display size, thumbnails, panning
Partial Public Class Form1

#Region "Open / close"

    ''' <summary>
    ''' The Open dialog (last folder), then openfileprelim with the chosen file.
    ''' </summary>
    Public Sub openfile()
        Try
            OpenFileDialog1.Filter = "Image files|*.tif;*.tiff;*.png;*.jpg;*.jpeg;*.bmp;*.gif|Tiff (*.tif, *.tiff)|*.tif;*.tiff|PNG (*.png)|*.png|JPEG (*.jpg, *.jpeg)|*.jpg;*.jpeg|Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|All files (*.*)|*.*"
            If lastdir_open <> "" Then OpenFileDialog1.InitialDirectory = lastdir_open
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            lastdir_open = Path.GetDirectoryName(OpenFileDialog1.FileName)
            openfileprelim(OpenFileDialog1.FileName)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E300"
        End Try
    End Sub

    ''' <summary>
    ''' Asks before unsaved changes are dropped, then opens the file; a missing or unreadable file
    ''' is reported and the current image stays.
    ''' </summary>
    Public Sub openfileprelim(ByVal filename As String)
        Try
            'an empty recent-file slot
            If filename = "" Then Exit Sub
            If Not confirmclose() Then Exit Sub
            If Not loadfile(filename) Then
                MessageBox.Show("The file cannot be opened:" & vbCrLf & filename, "Open File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E301"
        End Try
    End Sub

    ''' <summary>
    ''' Closes the current file and opens page 1 of filename; False, with nothing changed, when the
    ''' file is missing or System.Drawing cannot read it.
    ''' </summary>
    Public Function loadfile(ByVal filename As String) As Boolean
        If filename = "" OrElse Not File.Exists(filename) Then Return False
        Dim pages As Integer
        Dim first As Bitmap
        Try
            pages = countpages(filename)
            first = readpage(filename, 1)
        Catch ex As Exception
            Return False
        End Try

        closefile()
        sourcefile = filename
        currentfile = filename
        nrpages = pages
        currentpage = 1
        img = first
        showimage()
        Me.Text = appname & " - " & Path.GetFileName(filename)
        ToolStripStatusLabelName.Text = filename

        If excluderecentfiles Then
            excluderecentfiles = False
        Else
            addrecentfile(filename)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Opens sourcefile without the Open dialog (the screen capture saves its shot there first).
    ''' </summary>
    Public Sub openfile2()
        openfileprelim(sourcefile)
        'declined or unreadable: the open image keeps its source and the next file its recent-file entry
        If sourcefile <> currentfile Then
            sourcefile = currentfile
            excluderecentfiles = False
        End If
    End Sub

    ''' <summary>
    ''' A white Letter page (A4 when cm is set) at 100 dpi as the current image, without a file.
    ''' </summary>
    Public Sub createblanksheet()
        Try
            If Not confirmclose() Then Exit Sub
            closefile()
            If cm = 2.54 Then
                img = New Bitmap(827, 1169, Imaging.PixelFormat.Format24bppRgb)
            Else
                img = New Bitmap(850, 1100, Imaging.PixelFormat.Format24bppRgb)
            End If
            img.SetResolution(100, 100)
            pagebits = 24
            Using g As Graphics = Graphics.FromImage(img)
                g.Clear(Color.White)
            End Using
            'the sheet's temp file gives the copy-file-name and restore jobs a file, as the screen capture does
            currentfile = Path.Combine(tempfolder, "blanksheet.png")
            savepng(img, currentfile)
            sourcefile = currentfile
            nrpages = 1
            currentpage = 1
            showimage()
            Me.Text = appname & " - Blank sheet"
            ToolStripStatusLabelName.Text = "Blank sheet"
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E302"
        End Try
    End Sub

    ''' <summary>
    ''' After a new image: enables what the designer leaves disabled, fills the status strip and
    ''' renders the page.
    ''' </summary>
    Private Sub showimage()
        sourcebits = pagebits
        outputbits = sourcebits
        iszoom = False
        lastrotationangle = 0
        PictureBox2.Enabled = True
        Panel2.Enabled = True
        Panel2.Visible = True
        ButtonMenuInfo.Enabled = True
        ButtonmenuMarkup.Enabled = True
        ButtonMenuProcess.Enabled = True
        ButtonMenuOCR.Enabled = True
        ButtonAny.Enabled = nrpages > 1
        PictureBoxThumbnail.Visible = nrpages > 1 And thumbsenabled
        If nrpages > 1 Then
            LabelPagesFiles.Text = "Pages"
        Else
            LabelPagesFiles.Text = "Files"
        End If
        ToolStripStatusLabelPage.Text = "Page " & currentpage & " of " & nrpages
        resizewindow(0)
        Panel1.AutoScrollPosition = New Point(0, 0)
        renderpage()
    End Sub

    ''' <summary>
    ''' Drops the image: edited temp pages, markups, backups and thumbnails go; floating windows
    ''' hide and the buttons are disabled as the designer leaves them.
    ''' </summary>
    Public Sub closefile()
        Try
            For Each f As String In Directory.GetFiles(tempfoldermultipage)
                File.Delete(f)
            Next
            For i As Integer = 0 To 199
                mvalidate(i) = False
                If backupfiles(i) IsNot Nothing Then backupfiles(i).Dispose()
                backupfiles(i) = Nothing
            Next
            mCount = 0
            currentitem = 0
            backup_current = 0
            backup_max = 0
            For i As Integer = 1 To thumbs.GetUpperBound(0)
                If thumbs(i) Is Nothing Then Exit For
                thumbs(i).Dispose()
                thumbs(i) = Nothing
            Next
            pages_data = New Single(-1, -1) {}

            Dim old As Image = PictureBox2.Image
            PictureBox2.Image = Nothing
            If old IsNot Nothing AndAlso old IsNot img Then old.Dispose()
            If img IsNot Nothing Then img.Dispose()
            img = Nothing
            currentfile = ""
            nrpages = 0
            currentpage = 0
            operationtype = ""
            filesaved = True
            iszoom = False

            For Each f As Form In New Form() {frmMarkup, frmMarkupOptions, frmresize, frmAdj, frmConfirmation, frmMessage}
                If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Hide()
            Next
            PanelResize.Visible = False
            PanelThumbnails.Visible = False
            thumbnails_on = False
            Panel2.Visible = False
            Panel2.Enabled = False
            PictureBox2.Enabled = False
            PictureBoxThumbnail.Visible = False
            ButtonMenuInfo.Enabled = False
            ButtonmenuMarkup.Enabled = False
            ButtonMenuProcess.Enabled = False
            ButtonMenuOCR.Enabled = False
            ButtonMenuUndo.Enabled = False
            ButtonMenuRedo.Enabled = False
            ToolStripStatusLabelName.Text = ""
            ToolStripStatusLabelPage.Text = ""
            Me.Text = appname
            resizewindow(0)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E303"
        End Try
    End Sub

    ''' <summary>
    ''' Opens the next (1) or prior (-1) image file in the folder of the current file; True when one
    ''' was opened.
    ''' </summary>
    Public Function NextPrior(ByVal direction As Integer) As Boolean
        Try
            If currentfile = "" Then Return False
            Dim ext() As String = {".tif", ".tiff", ".png", ".jpg", ".jpeg", ".bmp", ".gif"}
            arrayfiles = Directory.GetFiles(Path.GetDirectoryName(currentfile)).Where(Function(f) ext.Contains(Path.GetExtension(f).ToLower())).OrderBy(Function(f) f, StringComparer.OrdinalIgnoreCase).ToArray()
            currentnextprior = Array.FindIndex(arrayfiles, Function(f) String.Equals(f, currentfile, StringComparison.OrdinalIgnoreCase)) + direction
            If currentnextprior < 0 OrElse currentnextprior >= arrayfiles.Length Then
                Beep()
                Return False
            End If
            If Not confirmclose() Then Return False
            'an unreadable file is skipped
            Do While currentnextprior >= 0 And currentnextprior < arrayfiles.Length
                If loadfile(arrayfiles(currentnextprior)) Then Return True
                currentnextprior += direction
            Loop
            Beep()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E304"
        End Try
        Return False
    End Function

#End Region

#Region "Pages"

    ''' <summary>
    ''' Number of pages of an image file (1 for formats without pages).
    ''' </summary>
    Private Function countpages(ByVal filename As String) As Integer
        Using fs As FileStream = File.OpenRead(filename)
            Using im As Image = Image.FromStream(fs)
                If im.FrameDimensionsList.Contains(FrameDimension.Page.Guid) Then
                    Return Math.Max(1, im.GetFrameCount(FrameDimension.Page))
                End If
                Return 1
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Bit depth of the page readpage read last (its copy is 32 bpp).
    ''' </summary>
    Dim pagebits As Integer = 24

    ''' <summary>
    ''' A copy of page n of the file (resolution kept), so the file is not locked.
    ''' </summary>
    Private Function readpage(ByVal filename As String, ByVal page As Integer) As Bitmap
        Using fs As FileStream = File.OpenRead(filename)
            Using im As Image = Image.FromStream(fs)
                If page > 1 Then
                    oFDimension = FrameDimension.Page
                    im.SelectActiveFrame(oFDimension, page - 1)
                End If
                pagebits = Image.GetPixelFormatSize(im.PixelFormat)
                Dim b As New Bitmap(im)
                'a file without a stored resolution gets the 96 dpi that Windows reports for it
                If im.HorizontalResolution > 0 And im.VerticalResolution > 0 Then b.SetResolution(im.HorizontalResolution, im.VerticalResolution) Else b.SetResolution(96, 96)
                Return b
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Shows page (clamped to 1..nrpages): the edited copy in the multipage temp folder when there
    ''' is one, else the page of the source file. burnmarkups: burn the current markups first.
    ''' </summary>
    Public Sub openpage(ByVal page As Integer, ByVal burnmarkups As Boolean)
        Try
            If img Is Nothing Or nrpages < 1 Then Exit Sub
            page = Math.Max(1, Math.Min(nrpages, page))
            If burnmarkups And mCount > 0 Then savemarkup()

            Dim edited As String = Path.Combine(tempfoldermultipage, "page" & page & ".png")
            Dim b As Bitmap
            'a blank sheet has no source to reload
            If sourcefile = "" And Not File.Exists(edited) Then Exit Sub
            If File.Exists(edited) Then
                b = readpage(edited, 1)
            Else
                b = readpage(sourcefile, page)
            End If
            If Buttonscrolllock.Visible Then Pointscrolllock = New Point(-Panel1.AutoScrollPosition.X, -Panel1.AutoScrollPosition.Y)
            img = b
            sourcebits = pagebits
            currentpage = page
            lastrotationangle = 0
            PanelResize.Visible = False
            If Buttonscrolllock.Visible Then
                renderpage()
                Panel1.AutoScrollPosition = Pointscrolllock
            Else
                Panel1.AutoScrollPosition = New Point(0, 0)
                renderpage()
            End If
            ToolStripStatusLabelPage.Text = "Page " & currentpage & " of " & nrpages
            If PanelThumbnails.Visible Then
                If currentpage < currentthumb Or currentpage > currentthumb + 4 Then
                    VScrollBar3.Value = Math.Max(1, Math.Min(currentpage, VScrollBar3.Maximum - VScrollBar3.LargeChange + 1))
                End If
                fillthumbs()
            End If
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E310"
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a page number through frmInput and opens it.
    ''' </summary>
    Public Sub openotherpage()
        Try
            If img Is Nothing Or nrpages < 2 Then
                Beep()
                Exit Sub
            End If
            frmInput.Text = "Go to page"
            frmInput.Label1.Text = "Enter a page number (1 - " & nrpages & ")."
            frmInput.Label1.ForeColor = Color.Black
            frmInput.numeric = True
            frmInput.TextBox1.Visible = True
            frmInput.Button2.Visible = True
            frmInput.Button3.Visible = False
            frmInput.StartPosition = FormStartPosition.Manual
            frmInput.Location = ButtonAny.PointToScreen(New Point(ButtonAny.Width, 0))
            frmInput.ShowDialog()
            If Val(frmInput.TextBox1.Text) > 0 Then openpage(CInt(Val(frmInput.TextBox1.Text)), True)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E311"
        End Try
    End Sub

#End Region

#Region "Display"

    ''' <summary>
    ''' Builds PictureBox2.Image as a scaled copy of img for displaysize (or the zoom), sets
    ''' ratiox/ratioy = img size / display size and refreshes. Call it after img changes.
    ''' </summary>
    Public Sub renderpage()
        Try
            If img Is Nothing Then Exit Sub
            If Not iszoom Then displayscale = displayscalefor(displaysize)
            Dim w As Integer = Math.Max(1, CInt(img.Width * displayscale))
            Dim h As Integer = Math.Max(1, CInt(img.Height * displayscale))
            '32 bpp: libgdiplus does not draw a 24 bpp bitmap on an X11 window
            Dim b As New Bitmap(w, h, Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.White)
                If w = img.Width And h = img.Height Then
                    g.InterpolationMode = InterpolationMode.NearestNeighbor
                Else
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    g.PixelOffsetMode = PixelOffsetMode.HighQuality
                End If
                g.DrawImage(img, New Rectangle(0, 0, w, h), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel)
            End Using
            Dim old As Image = PictureBox2.Image
            PictureBox2.SetBounds(Math.Max(0, (Panel1.ClientSize.Width - w) \ 2) + Panel1.AutoScrollPosition.X, Math.Max(0, (Panel1.ClientSize.Height - h) \ 2) + Panel1.AutoScrollPosition.Y, w, h)
            PictureBox2.Image = b
            If old IsNot Nothing AndAlso old IsNot img Then old.Dispose()
            ratiox = img.Width / w
            ratioy = img.Height / h
            PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E320"
        End Try
    End Sub

    ''' <summary>
    ''' Display pixels per image pixel: 1 for actual size, Panel1's width for width, the whole page
    ''' inside Panel1 for fit.
    ''' </summary>
    Private Function displayscalefor(ByVal mode As String) As Single
        Dim pw As Integer = Math.Max(20, Panel1.ClientSize.Width - 4)
        Dim ph As Integer = Math.Max(20, Panel1.ClientSize.Height - 4)
        Select Case mode
            Case "size_width"
                Dim s As Single = pw / img.Width
                'leave room for the vertical scrollbar when the page is taller than the panel
                If img.Height * s > ph Then s = (pw - SystemInformation.VerticalScrollBarWidth) / img.Width
                Return s
            Case "size_fit"
                Return Math.Min(pw / img.Width, ph / img.Height)
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' 1 = enlarge one step, 0 = shrink one step, -1 = back to the display size mode.
    ''' </summary>
    Public Function zoom(ByVal stp As Integer) As Boolean
        Try
            If img Is Nothing Then Return False
            Select Case stp
                Case 1
                    If Math.Max(img.Width, img.Height) * displayscale * 1.25 > 12000 Then Beep() : Return False
                    displayscale *= 1.25
                    iszoom = True
                Case 0
                    If Math.Max(img.Width, img.Height) * displayscale / 1.25 < 20 Then Beep() : Return False
                    displayscale /= 1.25
                    iszoom = True
                Case Else
                    iszoom = False
            End Select
            hidefloating()
            renderpage()
            Return True
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E321"
        End Try
        Return False
    End Function

    ''' <summary>
    ''' The resize window and grip sit in display pixels, so a new scale hides them.
    ''' </summary>
    Private Sub hidefloating()
        PanelResize.Visible = False
        If frmresize IsNot Nothing Then frmresize.Hide()
    End Sub

    Public Sub size2width()
        setdisplaysize("size_width", "Size" & vbCrLf & "width", 22)
    End Sub

    Public Sub size2actual()
        setdisplaysize("size_actual", "Size" & vbCrLf & "actual", 20)
    End Sub

    Public Sub size2fit()
        setdisplaysize("size_fit", "Size " & vbCrLf & "fit", 21)
    End Sub

    Private Sub setdisplaysize(ByVal mode As String, ByVal label As String, ByVal icon As Integer)
        Try
            displaysize = mode
            LabelDisplaysize.Text = label
            ButtonSize.Image = ImageListMenu.Images(icon)
            iszoom = False
            If img Is Nothing Then Exit Sub
            hidefloating()
            Panel1.AutoScrollPosition = New Point(0, 0)
            renderpage()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E322"
        End Try
    End Sub

    ''' <summary>
    ''' Turns the shown page by 90/180/270 degrees clockwise (the page as loaded: going to another
    ''' page shows it unturned). Markups are burnt in first, their coordinates would not follow.
    ''' </summary>
    Public Sub RotateDisplay(ByVal degrees As Integer)
        Try
            If img Is Nothing Then Exit Sub
            If mCount > 0 Then savemarkup()
            'a turned copy: the old bitmap may be kept as an undo backup
            Dim b As Bitmap = img.Clone()
            Select Case degrees
                Case 90
                    b.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 180
                    b.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 270
                    b.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End Select
            img = b
            lastrotationangle = (lastrotationangle + degrees) Mod 360
            hidefloating()
            renderpage()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E323"
        End Try
    End Sub

    ''' <summary>
    ''' -1 toggles, 0 unlocks, 1 locks: a locked Panel1 keeps its scroll position across pages.
    ''' </summary>
    Public Sub scrolllock(ByVal mode As Integer)
        Try
            Buttonscrolllock.Visible = If(mode = -1, Not Buttonscrolllock.Visible, mode = 1)
            Pointscrolllock = New Point(-Panel1.AutoScrollPosition.X, -Panel1.AutoScrollPosition.Y)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E324"
        End Try
    End Sub

    ''' <summary>
    ''' -1 toggles, 0 scrollbars, 1 panning: dragging the image scrolls Panel1 (PictureBox2's
    ''' mouse handlers read panning).
    ''' </summary>
    Public Sub setpanscroll(ByVal mode As Integer)
        Try
            panning = If(mode = -1, Not panning, mode = 1)
            If panning And operationtype = "" Then
                PictureBox2.Cursor = Cursors.Hand
            ElseIf operationtype = "" Then
                PictureBox2.Cursor = Cursors.Default
            End If
            ToolStripStatusLabelxy.Text = If(panning, "Panning", "Scrollbars")
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E325"
        End Try
    End Sub

#End Region

#Region "Thumbnails"

    ''' <summary>
    ''' Shows or hides the thumbnail column (five pages at a time) for a document of several pages.
    ''' </summary>
    Public Sub showthumbnails()
        Try
            If PanelThumbnails.Visible Then
                PanelThumbnails.Visible = False
                thumbnails_on = False
                resizewindow(0)
                renderpage()
                Exit Sub
            End If
            If img Is Nothing Or nrpages < 2 Or Not thumbsenabled Then
                Beep()
                Exit Sub
            End If

            thumb_w = 120
            thumb_h = 104
            suspend = False
            ProgressBar1.Maximum = nrpages
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True
            For p As Integer = 1 To nrpages
                'the current page may have been edited since its thumbnail was made
                If thumbs(p) Is Nothing Or p = currentpage Then thumbs(p) = makethumb(p)
                ProgressBar1.Value = p
                Application.DoEvents()
                If suspend Then Exit For
            Next
            ProgressBar1.Visible = False

            Label3.Text = nrpages & " pages"
            Dim pages() As PictureBox = {Page1, Page2, Page3, Page4, Page5}
            Dim labels() As Label = {LabelPage1, LabelPage2, LabelPage3, LabelPage4, LabelPage5}
            For k As Integer = 0 To 4
                pages(k).SetBounds(8, 24 + k * 110, thumb_w, thumb_h)
                pages(k).SizeMode = PictureBoxSizeMode.CenterImage
                labels(k).Location = New Point(8, 24 + k * 110)
                labels(k).BringToFront()
            Next
            marker2.SendToBack()
            VScrollBar3.SetBounds(136, 24, 16, 5 * 110)
            VScrollBar3.Minimum = 1
            VScrollBar3.Maximum = nrpages
            VScrollBar3.LargeChange = 5
            VScrollBar3.SmallChange = 1
            VScrollBar3.Enabled = nrpages > 5
            VScrollBar3.Value = Math.Max(1, Math.Min(currentpage, nrpages - 4))
            currentthumb = VScrollBar3.Value
            fillthumbs()

            PanelThumbnails.Visible = True
            thumbnails_on = True
            resizewindow(0)
            renderpage()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E330"
        End Try
    End Sub

    ''' <summary>
    ''' Page p shrunk into thumb_w x thumb_h, keeping its proportions.
    ''' </summary>
    Private Function makethumb(ByVal p As Integer) As Bitmap
        Dim edited As String = Path.Combine(tempfoldermultipage, "page" & p & ".png")
        Using b As Bitmap = If(p = currentpage, CType(img.Clone(), Bitmap), If(File.Exists(edited), readpage(edited, 1), readpage(sourcefile, p)))
            Dim s As Single = Math.Min(thumb_w / b.Width, thumb_h / b.Height)
            Dim t As New Bitmap(Math.Max(1, CInt(b.Width * s)), Math.Max(1, CInt(b.Height * s)))
            Using g As Graphics = Graphics.FromImage(t)
                g.Clear(Color.White)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(b, 0, 0, t.Width, t.Height)
            End Using
            Return t
        End Using
    End Function

    ''' <summary>
    ''' Puts pages currentthumb..currentthumb+4 in Page1..Page5 and marks the current page.
    ''' </summary>
    Private Sub fillthumbs()
        Dim pages() As PictureBox = {Page1, Page2, Page3, Page4, Page5}
        Dim labels() As Label = {LabelPage1, LabelPage2, LabelPage3, LabelPage4, LabelPage5}
        marker2.Visible = False
        For k As Integer = 0 To 4
            Dim p As Integer = currentthumb + k
            pages(k).Visible = p <= nrpages
            labels(k).Visible = p <= nrpages
            If p <= nrpages Then
                pages(k).Image = thumbs(p)
                labels(k).Text = p
                If p = currentpage Then
                    marker2.SetBounds(pages(k).Left - 4, pages(k).Top - 4, pages(k).Width + 8, pages(k).Height + 8)
                    marker2.Visible = True
                End If
            End If
        Next
    End Sub

    Private Sub VScrollBar3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VScrollBar3.ValueChanged
        Try
            currentthumb = VScrollBar3.Value
            If PanelThumbnails.Visible Then fillthumbs()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E331"
        End Try
    End Sub

    Private Sub Page1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Page1.Click, Page2.Click, Page3.Click, Page4.Click, Page5.Click
        Dim pages() As PictureBox = {Page1, Page2, Page3, Page4, Page5}
        openpage(currentthumb + Array.IndexOf(pages, sender), True)
    End Sub

    Private Sub PictureBoxThumbnail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxThumbnail.Click
        showthumbnails()
    End Sub

    ''' <summary>
    ''' Stops a long page or thumbnail run.
    ''' </summary>
    Private Sub ProgressBar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressBar1.Click
        suspend = True
    End Sub

#End Region

#Region "Recent files"

    ''' <summary>
    ''' Reads recentfiles.xml (beside setup1.xml) into arrayrecentfiles.
    ''' </summary>
    Public Sub readrecentfiles()
        Try
            For i As Integer = 0 To 5
                arrayrecentfiles(i) = ""
            Next
            Dim xml As String = Path.Combine(xmlfolder, "recentfiles.xml")
            If Not File.Exists(xml) Then Exit Sub
            Dim doc As New Xml.XmlDocument
            doc.Load(xml)
            For i As Integer = 0 To 5
                Dim n As Xml.XmlNode = doc.DocumentElement("File" & (i + 1))
                If n IsNot Nothing Then arrayrecentfiles(i) = n.InnerText
            Next
            hasrecentfiles = If(arrayrecentfiles(0) = "", "none", "yes")
            xmlread = True
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E340"
        End Try
    End Sub

    ''' <summary>
    ''' Puts filename first in the recent files (six at most) and writes recentfiles.xml the way
    ''' FormSetup writes setup1.xml.
    ''' </summary>
    Private Sub addrecentfile(ByVal filename As String)
        Try
            Dim list As List(Of String) = arrayrecentfiles.Where(Function(f) f <> "" AndAlso Not String.Equals(f, filename, StringComparison.OrdinalIgnoreCase)).ToList()
            list.Insert(0, filename)
            For i As Integer = 0 To 5
                arrayrecentfiles(i) = If(i < list.Count, list(i), "")
            Next
            hasrecentfiles = "yes"

            Dim xmlw As New Xml.XmlTextWriter(Path.Combine(xmlfolder, "recentfiles.xml"), System.Text.Encoding.UTF8)
            xmlw.WriteStartDocument()
            xmlw.WriteStartElement("RecentFiles")
            For i As Integer = 0 To 5
                xmlw.WriteStartElement("File" & (i + 1))
                xmlw.WriteString(arrayrecentfiles(i))
                xmlw.WriteEndElement()
            Next
            xmlw.WriteEndElement()
            xmlw.WriteEndDocument()
            xmlw.Flush()
            xmlw.Close()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E341"
        End Try
    End Sub

#End Region

#Region "Menu buttons and keys"

    ''' <summary>
    ''' The File window under the button: the full one with an image, the simple one without.
    ''' </summary>
    Private Sub ButtonMenuFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenuFile.Click
        Try
            Dim pt As Point = ButtonMenuFile.PointToScreen(New Point(0, ButtonMenuFile.Height))
            If img Is Nothing Then
                frmFileOpenSimple = New FormFileOpenSimple
                frmFileOpenSimple.Location = pt
                frmFileOpenSimple.Show()
            Else
                frmFileOpen = New FormFileOpen
                frmFileOpen.Location = pt
                frmFileOpen.Show()
            End If
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E342"
        End Try
    End Sub

    Private Sub ButtonMenuFile_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenuFile.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then ContextMenuStripFile.Show(ButtonMenuFile, e.Location)
    End Sub

    Private Sub ButtonMenuFile_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuFile.Paint
        Try
            If ButtonMenuFile.Enabled = True Then
                If bdr1 = True Then
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 15, 125, 210), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuFile.Width - 3, ButtonMenuFile.Height - 3))
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuFile.Width - 3, ButtonMenuFile.Height - 3))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' File name, page n of m, pixel size, resolution and bit depth of the shown page.
    ''' </summary>
    Public Function imageinfo() As String
        If img Is Nothing Then Return ""
        Dim name As String = If(currentfile = "", "(no file)", currentfile)
        Return name & vbCrLf & "Page " & currentpage & " of " & nrpages & vbCrLf & _
            img.Width & " x " & img.Height & " pixels, " & CInt(img.HorizontalResolution) & " x " & CInt(img.VerticalResolution) & " dpi" & vbCrLf & _
            sourcebits & " bits per pixel"
    End Function

    ''' <summary>
    ''' Image information in FormMessage (read-only text, OK only).
    ''' </summary>
    Private Sub ButtonMenuInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenuInfo.Click
        Try
            If frmMessage IsNot Nothing AndAlso Not frmMessage.IsDisposed Then frmMessage.Close()
            frmMessage = New FormMessage
            frmMessage.Text = "Image information"
            frmMessage.TextBox1.Text = imageinfo()
            frmMessage.ButtonNo.Visible = False
            frmMessage.ButtonYes.Text = "OK"
            frmMessage.Location = ButtonMenuInfo.PointToScreen(New Point(0, ButtonMenuInfo.Height))
            frmMessage.Show()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E343"
        End Try
    End Sub

    Private Sub ButtonMenuInfo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenuInfo.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then ButtonMenuInfo_Click(sender, e)
    End Sub

    Private Sub ButtonPanning_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPanning.Click
        setpanscroll(-1)
    End Sub

    Private Sub Buttonscrolllock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Buttonscrolllock.Click
        scrolllock(-1)
    End Sub

    ''' <summary>
    ''' The shortcut keys (KeyPreview is on; the context menus' ShortcutKeys do not fire by themselves).
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            e.Handled = True
            If e.Control And e.Shift And e.KeyCode = Keys.O Then
                NextPrior(1)
                Exit Sub
            End If
            If e.Control Then
                Select Case e.KeyCode
                    Case Keys.O
                        openfile()
                    Case Keys.S
                        savefile()
                    Case Keys.P
                        printimage(currentfile, True)
                    Case Keys.C
                        CopyToolStripMenuItem_Click(CopyToolStripMenuItem, EventArgs.Empty)
                    Case Keys.V
                        PasteToolStripMenuItem_Click(PasteToolStripMenuItem, EventArgs.Empty)
                    Case Keys.Down
                        NextPrior(1)
                    Case Keys.Up
                        NextPrior(-1)
                    Case Keys.R
                        RotateDisplay(90)
                    Case Keys.L
                        RotateDisplay(270)
                    Case Keys.Oemplus, Keys.Add
                        zoom(1)
                    Case Keys.OemMinus, Keys.Subtract
                        zoom(0)
                    Case Keys.Delete
                        If currentitem > 0 AndAlso mvalidate(currentitem) Then deletecurrentitem(currentitem, False)
                    Case Else
                        e.Handled = False
                End Select
                Exit Sub
            End If
            Select Case e.KeyCode
                Case Keys.PageDown
                    openpage(currentpage + 1, True)
                Case Keys.PageUp
                    openpage(currentpage - 1, True)
                Case Keys.Home
                    openpage(1, True)
                Case Keys.End
                    openpage(nrpages, True)
                Case Keys.Delete
                    If currentitem > 0 AndAlso mvalidate(currentitem) Then deletecurrentitem(currentitem, True)
                Case Keys.Escape
                    If operationtype <> "markup" Then operationtype = ""
                    PictureBox2.Cursor = If(panning, Cursors.Hand, Cursors.Default)
                Case Else
                    e.Handled = False
            End Select
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E344"
        End Try
    End Sub

#End Region

End Class
