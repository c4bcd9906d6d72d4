''' <summary>
''' Exercises committing, undoing and redoing page edits, tracking unsaved changes, parsing page
''' specifications, writing and prepending TIFF pages, CCITT4 output, the print handler's page
''' layout and the mail handoff. Every test runs its body on the window thread through Ui and works
''' on the one shared main window and its globals. SetPage therefore puts a known page in place
''' first, and ClearPage leaves the program idle at the end. Filled makes solid-colour pages, and
''' written pages are checked by sampling pixel (5, 5): PageFile reads one page's file from
''' tempfoldermultipage, and LoadPages reads every frame of a saved file. Since each page is one
''' colour, that single pixel tells the pages and their order apart.
''' </summary>
Public Class SaveTests

    ''' <summary>
    ''' Opens bmp as page `page` of `pages` with an empty undo stack, as if just opened.
    ''' </summary>
    Private Sub SetPage(ByVal f As Form1, ByVal bmp As Bitmap, Optional ByVal page As Integer = 1, Optional ByVal pages As Integer = 1, Optional ByVal file As String = "")
        ' Clearing first means no image, markup or undo state from an earlier test carries into
        ' this page.
        ClearPage(f)
        img = bmp
        ' img keeps the caller's bitmap while the display gets a clone, so the two are separate
        ' bitmaps from the start.
        f.PictureBox2.Image = CType(bmp.Clone(), Bitmap)
        ' The page globals are set as an opened document would have them; currentfile and
        ' sourcefile both take file, so a test that passes a saved TIFF path opens on that file.
        currentpage = page
        nrpages = pages
        currentfile = file
        sourcefile = file
    End Sub

    ''' <summary>
    ''' Leaves the program idle with no image, markups, undo states or page files.
    ''' </summary>
    Private Sub ClearPage(ByVal f As Form1)
        ' closefile runs first; the undo and redo buttons and the error label are then reset
        ' explicitly, since tests assert on all three.
        f.closefile()
        f.ButtonMenuUndo.Enabled = False
        f.ButtonMenuRedo.Enabled = False
        f.ToolStripStatusLabelError.Text = ""
    End Sub

    Private Function Filled(ByVal c As Color, Optional ByVal dpi As Single = 100) As Bitmap
        ' Built on WhiteBitmap, so the page is 24 bpp at the given dpi, and Clear changes only the
        ' colour; the 200 dpi test relies on that resolution surviving a save.
        Dim b As Bitmap = WhiteBitmap(40, 30, dpi)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(c)
        End Using
        Return b
    End Function

    Private Function LoadPages(ByVal file As String) As List(Of Color)
        Dim colors As New List(Of Color)
        ' The bytes go through a MemoryStream rather than opening the file directly, so the file
        ' is not held open and a test can write to it again, as the prepend test does right after
        ' reading.
        Using src As Image = Image.FromStream(New MemoryStream(IO.File.ReadAllBytes(file)))
            ' One colour per frame, in frame order: a file of red, lime and blue pages gives a
            ' three-item list in that order.
            For i As Integer = 0 To src.GetFrameCount(FrameDimension.Page) - 1
                src.SelectActiveFrame(FrameDimension.Page, i)
                ' Copying the active frame into a new Bitmap gives a plain single-frame bitmap to
                ' read the pixel from.
                Using b As New Bitmap(src)
                    colors.Add(b.GetPixel(5, 5))
                End Using
            Next
        End Using
        Return colors
    End Function

    Private Function PageFile(ByVal n As Integer) As Color
        ' Page n is stored as "page" & n & ".png", e.g. page1.png for n = 1; it is read through a
        ' MemoryStream so the program can rewrite the file afterwards.
        Using b As New Bitmap(Image.FromStream(New MemoryStream(File.ReadAllBytes(Path.Combine(tempfoldermultipage, "page" & n & ".png")))))
            Return b.GetPixel(5, 5)
        End Using
    End Function

    <Fact>
    Public Sub AnEditCommitsAndTheUndoAndRedoButtonsSwapIt()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               SetPage(f, WhiteBitmap(40, 30))
               ' create_temp comes before drawing on gt, and only savetemppage makes the 10 x 10
               ' black square part of img and of page1.png.
               f.create_temp()
               gt.FillRectangle(Brushes.Black, 0, 0, 10, 10)
               f.savetemppage()
               ' A 24 bpp page stays 24 bpp after a commit, unlike the transparent commit further
               ' down.
               Assert.Equal(PixelFormat.Format24bppRgb, img.PixelFormat)
               Assert.Equal(Color.Black.ToArgb(), img.GetPixel(5, 5).ToArgb())
               Assert.Equal(Color.Black.ToArgb(), PageFile(1).ToArgb())
               ' A commit alone counts as unsaved work and turns on Undo.
               Assert.False(filesaved)
               Assert.True(f.ButtonMenuUndo.Enabled)

               ' PerformClick goes through the buttons' click handlers as a user would; undo and
               ' redo must change both img and the page file, and swap which button is enabled.
               f.ButtonMenuUndo.PerformClick()
               Assert.Equal(Color.White.ToArgb(), img.GetPixel(5, 5).ToArgb())
               Assert.Equal(Color.White.ToArgb(), PageFile(1).ToArgb())
               Assert.False(f.ButtonMenuUndo.Enabled)
               Assert.True(f.ButtonMenuRedo.Enabled)

               f.ButtonMenuRedo.PerformClick()
               Assert.Equal(Color.Black.ToArgb(), img.GetPixel(5, 5).ToArgb())
               Assert.Equal(Color.Black.ToArgb(), PageFile(1).ToArgb())
               Assert.True(f.ButtonMenuUndo.Enabled)
               Assert.False(f.ButtonMenuRedo.Enabled)
               ' An empty error label shows that no step reported an error code.
               Assert.Equal("", f.ToolStripStatusLabelError.Text)
               ' The form is shared by every test, so the page is cleared before the next test
               ' runs.
               ClearPage(f)
           End Sub)
    End Sub

    ''' <summary>
    ''' An undo of an edit on another page goes back to that page and reverts it there.
    ''' </summary>
    <Fact>
    Public Sub UndoRevertsTheEditOnItsOwnPage()
        Dim f As Form1 = MainForm()
        Dim src As String = Path.Combine(TestFolder(), "two.tif")
        Ui(Sub()
               ' This first two-page setup has no file and exists only to write two.tif; the page
               ' list names page 1 twice, giving a file of two white pages.
               SetPage(f, WhiteBitmap(40, 30), 1, 2)
               f.writepages(src, New List(Of Integer) From {1, 1}, False, False)
               ' The document is reopened as page 1 of 2 with two.tif as its file; page 1 is
               ' committed red before moving to page 2, which reads white.
               SetPage(f, WhiteBitmap(40, 30), 1, 2, src)
               f.create_temp()
               gt.Clear(Color.Red)
               f.savetemppage()
               f.openpage(2, True)
               Assert.Equal(Color.White.ToArgb(), img.GetPixel(5, 5).ToArgb())

               ' Undo, issued while on page 2, must switch back to page 1 and revert it there:
               ' currentpage becomes 1, and both img and page1.png are white again.
               f.undo()
               Assert.Equal(1, currentpage)
               Assert.Equal(Color.White.ToArgb(), img.GetPixel(5, 5).ToArgb())
               Assert.Equal(Color.White.ToArgb(), PageFile(1).ToArgb())
               ' Redo reapplies the red to page 1's image and file.
               f.redo()
               Assert.Equal(Color.Red.ToArgb(), img.GetPixel(5, 5).ToArgb())
               Assert.Equal(Color.Red.ToArgb(), PageFile(1).ToArgb())
               Assert.Equal("", f.ToolStripStatusLabelError.Text)
               ClearPage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub ACommitAfterRenderTransparentKeepsTheAlpha()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               ' The page is 150 dpi, and temp below is also 150 dpi, so the commit's resolution
               ' can be checked.
               SetPage(f, WhiteBitmap(40, 30, 150))
               'temp and gt as RenderTransparent leaves them (it ends with a MessageBox, so not called here)
               temp = New Bitmap(40, 30, PixelFormat.Format32bppArgb)
               temp.SetResolution(150, 150)
               gt = Nothing
               ' With gt Nothing, savetemppage still commits temp: img becomes the 32 bpp bitmap,
               ' with fully transparent pixels (alpha 0) at 150 dpi.
               f.savetemppage()
               Assert.Equal(PixelFormat.Format32bppArgb, img.PixelFormat)
               Assert.Equal(0, img.GetPixel(5, 5).A)
               Assert.Equal(150, CInt(img.HorizontalResolution))
               ' backup_current reads 1 after this single commit on a page that ClearPage left
               ' with no undo states.
               Assert.Equal(1, backup_current)
               ClearPage(f)
           End Sub)
    End Sub

    ''' <summary>
    ''' Markups and commits are unsaved edits until a save; afterwards closing asks nothing.
    ''' </summary>
    <Fact>
    Public Sub UnsavedEditsAreAskedAboutOnlyUntilSaved()
        Dim f As Form1 = MainForm()
        Dim dir As String = TestFolder()
        Ui(Sub()
               SetPage(f, WhiteBitmap(40, 30))
               ' A page that has just been set up has no unsaved changes.
               Assert.False(f.unsavedchanges())
               ' The markup is built by hand: mCount_increase opens slot 1, which is filled as a
               ' black "redact" path over the 10 x 10 corner and marked valid. That alone counts
               ' as unsaved.
               f.mCount_increase()
               mOptions(1) = "redact"
               mColors(1) = Color.Black
               mPaths(1) = New Drawing2D.GraphicsPath()
               mPaths(1).AddRectangle(New Rectangle(0, 0, 10, 10))
               mvalidate(1) = True
               Assert.True(f.unsavedchanges())

               ' savefinalizepage burns the markup into img and empties the list, so mCount is 0
               ' and pixel (5, 5) is black; the edit stays unsaved until it is written.
               f.savefinalizepage()
               Assert.Equal(0, mCount)
               Assert.Equal(Color.Black.ToArgb(), img.GetPixel(5, 5).ToArgb())
               Assert.True(f.unsavedchanges())

               ' Writing page 1 to a file sets filesaved and clears unsaved changes; no
               ' AnswerNextMessage timer is set, so confirmclose returning True means it needed no
               ' answer.
               f.writepages(Path.Combine(dir, "saved.png"), New List(Of Integer) From {1}, False, False)
               Assert.True(filesaved)
               Assert.False(f.unsavedchanges())
               Assert.True(f.confirmclose())
               ClearPage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub PageSpecificationsGiveTheirPages()
        Dim f As Form1 = MainForm()
        ' A specification is comma-separated pages and from-to ranges, with E as the last page:
        ' "1-3,5-E" of 6 gives 1, 2, 3, 5, 6.
        Assert.Equal({1, 2, 3, 5, 6}, f.pagerange("1-3,5-E", 6))
        ' Spaces after the commas are accepted.
        Assert.Equal({4, 5, 6, 8, 10}, f.pagerange("4-6, 8,10", 10))
        ' A descending range keeps its descending order.
        Assert.Equal({3, 2, 1}, f.pagerange("3-1", 10))
        ' Per the asserted result, each extra E steps one page back: EEEE of 10 is page 7, so
        ' "EEEE-E" gives 7 to 10.
        Assert.Equal({7, 8, 9, 10}, f.pagerange("EEEE-E", 10))
        ' One page past the total, here 15 of 10, empties the whole result instead of dropping
        ' only that part; so do 0, a dangling hyphen and two hyphens in one range.
        Assert.Empty(f.pagerange("1-3,15-E", 10))
        Assert.Empty(f.pagerange("0", 10))
        Assert.Empty(f.pagerange("2-", 10))
        Assert.Empty(f.pagerange("1-2-3", 10))
    End Sub

    ''' <summary>
    ''' A 3-page TIFF (pages 1 and 3 edited copies, 2 current, all at 200 dpi) saved whole, then as pages 1 and 3
    ''' from the file, then page 2 appended in front.
    ''' </summary>
    <Fact>
    Public Sub PagesSaveToATiffAndAppendInFront()
        Dim f As Form1 = MainForm()
        Dim dir As String = TestFolder()
        Dim src As String = Path.Combine(dir, "three.tif")
        Dim target As String = Path.Combine(dir, "two.tif")
        Ui(Sub()
               ' Three 200 dpi pages; each pass of the loop starts from a fresh white img, commits
               ' one colour and moves currentpage on, so pages 1, 2 and 3 become red, lime and
               ' blue.
               SetPage(f, Filled(Color.White, 200), 1, 3)
               For Each page As Color In {Color.Red, Color.Lime, Color.Blue}
                   img = Filled(Color.White, 200)
                   f.create_temp()
                   gt.Clear(page)
                   f.savetemppage()
                   currentpage += 1
               Next
               ' The loop leaves currentpage at 4, past the last page, so it is set back to 3
               ' before saving.
               currentpage = 3
               ' "1-E" of 3 expands to 1, 2, 3, and the written file holds the three colours in
               ' that order.
               f.writepages(src, f.pagerange("1-E", 3), False, False)
               Assert.Equal({Color.Red.ToArgb(), Color.Lime.ToArgb(), Color.Blue.ToArgb()}, LoadPages(src).Select(Function(c) c.ToArgb()))

               ' The document is reopened on three.tif at page 2 with a lime current image; pages
               ' 1 and 3 must then come from the file, red then blue, and keep 200 dpi.
               SetPage(f, Filled(Color.Lime, 200), 2, 3, src)
               f.writepages(target, f.pagerange("1,3", 3), False, False)
               Assert.Equal({Color.Red.ToArgb(), Color.Blue.ToArgb()}, LoadPages(target).Select(Function(c) c.ToArgb()))
               Using t As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(target)))
                   Assert.Equal(200, CInt(t.HorizontalResolution))
               End Using

               ' With both flags True, page 2 goes in front of target's existing pages, giving
               ' lime, red, blue.
               f.writepages(target, New List(Of Integer) From {2}, True, True)
               Assert.Equal({Color.Lime.ToArgb(), Color.Red.ToArgb(), Color.Blue.ToArgb()}, LoadPages(target).Select(Function(c) c.ToArgb()))
               Assert.Equal("", f.ToolStripStatusLabelError.Text)
               ClearPage(f)
           End Sub)
    End Sub

    ''' <summary>
    ''' A black and white page is written 1 bit CCITT4 where the system is compatible.
    ''' </summary>
    <Fact>
    Public Sub ABlackAndWhitePageIsWrittenCcitt4()
        Dim f As Form1 = MainForm()
        Dim target As String = Path.Combine(TestFolder(), "bw.tif")
        Ui(Sub()
               ' A black square on white gives a page of only black and white.
               SetPage(f, WhiteBitmap(40, 30))
               f.create_temp()
               gt.FillRectangle(Brushes.Black, 0, 0, 10, 10)
               f.savetemppage()
               f.writepages(target, New List(Of Integer) From {1}, False, False)
               ' LibTiff reads the tags directly; GetField returns an array of values, and its
               ' first item is the tag's value.
               Using t As BitMiracle.LibTiff.Classic.Tiff = BitMiracle.LibTiff.Classic.Tiff.Open(target, "r")
                   Dim bits As Integer = t.GetField(BitMiracle.LibTiff.Classic.TiffTag.BITSPERSAMPLE)(0).ToInt()
                   Dim comp As Integer = t.GetField(BitMiracle.LibTiff.Classic.TiffTag.COMPRESSION)(0).ToInt()
                   ' syscompatible decides what to expect: 1 bit per sample with CCITT group 4
                   ' compression when it is set, otherwise only the 8 bits per sample is checked.
                   If syscompatible Then
                       Assert.Equal(1, bits)
                       Assert.Equal(CInt(BitMiracle.LibTiff.Classic.Compression.CCITTFAX4), comp)
                   Else
                       Assert.Equal(8, bits)
                   End If
               End Using
               ' Either way, the page reads back black at (5, 5).
               Assert.Equal(Color.Black.ToArgb(), LoadPages(target)(0).ToArgb())
               ClearPage(f)
           End Sub)
    End Sub

    ''' <summary>
    ''' Print with no printer reports E406; the PrintPage handler, run on a bitmap, draws each
    ''' page of a two-page file inside the margins and asks for one more page after the first.
    ''' </summary>
    <Fact>
    Public Sub PrintingDrawsEachPageScaledToTheMargins()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               ' Page 1 is black in img, and page2.png is written straight into
               ' tempfoldermultipage as a blue 40 x 30 page, so the handler's second call has a
               ' page 2 to draw.
               SetPage(f, Filled(Color.Black), 1, 2)
               Using fs As New FileStream(Path.Combine(tempfoldermultipage, "page2.png"), FileMode.Create)
                   Filled(Color.Blue).Save(fs, ImageFormat.Png)
               End Using
               For Each expected As Color In {Color.Black, Color.Blue}
                   ' A 200 x 300 sheet, with margin bounds (20, 20, 160, 260) and the whole sheet
                   ' as page bounds.
                   Using sheet As Bitmap = WhiteBitmap(200, 300)
                       Using g As Graphics = Graphics.FromImage(sheet)
                           Dim e As New Printing.PrintPageEventArgs(g, New Rectangle(20, 20, 160, 260), New Rectangle(0, 0, 200, 300), New Printing.PageSettings())
                           ' The handler is called through reflection with the same kind of
                           ' arguments printing passes; the first call draws page 1 and sets
                           ' HasMorePages, and the second draws page 2 and clears it.
                           CallPrivate(f, "PrintDocument1_PrintPage", f.PrintDocument1, e)
                           Assert.Equal(expected = Color.Black, e.HasMorePages)
                       End Using
                       'a 40 x 30 page fills the 160 margin width: 160 x 120 from (20, 20)
                       Assert.Equal(expected.ToArgb(), sheet.GetPixel(100, 80).ToArgb())
                       ' Scaled by 4, the image spans (20, 20) to (180, 140); (175, 135) lies 5
                       ' pixels inside its bottom-right corner and (100, 80) near its middle.
                       Assert.Equal(expected.ToArgb(), sheet.GetPixel(175, 135).ToArgb())
                       ' (100, 145) is 5 pixels below the image, so the image is not stretched to
                       ' the 260 margin height; (10, 80) lies in the left margin.
                       Assert.Equal(Color.White.ToArgb(), sheet.GetPixel(100, 145).ToArgb())
                       Assert.Equal(Color.White.ToArgb(), sheet.GetPixel(10, 80).ToArgb())
                   End Using
               Next
               ClearPage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub MailHandsTheShellAMailtoWithTheFileAttached()
        Dim f As Form1 = MainForm()
        Dim d As String = TestFolder()
        Dim file As String = Path.Combine(d, "x.tif")
        'Mono's shell looks the mailto up on PATH first: a script of that exact name stands in for the mail program
        Dim mailto As String = Path.Combine(d, "mailto:?subject=x.tif&attachment=" & Uri.EscapeDataString(file))
        ' The script only creates the marker file handed in d.
        IO.File.WriteAllText(mailto, "#!/bin/sh" & vbLf & "touch " & d & "/handed" & vbLf)
        ' chmod makes the script executable, and WaitForExit ensures that is done before the shell
        ' looks it up.
        Diagnostics.Process.Start("chmod", "+x """ & mailto & """").WaitForExit()
        Dim path0 As String = Environment.GetEnvironmentVariable("PATH")
        ' d goes first on PATH, and the old PATH is put back in Finally even if Ui rethrows a
        ' failure from the window thread.
        Environment.SetEnvironmentVariable("PATH", d & ":" & path0)
        Try
            Ui(Sub()
                   f.ToolStripStatusLabelError.Text = ""
                   f.email(file)
                   Assert.Equal("", f.ToolStripStatusLabelError.Text)
               End Sub)
        Finally
            Environment.SetEnvironmentVariable("PATH", path0)
        End Try
        ' The shell starts the script without waiting, so the marker is polled up to 50 times at
        ' 100 ms, five seconds in all.
        For i As Integer = 1 To 50
            If IO.File.Exists(Path.Combine(d, "handed")) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(IO.File.Exists(Path.Combine(d, "handed")))
    End Sub

End Class
