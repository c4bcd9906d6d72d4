''' <summary>
''' Opening, viewing and paging through images.
''' </summary>
Public Class ViewingTests

    ''' <summary>
    ''' A TIFF of n white 8-bit grey pages, written field by field (libgdiplus cannot SaveAdd);
    ''' page k is (100 + 10k) x 80 px, so the pages can be told apart.
    ''' </summary>
    Private Function MakeTiff(ByVal folder As String, ByVal n As Integer) As String
        ' Builds the file byte by byte: an 8-byte header and, for each page, its pixel bytes
        ' followed by that page's entry table; every table ends with the offset of the next table,
        ' so a reader follows the chain page by page.
        Dim file As String = Path.Combine(folder, "pages.tif")
        Using w As New BinaryWriter(IO.File.Create(file))
            w.Write(New Byte() {73, 73, 42, 0})
            ' The first table follows the header and page 1's pixels, so its offset is 8 + 110 *
            ' 80 = 8808, since page 1 is 110 pixels wide and 80 high.
            w.Write(8 + 110 * 80)
            For k As Integer = 1 To n
                Dim width As Integer = 100 + 10 * k
                ' One byte per pixel, so page k needs width * 80 bytes; for page 2 that is 120 *
                ' 80 = 9600.
                Dim data(width * 80 - 1) As Byte
                For i As Integer = 0 To data.Length - 1
                    data(i) = 255
                Next
                ' The offset of the pixels is taken before they are written, because the entry
                ' that points back to them is written only after them.
                Dim pixels As Integer = CInt(w.BaseStream.Position)
                w.Write(data)
                Dim ifd As Integer = CInt(w.BaseStream.Position)
                ' Each row holds a tag, a type and the value the reader needs: the width, the
                ' height 80, the pixel offset and the byte count of this page among them.
                Dim tags(,) As Integer = {{256, 4, width}, {257, 4, 80}, {258, 3, 8}, {259, 3, 1}, {262, 3, 1}, {273, 4, pixels}, {277, 3, 1}, {278, 4, 80}, {279, 4, data.Length}}
                ' The table starts with its entry count, which must match the nine rows written by
                ' the loop below.
                w.Write(CShort(9))
                For t As Integer = 0 To 8
                    w.Write(CShort(tags(t, 0)))
                    w.Write(CShort(tags(t, 1)))
                    ' Every entry takes 12 bytes: two shorts, a count of 1 and a four-byte value.
                    w.Write(1)
                    w.Write(tags(t, 2))
                Next
                ' The next table lies after this one (2 + 9 * 12 + 4 bytes) and after the next
                ' page's pixels, whose width is 100 + 10 * (k + 1); for k = 1, 8808 + 114 + 9600 =
                ' 18522. The last page writes 0, which ends the chain.
                w.Write(If(k < n, ifd + 2 + 9 * 12 + 4 + (110 + 10 * k) * 80, 0))
            Next
        End Using
        Return file
    End Function

    Private Function MakePng(ByVal folder As String, ByVal name As String, ByVal w As Integer, ByVal h As Integer) As String
        Dim file As String = Path.Combine(folder, name)
        Using b As Bitmap = WhiteBitmap(w, h, 150)
            Using fs As FileStream = IO.File.Create(file)
                ' The stream is closed before the path is returned, so the form can open the file.
                b.Save(fs, ImageFormat.Png)
            End Using
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Runs work with xmlfolder in a test folder (the recent files are written there).
    ''' </summary>
    Private Sub WithXmlFolder(ByVal work As Action(Of Form1, String))
        Dim f As Form1 = MainForm()
        Dim folder As String = TestFolder()
        Ui(Sub()
               ' xmlfolder is shared state, so it is saved and put back; recent files written by
               ' one test then never land in the real folder.
               Dim old As String = xmlfolder
               xmlfolder = folder
               Try
                   work(f, folder)
               Finally
                   ' Closing the file in Finally means a failed assertion still leaves no open
                   ' image or temporary pages for the next test.
                   f.closefile()
                   xmlfolder = old
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub OpensATiffAndPagesThroughIt()
        WithXmlFolder(Sub(f, folder)
                          Assert.True(f.loadfile(MakeTiff(folder, 3)))
                          Assert.Equal(3, nrpages)
                          Assert.Equal(1, currentpage)
                          ' Page widths are 110, 120 and 130, so the width tells which page is
                          ' showing.
                          Assert.Equal(110, img.Width)
                          Assert.True(f.PictureBox2.Enabled And f.Panel2.Visible And f.ButtonMenuInfo.Enabled)
                          Assert.Equal("Page 1 of 3", f.ToolStripStatusLabelPage.Text)
                          f.openpage(3, True)
                          Assert.Equal(3, currentpage)
                          Assert.Equal(130, img.Width)
                          'the file stores no resolution: 96 dpi, as Windows reports it
                          Assert.Equal(New SizeF(96, 96), New SizeF(img.HorizontalResolution, img.VerticalResolution))
                          ' ratiox is the image width divided by the displayed width, compared to
                          ' three decimals.
                          Assert.Equal(img.Width / f.PictureBox2.Image.Width, ratiox, 3)
                      End Sub)
    End Sub

    <Fact>
    Public Sub PagesAreClampedAndAnEditedPageComesFromTheTempFolder()
        WithXmlFolder(Sub(f, folder)
                          Assert.True(f.loadfile(MakeTiff(folder, 3)))
                          ' Page numbers past either end are clamped: 9 gives the last page and 0
                          ' gives the first.
                          f.openpage(9, True)
                          Assert.Equal(3, currentpage)
                          f.openpage(0, True)
                          Assert.Equal(1, currentpage)
                          ' A picture named for a page in tempfoldermultipage is shown in place of
                          ' that page from the TIFF: page 2 comes back 50 wide, not 120.
                          MakePng(tempfoldermultipage, "page2.png", 50, 40)
                          f.openpage(2, True)
                          Assert.Equal(50, img.Width)
                          f.closefile()
                          ' Closing the file clears the temporary page folder and resets the
                          ' image, page count and panel.
                          Assert.Empty(Directory.GetFiles(tempfoldermultipage))
                          Assert.Null(img)
                          Assert.Equal(0, nrpages)
                          Assert.False(f.Panel2.Visible)
                      End Sub)
    End Sub

    <Fact>
    Public Sub AMissingOrUnreadableFileLeavesTheImageAsItWas()
        WithXmlFolder(Sub(f, folder)
                          Dim png As String = MakePng(folder, "a.png", 60, 50)
                          Assert.True(f.loadfile(png))
                          Dim bad As String = Path.Combine(folder, "bad.png")
                          IO.File.WriteAllText(bad, "not an image")
                          ' A missing file and a file that is not an image both return False
                          ' without replacing the file already open.
                          Assert.False(f.loadfile(Path.Combine(folder, "missing.png")))
                          Assert.False(f.loadfile(bad))
                          Assert.Equal(png, currentfile)
                          Assert.Equal(60, img.Width)
                      End Sub)
    End Sub

    Private Sub Key(ByVal f As Form1, ByVal k As Keys)
        ' Sends the key through the form's own OnKeyDown, as if it were pressed.
        CallPrivate(f, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    <Fact>
    Public Sub TheKeysPageAndRotate()
        WithXmlFolder(Sub(f, folder)
                          Assert.True(f.loadfile(MakeTiff(folder, 3)))
                          Key(f, Keys.End)
                          Assert.Equal(3, currentpage)
                          Key(f, Keys.PageUp)
                          Assert.Equal(2, currentpage)
                          Key(f, Keys.Home)
                          Assert.Equal(1, currentpage)
                          Key(f, Keys.PageDown)
                          Assert.Equal(2, currentpage)
                          ' Page 2 is 120 x 80; rotating right swaps it to 80 x 120, and rotating
                          ' left below swaps it back.
                          Key(f, Keys.Control Or Keys.R)
                          Assert.Equal(80, img.Width)
                          Assert.Equal(120, img.Height)
                          Key(f, Keys.Control Or Keys.L)
                          Assert.Equal(120, img.Width)
                          ' Ctrl+C starts the crop operation rather than copying, and Escape
                          ' cancels it, leaving operationtype empty.
                          Key(f, Keys.Control Or Keys.C)
                          Assert.Equal("crop", operationtype)
                          Key(f, Keys.Escape)
                          Assert.Equal("", operationtype)
                      End Sub)
    End Sub

    <Fact>
    Public Sub DisplaySizesAndZoomKeepTheRatio()
        WithXmlFolder(Sub(f, folder)
                          Assert.True(f.loadfile(MakePng(folder, "big.png", 3000, 2000)))
                          ' At actual size the displayed image is the full 3000 pixels and the
                          ' ratio is exactly 1.
                          f.size2actual()
                          Assert.Equal(3000, f.PictureBox2.Image.Width)
                          Assert.Equal(1.0F, ratiox)
                          f.size2fit()
                          Assert.True(f.PictureBox2.Width <= f.Panel1.ClientSize.Width And f.PictureBox2.Height <= f.Panel1.ClientSize.Height)
                          Assert.Equal("size_fit", displaysize)
                          f.size2width()
                          ' Fit to width leaves the picture at most 30 pixels narrower than the
                          ' panel's client area.
                          Assert.InRange(f.PictureBox2.Width, f.Panel1.ClientSize.Width - 30, f.Panel1.ClientSize.Width)
                          Dim w As Integer = f.PictureBox2.Image.Width
                          Key(f, Keys.Control Or Keys.Oemplus)
                          ' Zooming in scales by 1.25; the range of one pixel either side allows
                          ' for rounding.
                          Assert.InRange(f.PictureBox2.Image.Width, CInt(w * 1.25) - 1, CInt(w * 1.25) + 1)
                          ' Zooming out once returns to exactly the width before zooming in, and
                          ' both ratios still match the real and displayed sizes.
                          f.zoom(-1)
                          Assert.Equal(w, f.PictureBox2.Image.Width)
                          Assert.Equal(img.Width / f.PictureBox2.Image.Width, ratiox, 4)
                          Assert.Equal(img.Height / f.PictureBox2.Image.Height, ratioy, 4)
                          f.size2actual()
                      End Sub)
    End Sub

    <Fact>
    Public Sub RecentFilesSurviveAReloadUnlessExcluded()
        WithXmlFolder(Sub(f, folder)
                          Dim a As String = MakePng(folder, "a.png", 40, 30)
                          Dim b As String = MakePng(folder, "b.png", 40, 30)
                          ' Only the first six entries are cleared, so earlier tests leave no
                          ' names behind.
                          Array.Clear(arrayrecentfiles, 0, 6)
                          Assert.True(f.loadfile(a))
                          Assert.True(f.loadfile(b))
                          ' Reopening a moves it to the front without a duplicate: the list
                          ' becomes a, b.
                          Assert.True(f.loadfile(a))
                          excluderecentfiles = True
                          ' With excluderecentfiles set, the file is not added, and the flag is
                          ' cleared after that one load.
                          Assert.True(f.loadfile(MakePng(folder, "shot.png", 40, 30)))
                          Assert.False(excluderecentfiles)
                          ' Blanking the first entry and then reading the list back proves it was
                          ' written to xmlfolder, not only kept in memory.
                          arrayrecentfiles(0) = ""
                          f.readrecentfiles()
                          Assert.Equal(a, arrayrecentfiles(0))
                          Assert.Equal(b, arrayrecentfiles(1))
                          Assert.Equal("", arrayrecentfiles(2))
                      End Sub)
    End Sub

    <Fact>
    Public Sub NextAndPriorFileInTheFolder()
        WithXmlFolder(Sub(f, folder)
                          Dim a As String = MakePng(folder, "a.png", 40, 30)
                          Dim b As String = MakePng(folder, "b.png", 50, 30)
                          ' The text file sits between the pictures in the folder but is not an
                          ' image, so it is skipped.
                          IO.File.WriteAllText(Path.Combine(folder, "c.txt"), "")
                          Assert.True(f.loadfile(a))
                          Assert.True(f.NextPrior(1))
                          Assert.Equal(b, currentfile)
                          ' At the last image NextPrior returns False and leaves the current file
                          ' as it was.
                          Assert.False(f.NextPrior(1))
                          Assert.Equal(b, currentfile)
                          ' Ctrl+Up steps to the prior file.
                          Key(f, Keys.Control Or Keys.Up)
                          Assert.Equal(a, currentfile)
                      End Sub)
    End Sub

    <Fact>
    Public Sub ThumbnailsShowFivePagesAndOpenTheClickedOne()
        WithXmlFolder(Sub(f, folder)
                          Assert.True(f.loadfile(MakeTiff(folder, 7)))
                          Assert.True(f.PictureBoxThumbnail.Visible)
                          f.showthumbnails()
                          Assert.True(f.PanelThumbnails.Visible)
                          ' Showing thumbnails moves the main panel to the right of the thumbnail
                          ' panel.
                          Assert.True(f.Panel1.Left >= f.PanelThumbnails.Right)
                          Assert.Equal("1", f.LabelPage1.Text)
                          Assert.NotNull(f.Page5.Image)
                          ' The scroll bar value is the page in the first slot, so slot five shows
                          ' page 3 + 4 = 7.
                          f.VScrollBar3.Value = 3
                          Assert.Equal("7", f.LabelPage5.Text)
                          ' Clicking the second slot opens page 3 + 1 = 4 and puts its marker 4
                          ' pixels above that slot.
                          CallPrivate(f.Page2, "OnClick", EventArgs.Empty)
                          Assert.Equal(4, currentpage)
                          Assert.True(f.marker2.Visible)
                          Assert.Equal(f.Page2.Top - 4, f.marker2.Top)
                          ' Calling showthumbnails again hides the panel.
                          f.showthumbnails()
                          Assert.False(f.PanelThumbnails.Visible)
                      End Sub)
    End Sub

    <Fact>
    Public Sub FileButtonInfoBlankSheetAndCopyFileName()
        WithXmlFolder(Sub(f, folder)
                          f.closefile()
                          ' With no file open the File button shows the simple window; with a file
                          ' open it shows the full one.
                          f.ButtonMenuFile.PerformClick()
                          Assert.True(frmFileOpenSimple.Visible)
                          frmFileOpenSimple.Close()
                          Dim a As String = MakePng(folder, "a.png", 40, 30)
                          Assert.True(f.loadfile(a))
                          f.ButtonMenuFile.PerformClick()
                          Assert.True(frmFileOpen.Visible)
                          frmFileOpen.Close()
                          'a file closed while the File window shows leaves no name to copy: a beep
                          f.ButtonMenuFile.PerformClick()
                          f.closefile()
                          ' Copying the name after the file was closed reports E120 in the status
                          ' bar and closes the File window.
                          CallPrivate(frmFileOpen, "LinkLabelCopyFileName_LinkClicked", frmFileOpen.LinkLabelCopyFileName, New LinkLabelLinkClickedEventArgs(Nothing))
                          Assert.Equal("E120", f.ToolStripStatusLabelError.Text)
                          Assert.False(frmFileOpen.Visible)
                          f.ToolStripStatusLabelError.Text = ""
                          Assert.True(f.loadfile(a))
                          f.CopyFileNameToClipboardToolStripMenuItem.PerformClick()
                          Assert.Equal(a, Clipboard.GetText())
                          ' A blank sheet is saved to a file at once, so its name can be copied
                          ' and the file exists; it is one white page of 850 x 1100 pixels at 100
                          ' dpi.
                          f.createblanksheet()
                          f.CopyFileNameToClipboardToolStripMenuItem.PerformClick()
                          Assert.Equal(currentfile, Clipboard.GetText())
                          Assert.True(IO.File.Exists(currentfile))
                          Assert.Equal(1, nrpages)
                          f.ButtonMenuInfo.PerformClick()
                          Assert.Equal("Page 1 of 1", frmMessage.TextBox1.Lines(1))
                          Assert.Equal("850 x 1100 pixels, 100 x 100 dpi", frmMessage.TextBox1.Lines(2))
                          frmMessage.Close()
                          Assert.Equal(Color.White.ToArgb(), img.GetPixel(10, 10).ToArgb())
                      End Sub)
    End Sub

    <Fact>
    Public Sub PanningAndScrollLockKeepsThePositionAcrossPages()
        WithXmlFolder(Sub(f, folder)
                          Dim was As Boolean = panning
                          ' The panning button toggles the flag, and setpanscroll(-1) toggles it
                          ' back.
                          f.ButtonPanning.PerformClick()
                          Assert.NotEqual(was, panning)
                          f.setpanscroll(-1)
                          Assert.Equal(was, panning)
                          Assert.True(f.loadfile(MakePng(folder, "big.png", 3000, 2000)))
                          f.size2actual()
                          f.Panel1.AutoScrollPosition = New Point(500, 300)
                          ' With scroll lock on, opening a page keeps the scroll position;
                          ' AutoScrollPosition reads back as the negative of the value set.
                          f.scrolllock(-1)
                          Assert.True(f.Buttonscrolllock.Visible)
                          f.openpage(1, True)
                          Assert.Equal(New Point(-500, -300), f.Panel1.AutoScrollPosition)
                          f.Buttonscrolllock.PerformClick()
                          ' Clicking the button turns scroll lock off, so the next page opens
                          ' scrolled to the top left.
                          Assert.False(f.Buttonscrolllock.Visible)
                          f.openpage(1, True)
                          Assert.Equal(New Point(0, 0), f.Panel1.AutoScrollPosition)
                      End Sub)
    End Sub

    <Fact>
    Public Sub TheInputPromptTakesDigitsAndThePointOnlyWhenNumericAndStartsEmpty()
        Ui(Sub()
               frmInput.TextBox1.Text = "old"
               frmInput.numeric = True
               ' Showing the prompt empties the box, whatever text it held before.
               frmInput.Show()
               Assert.Equal("", frmInput.TextBox1.Text)
               Dim press As New KeyPressEventArgs("a"c)
               ' In numeric mode a letter is marked handled, so it is dropped; the point below is
               ' let through.
               CallPrivate(frmInput.TextBox1, "OnKeyPress", press)
               Assert.True(press.Handled)
               press = New KeyPressEventArgs("."c)
               CallPrivate(frmInput.TextBox1, "OnKeyPress", press)
               Assert.False(press.Handled)
               frmInput.TextBox1.Text = "12"
               ' OK hides the prompt, keeps the text typed and sets Tag to "OK".
               frmInput.Button1.PerformClick()
               Assert.False(frmInput.Visible)
               Assert.Equal("12", frmInput.TextBox1.Text)
               Assert.Equal("OK", frmInput.Tag)
               ' frmInput is shared by all tests, so numeric mode is turned off again.
               frmInput.numeric = False
           End Sub)
    End Sub

End Class
