''' <summary>
''' Exercises Form1's copy, crop, clip and paste paths on the UI thread through Ui, each test
''' building its page with OpenDrawnPage or its own bitmap and resetting the shared globals (img,
''' operationtype, centeredcrop, the status label) afterwards. Rectangles and paths given to
''' cropimage and clipimage are in image pixels, while PictureBox2 shows the page at half size, so
''' display coordinates are doubled to reach the image. Tests that open, paste or capture images
''' point xmlfolder at a test folder and restore it in Finally. Error cases check that the open
''' image stays the same object and that the status label carries the error code.
''' </summary>
Public Class CopyPasteTests

    ''' <summary>
    ''' Opens a 200 x 100 page at 150 dpi (white, a red block at 20,10 60x40, a blue one at
    ''' 100,50 50x30), shown at half size, so ratiox = ratioy = 2.
    ''' </summary>
    Private Sub OpenDrawnPage(ByVal f As Form1)
        Dim b As Bitmap = WhiteBitmap(200, 100, 150)
        Using g As Graphics = Graphics.FromImage(b)
            g.FillRectangle(Brushes.Red, 20, 10, 60, 40)
            g.FillRectangle(Brushes.Blue, 100, 50, 50, 30)
        End Using
        img = b
        ' The display bitmap is a separate half-size copy, so PictureBox2 shows 100 x 50 pixels
        ' for the 200 x 100 page.
        f.PictureBox2.Image = New Bitmap(b, 100, 50)
        f.PictureBox2.Size = New Size(100, 50)
        f.PictureBox2.Location = New Point(0, 0)
    End Sub

    Private Sub CloseTestPage(ByVal f As Form1)
        ' These are globals shared by all tests, so clearing them keeps a crop mode, a centred
        ' crop or an old error code from leaking into the next test.
        img = Nothing
        f.PictureBox2.Image = Nothing
        operationtype = ""
        centeredcrop = False
        f.ToolStripStatusLabelError.Text = ""
    End Sub

    Private Function ReadBack(ByVal file As String) As Bitmap
        ' The bytes are read into memory before decoding, so the file is not kept open by the
        ' returned bitmap.
        Return CType(Image.FromStream(New MemoryStream(IO.File.ReadAllBytes(file))), Bitmap)
    End Function

    <Fact>
    Public Sub TheCopyButtonShowsItsMenuWithCopyOnlyForAnOpenImageAndPasteOnlyForAClipboardImage()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               ' With only text on the clipboard and no page open, both Copy and Paste must be
               ' disabled; opening the page then enables Copy.
               Clipboard.SetText("no image")
               f.ButtonMenuCopy.PerformClick()
               Assert.True(f.ContextMenuStripCopy.Visible)
               Assert.False(f.CopyToolStripMenuItem.Enabled)
               Assert.False(f.PasteToolStripMenuItem.Enabled)
               f.ContextMenuStripCopy.Close()
               OpenDrawnPage(f)
               f.ButtonMenuCopy.PerformClick()
               Assert.True(f.CopyToolStripMenuItem.Enabled)
               f.ContextMenuStripCopy.Close()
               CloseTestPage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub ARectangleDraggedBackwardsIsCopiedToAFileAsIsOrCentredOnABlankSheet()
        Dim f As Form1 = MainForm()
        Dim d As String = TestFolder()
        Ui(Sub()
               OpenDrawnPage(f)
               ' dragged from the red block's bottom right to its top left
               Dim c As Bitmap = f.cropimage(New Rectangle(80, 50, -60, -40))
               Assert.Equal(150, CInt(c.HorizontalResolution))
               f.sendcrop(c, Path.Combine(d, "crop.png"))
               Dim b As Bitmap = ReadBack(Path.Combine(d, "crop.png"))
               Assert.Equal(New Size(60, 40), b.Size)
               Assert.Equal(150, CInt(b.HorizontalResolution))
               Assert.Equal(Color.Red.ToArgb, b.GetPixel(0, 0).ToArgb)
               Assert.Equal(Color.Red.ToArgb, b.GetPixel(59, 39).ToArgb)

               ' With centeredcrop the 60 x 40 crop sits in the middle of a page-sized 200 x 100
               ' sheet: left (200-60)/2 = 70 and top (100-40)/2 = 30, so red fills 70..129 by
               ' 30..69 and the pixels just outside are white.
               centeredcrop = True
               f.sendcrop(f.cropimage(New Rectangle(20, 10, 60, 40)), Path.Combine(d, "centred.tif"))
               b = ReadBack(Path.Combine(d, "centred.tif"))
               Assert.Equal(New Size(200, 100), b.Size)
               Assert.Equal(150, CInt(b.VerticalResolution))
               Assert.Equal(Color.Red.ToArgb, b.GetPixel(70, 30).ToArgb)
               Assert.Equal(Color.Red.ToArgb, b.GetPixel(129, 69).ToArgb)
               Assert.Equal(Color.White.ToArgb, b.GetPixel(69, 29).ToArgb)
               Assert.Equal(Color.White.ToArgb, b.GetPixel(130, 70).ToArgb)
               CloseTestPage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub ACropBeyondTheImageIsCutToItAndAClickKeepsTheCropMode()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenDrawnPage(f)
               ' A rectangle at 150,70 sized 300 x 300 is cut to the 200 x 100 page, leaving 50 x
               ' 30; one starting at x 300 lies wholly outside and gives Nothing.
               Assert.Equal(New Size(50, 30), f.cropimage(New Rectangle(150, 70, 300, 300)).Size)
               Assert.Null(f.cropimage(New Rectangle(300, 10, 20, 20)))
               operationtype = "crop"
               ' A zero-size selection, as from a plain click, must keep operationtype "crop" and
               ' set no error code.
               f.cropselection(New Rectangle(40, 40, 0, 0))
               Assert.Equal("crop", operationtype)
               Assert.Equal("", f.ToolStripStatusLabelError.Text)
               CloseTestPage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub FreehandAndPolygonClipsKeepThePixelsInsideAndLeaveWhiteOutside()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenDrawnPage(f)
               ' freehand: an outline round the red block, closed by the mouse code
               Dim p As New Drawing2D.GraphicsPath
               ' The ellipse fills the red block's bounds, so the clip is 60 x 40; its centre
               ' (30,20) is red, while the corners (1,1) and (58,38) lie outside the ellipse and
               ' come out white.
               p.AddEllipse(20, 10, 60, 40)
               Dim b As Bitmap = f.clipimage(p)
               Assert.Equal(New Size(60, 40), b.Size)
               Assert.Equal(Color.Red.ToArgb, b.GetPixel(30, 20).ToArgb)
               Assert.Equal(Color.White.ToArgb, b.GetPixel(1, 1).ToArgb)
               Assert.Equal(Color.White.ToArgb, b.GetPixel(58, 38).ToArgb)

               ' polygon, as FormConfirmation builds freehandpath2 from linepath x ratio
               Dim q As New Drawing2D.GraphicsPath
               ' The triangle (10,5), (90,5), (10,45) in display pixels becomes (20,10), (180,10),
               ' (20,90) on the image, giving a 160 x 80 clip. Clip pixel (20,15) is image
               ' (40,25), inside both the triangle and the red block. Clip pixel (120,60) is image
               ' (140,70), past the hypotenuse (x 60 at y 70), so it is white even though it lies
               ' in the blue block.
               q.AddLine(10, 5, 90, 5)
               q.AddLine(90, 5, 10, 45)
               q.CloseFigure()
               Dim mtx As New Drawing2D.Matrix
               mtx.Scale(CSng(ratiox), CSng(ratioy))
               q.Transform(mtx)
               b = f.clipimage(q)
               Assert.Equal(New Size(160, 80), b.Size)
               Assert.Equal(Color.Red.ToArgb, b.GetPixel(20, 15).ToArgb)
               Assert.Equal(Color.White.ToArgb, b.GetPixel(120, 60).ToArgb)

               ' two points give an empty path: nothing to copy
               Assert.Null(f.clipimage(New Drawing2D.GraphicsPath))
               CloseTestPage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub TheSpecFrameHasThePhysicalSizeOnScreenAndCropsWhatLiesUnderIt()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               ' A 1200 x 900 page at 300 dpi shown at 600 x 450 gives a display ratio of 2.
               img = WhiteBitmap(1200, 900, 300)
               f.PictureBox2.Image = New Bitmap(img, 600, 450)
               f.PictureBox2.Size = New Size(600, 450)
               f.PictureBox2.Location = New Point(0, 0)
               frmWindowSize = New FormWindowSize
               frmWindowSize.Show()
               frmWindowSize.TextBoxWidth.Text = "2"
               frmWindowSize.TextBoxHeight.Text = "1"
               frmWindowSize.TextBoxResolution.Text = "300"
               frmWindowSize.ButtonOK.PerformClick()

               ' 2 in x 300 dpi = 600 image px, shown at half size
               Assert.True(frminvisible.Visible)
               Assert.Equal(New Size(300, 150), frminvisible.Size)
               Assert.Equal("2:1:300", CStr(frminvisible.Tag))
               Assert.True(frmCrop.Visible)

               Dim o As Point = f.PictureBox2.PointToScreen(New Point(0, 0))
               ' The frame sits 50,20 display pixels from the image's corner, which is 100,40 on
               ' the image; one extra display pixel of width makes it 301 x 150 on screen, so 602
               ' x 300 on the image.
               frminvisible.Location = New Point(o.X + 50, o.Y + 20)
               frminvisible.Width += 1
               Assert.Equal(New Rectangle(100, 40, 602, 300), f.framerectangle())

               ' widthlastcopy is zeroed first, so the 602 can only come from this crop; after a
               ' crop to the clipboard the frame must be hidden.
               widthlastcopy = 0
               frmCrop.RadioButtonClipboard.Checked = True
               frmCrop.ButtonSave.PerformClick()
               Assert.Equal(602, widthlastcopy)
               Assert.Equal(300, resolutionlastcopy)
               Assert.False(frminvisible.Visible)
               CloseTestPage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub CopyVisibleAndCopyWholeImageRememberTheWidthAndResolutionOfTheCopy()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenDrawnPage(f)
               ' Copying the whole page records its 200 pixel width and 150 dpi.
               f.copywholeimage()
               Assert.Equal(200, widthlastcopy)
               Assert.Equal(150, resolutionlastcopy)

               ' scrolled 40 display px to the right
               f.PictureBox2.Left = -40
               Dim cp As New FormCopyPaste
               cp.Show()
               cp.ButtonCopyVisible.PerformClick()
               ' With PictureBox2 at -40, the visible part starts at display x 40, leaving 60 of
               ' the 100 display pixels; that is capped by the panel's width and doubled, for
               ' example 60 * 2 = 120.
               Assert.Equal(Math.Min(f.Panel1.ClientSize.Width, 60) * 2, widthlastcopy)
               CloseTestPage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub PasteWithoutAClipboardImageLeavesTheOpenImage()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenDrawnPage(f)
               Dim before As Image = img
               Clipboard.SetText("no image")
               ' With no image on the clipboard, img must remain the same object and the status
               ' shows E804.
               f.PastefromClipboard()
               Assert.Same(before, img)
               Assert.Equal("E804", f.ToolStripStatusLabelError.Text)
               CloseTestPage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub APastedImageOpensAtTheLastCopyResolutionOutsideTheRecentFiles()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               Dim old As String = xmlfolder
               xmlfolder = TestFolder()
               Try
                   f.closefile()
                   ' The pasted 96 dpi bitmap takes the 120 dpi of the last copy and is not added
                   ' to the recent files.
                   resolutionlastcopy = 120
                   f.pasteimage(WhiteBitmap(80, 60, 96))
                   Assert.Equal(New Size(80, 60), img.Size)
                   Assert.Equal(120, CInt(img.HorizontalResolution))
                   Assert.DoesNotContain(currentfile, arrayrecentfiles)
               Finally
                   f.closefile()
                   xmlfolder = old
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub APasteDeclinedAtTheCloseQuestionLeavesTheOpenImageAndItsSource()
        Dim f As Form1 = MainForm()
        Dim d As String = TestFolder()
        Ui(Sub()
               Dim old As String = xmlfolder
               xmlfolder = d
               Try
                   Dim a As String = Path.Combine(d, "a.png")
                   WhiteBitmap(40, 30).Save(a, ImageFormat.Png)
                   Assert.True(f.loadfile(a))
                   'an edited page not yet saved
                   WhiteBitmap(40, 30).Save(Path.Combine(tempfoldermultipage, "page1.png"), ImageFormat.Png)
                   filesaved = False
                   AnswerNextMessage(DialogResult.No)
                   f.pasteimage(WhiteBitmap(80, 60))
                   Assert.Equal(a, currentfile)
                   Assert.Equal(a, sourcefile)
                   Assert.Equal(40, img.Width)
                   Assert.False(excluderecentfiles)
               Finally
                   f.closefile()
                   xmlfolder = old
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub TheScreenCaptureOpensTheShotReadyToCrop()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               Dim old As String = xmlfolder
               xmlfolder = TestFolder()
               Try
                   f.closefile()
                   ' OK on the capture window must open a shot of the primary screen named
                   ' screenshot.png, already in crop mode with the cross cursor and outside the
                   ' recent files.
                   f.ButtonMenuScreenshot.PerformClick()
                   Assert.True(frmScreen.Visible)
                   frmScreen.ButtonOK.PerformClick()
                   Assert.Equal(Screen.PrimaryScreen.Bounds.Size, img.Size)
                   Assert.Equal("screenshot.png", Path.GetFileName(currentfile))
                   Assert.Equal("crop", operationtype)
                   Assert.Equal(Cursors.Cross, f.PictureBox2.Cursor)
                   Assert.DoesNotContain(currentfile, arrayrecentfiles)
               Finally
                   f.closefile()
                   ' The capture leaves the global operationtype set to "crop", so it is cleared
                   ' here.
                   operationtype = ""
                   xmlfolder = old
               End Try
           End Sub)
    End Sub

End Class
