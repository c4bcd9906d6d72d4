''' <summary>
''' Image processing: the Process button, crop and border cleanup, the option panels of FormMarkup
''' (rotation, deskew, resolution, other, utils) and the workers behind them.
''' </summary>
Public Class ProcessingTests

    ''' <summary>
    ''' Opens bmp as the page (shown 1:1) and returns the main form.
    ''' </summary>
    Private Shared Function OpenPage(ByVal bmp As Bitmap) As Form1
        ' Sets up a one-page, 24-bit document with no markup items. PictureBox2 shows a copy of
        ' bmp at 1:1 size, so display and image pixels coincide.
        Dim f As Form1 = MainForm()
        mCount = 0
        outputbits = 24
        img = bmp
        currentpage = 1
        nrpages = 1
        f.PictureBox2.Image = New Bitmap(img)
        f.PictureBox2.Size = img.Size
        Return f
    End Function

    Private Shared Sub ClosePage(ByVal f As Form1)
        operationtype = ""
        ' pixeltool is cleared so a colour-pick or flood tool armed by a test does not carry over.
        f.pixeltool = ""
        outputbits = 24
        frmMarkup.Hide()
        frmMarkupOptions.Hide()
        f.PictureBox2.Cursor = Cursors.Default
        f.closefile()
        f.ToolStripStatusLabelError.Text = ""
    End Sub

    ''' <summary>
    ''' The page after the operation (the committed pixels).
    ''' </summary>
    Private Shared Function Page() As Bitmap
        ' The operations replace img: a crop changes its size, which a Bitmap cannot do in place.
        ' So the page has to be fetched after each operation, not held from before.
        Return img
    End Function

    Private Shared Function Filled(ByVal w As Integer, ByVal h As Integer, ByVal c As Color) As Bitmap
        ' Starts from WhiteBitmap and then clears the whole bitmap to c, so only the colour
        ' differs.
        Dim b As Bitmap = WhiteBitmap(w, h)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(c)
        End Using
        Return b
    End Function

    ''' <summary>
    ''' Opens the option panel of the operationtype as FormMarkupOptions' buttons do.
    ''' </summary>
    Private Shared Sub OpenPanel(ByVal kind As String)
        ' operationtype is set first because initiateoptionspanel shows the panel for that type,
        ' and the rotation test checks that only PanelRotation is visible.
        operationtype = kind
        frmMarkup.initiateoptionspanel()
    End Sub

    ''' <summary>
    ''' A page of text-like black bars drawn at the given angle.
    ''' </summary>
    Private Shared Function SkewedPage(ByVal angle As Single) As Bitmap
        Dim b As Bitmap = WhiteBitmap(600, 600)
        Using g As Graphics = Graphics.FromImage(b)
            ' The origin moves to the page centre before rotating, so the bars turn about
            ' (300,300) and stay on the 600 x 600 page.
            g.TranslateTransform(300, 300)
            g.RotateTransform(angle)
            ' Draws 21 bars, at y = -200 to 200 in steps of 20, each 440 wide and 6 high, like
            ' lines of text.
            For y As Integer = -200 To 200 Step 20
                g.FillRectangle(Brushes.Black, -220, y, 440, 6)
            Next
        End Using
        Return b
    End Function

    <Fact>
    Public Sub TheProcessButtonShowsTheLauncherBesideIt()
        Ui(Sub()
               Dim f As Form1 = OpenPage(WhiteBitmap(100, 100))
               f.ButtonMenuProcess.Enabled = True
               ' PerformClick does nothing on a disabled button, so the button is enabled for the
               ' click and disabled again afterwards.
               f.ButtonMenuProcess.PerformClick()
               Assert.True(frmMarkupOptions.Visible)
               ' The launcher's left edge is placed at the screen x of the Process button.
               Assert.Equal(f.ButtonMenuProcess.PointToScreen(Point.Empty).X, frmMarkupOptions.Left)
               f.ButtonMenuProcess.Enabled = False
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub CropKeepsTheInsideOfTheRectangle()
        Ui(Sub()
               Dim b As Bitmap = WhiteBitmap(200, 100)
               Using g As Graphics = Graphics.FromImage(b)
                   g.FillRectangle(Brushes.Black, 50, 20, 40, 30)
               End Using
               Dim f As Form1 = OpenPage(b)
               ' "borders1" makes cropborders crop. The rectangle is exactly the black block, so
               ' the result is 40 x 30 and black from corner to corner.
               operationtype = "borders1"
               f.cropborders(New Rectangle(50, 20, 40, 30))
               Assert.Equal(New Size(40, 30), Page().Size)
               Assert.Equal(Color.Black.ToArgb, Page().GetPixel(0, 0).ToArgb)
               Assert.Equal(Color.Black.ToArgb, Page().GetPixel(39, 29).ToArgb)
               ' After the crop the page is at 100 dpi and operationtype is cleared.
               Assert.Equal(100.0F, Page().HorizontalResolution)
               Assert.Equal("", operationtype)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub BorderCleanupWhitewashesTheOutside()
        Ui(Sub()
               Dim f As Form1 = OpenPage(Filled(100, 80, Color.Black))
               ' "borders2" makes cropborders keep the page size and whiten everything outside the
               ' rectangle. (10,10) and (70,60) are outside 20..60 x 20..50; (30,30) is inside and
               ' stays black.
               operationtype = "borders2"
               f.cropborders(New Rectangle(20, 20, 40, 30))
               Assert.Equal(New Size(100, 80), Page().Size)
               Assert.Equal(Color.White.ToArgb, Page().GetPixel(10, 10).ToArgb)
               Assert.Equal(Color.White.ToArgb, Page().GetPixel(70, 60).ToArgb)
               Assert.Equal(Color.Black.ToArgb, Page().GetPixel(30, 30).ToArgb)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub TheRotationPanelTurnsThePageClockwise()
        Ui(Sub()
               Dim b As Bitmap = WhiteBitmap(200, 100)
               Using g As Graphics = Graphics.FromImage(b)
                   ' A black 10 x 10 block sits in the top-left corner of the 200 x 100 page.
                   g.FillRectangle(Brushes.Black, 0, 0, 10, 10)
               End Using
               Dim f As Form1 = OpenPage(b)
               OpenPanel("rotation")
               Assert.True(frmMarkup.PanelRotation.Visible)
               Assert.False(frmMarkup.PanelOptions.Visible)
               Assert.False(frmMarkup.PanelOther.Visible)
               ' A clockwise quarter turn gives a 100 x 200 page and moves the top-left corner to
               ' the top right, so (5,5) maps to (95,5).
               frmMarkup.ButtonRotateClockwise.PerformClick()
               Assert.Equal(New Size(100, 200), Page().Size)
               Assert.Equal(Color.Black.ToArgb, Page().GetPixel(95, 5).ToArgb)
               Assert.Equal(Color.White.ToArgb, Page().GetPixel(5, 5).ToArgb)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub DeskewStraightensAPageDrawnAtThreeDegrees()
        Ui(Sub()
               Dim f As Form1 = OpenPage(SkewedPage(3))
               OpenPanel("deskew")
               Assert.True(frmMarkup.PanelDeskew.Visible)
               ' Opening the deskew panel sets the cross cursor, which is used for drawing a
               ' manual deskew line.
               Assert.Equal(Cursors.Cross, f.PictureBox2.Cursor)
               ' The automatic deskew reports its angle in LabelDeskew. The result is measured
               ' again with gmseDeskew and must be within half a degree of level.
               frmMarkup.ButtonDeskewAuto.PerformClick()
               Assert.Contains("3.0", frmMarkup.LabelDeskew.Text)
               Assert.True(Math.Abs(New gmseDeskew(Page()).GetSkewAngle(False)) < 0.5)

               ' manual: a line drawn along a bar at 3 degrees
               img = SkewedPage(3)
               ' The line from (0,0) to (1000,52) has a slope of 0.052, about 3 degrees, matching
               ' the bars. Afterwards the page stays 600 x 600, operationtype is cleared and the
               ' markup window is closed.
               f.deskewmanual(New Point(0, 0), New Point(1000, 52))
               Assert.True(Math.Abs(New gmseDeskew(Page()).GetSkewAngle(False)) < 0.5)
               Assert.Equal(New Size(600, 600), Page().Size)
               Assert.Equal("", operationtype)
               Assert.False(frmMarkup.Visible)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub TheResolutionPanelSetsTheDpiWithAndWithoutResampling()
        Ui(Sub()
               Dim f As Form1 = OpenPage(WhiteBitmap(100, 50, 100))
               OpenPanel("resolution")
               ' The panel opens showing the page's current horizontal dpi.
               Assert.Equal("100", frmMarkup.TextBoxResolutionH.Text)
               frmMarkup.TextBoxResolutionH.Text = "200"
               frmMarkup.TextBoxResolutionV.Text = "150"
               frmMarkup.CheckBoxResample.Checked = False
               ' Without resampling only the dpi changes, to 200 x 150, and the pixel size stays
               ' 100 x 50.
               frmMarkup.ButtonResolution.PerformClick()
               Assert.Equal(New Size(100, 50), Page().Size)
               Assert.Equal(200.0F, Page().HorizontalResolution)
               Assert.Equal(150.0F, Page().VerticalResolution)

               ' A fresh 100 dpi page is opened while the boxes still read 200 and 150.
               img = WhiteBitmap(100, 50, 100)
               frmMarkup.CheckBoxResample.Checked = True
               ' With resampling the pixels scale by the dpi ratio: 100 × 200/100 = 200 and 50 ×
               ' 150/100 = 75.
               frmMarkup.ButtonResolution.PerformClick()
               Assert.Equal(New Size(200, 75), Page().Size)
               Assert.Equal(200.0F, Page().HorizontalResolution)
               frmMarkup.CheckBoxResample.Checked = False
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub MonochromeMakesDarkPixelsBlackAndLightOnesWhite()
        Ui(Sub()
               ' The left half is dark (100,90,110) and the right half is light (200,200,200).
               ' Monochrome turns them black and white and sets outputbits to 1.
               Dim b As Bitmap = Filled(20, 10, Color.FromArgb(200, 200, 200))
               Using g As Graphics = Graphics.FromImage(b)
                   g.FillRectangle(New SolidBrush(Color.FromArgb(100, 90, 110)), 0, 0, 10, 10)
               End Using
               Dim f As Form1 = OpenPage(b)
               OpenPanel("other")
               Assert.True(frmMarkup.PanelOther.Visible)
               frmMarkup.ButtonMono.PerformClick()
               Assert.Equal(Color.Black.ToArgb, Page().GetPixel(5, 5).ToArgb)
               Assert.Equal(Color.White.ToArgb, Page().GetPixel(15, 5).ToArgb)
               Assert.Equal(1, outputbits)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub InversionGivesTheNegative()
        Ui(Sub()
               Dim f As Form1 = OpenPage(Filled(10, 10, Color.FromArgb(10, 20, 30)))
               OpenPanel("other")
               frmMarkup.ButtonInvert.PerformClick()
               ' Each channel becomes 255 minus itself: 245, 235, 225.
               Assert.Equal(Color.FromArgb(245, 235, 225).ToArgb, Page().GetPixel(5, 5).ToArgb)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub FloodingFillsAClosedShapeWithThePickedColor()
        Ui(Sub()
               ' The page is 150 dpi, with a red 5 x 5 corner and a 1-pixel black outline from 20
               ' to 60 on both axes.
               Dim b As Bitmap = WhiteBitmap(100, 100, 150)
               Using g As Graphics = Graphics.FromImage(b)
                   g.FillRectangle(Brushes.Red, 0, 0, 5, 5)
                   g.DrawRectangle(Pens.Black, 20, 20, 40, 40)
               End Using
               Dim f As Form1 = OpenPage(b)
               OpenPanel("other")

               ' colour pick of a red pixel sets the flooding colour
               frmMarkup.ButtonColorPick.PerformClick()
               ' After the colour-pick click the test closes ContextMenuStripPixels, and
               ' PictureBox2 shows cursor_pick.
               f.ContextMenuStripPixels.Close()
               Assert.Equal(cursor_pick, f.PictureBox2.Cursor)
               ' pixelclick takes image pixels. (2,2) lies in the red corner, so the flood colour
               ' and its label become red.
               f.pixelclick(New Point(2, 2))
               Assert.Equal(Color.Red.ToArgb, ColorFlooding.ToArgb)
               Assert.Equal(Color.Red.ToArgb, frmMarkup.LabelFloodColor.BackColor.ToArgb)

               frmMarkup.ButtonFlood.PerformClick()
               ' The flood starts inside the outline. It fills up to the border, so (21,59) just
               ' inside turns red, the border at (20,40) stays black and (10,40) outside stays
               ' white. The page keeps 150 dpi and the tool disarms after one click.
               f.pixelclick(New Point(40, 40))
               Assert.Equal(Color.Red.ToArgb, Page().GetPixel(40, 40).ToArgb)
               Assert.Equal(Color.Red.ToArgb, Page().GetPixel(21, 59).ToArgb)
               Assert.Equal(Color.Black.ToArgb, Page().GetPixel(20, 40).ToArgb)
               Assert.Equal(Color.White.ToArgb, Page().GetPixel(10, 40).ToArgb)
               Assert.Equal(150.0F, Page().HorizontalResolution)
               Assert.Equal("", f.pixeltool)
               ' ColorFlooding is shared, so it is put back to white.
               ColorFlooding = Color.White
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub TheAdjustmentsChangePixelsTheExpectedWay()
        Ui(Sub()
               ' contrast stretches 100..150 to 0..255
               Dim b As Bitmap = Filled(20, 10, Color.FromArgb(150, 150, 150))
               Using g As Graphics = Graphics.FromImage(b)
                   g.FillRectangle(New SolidBrush(Color.FromArgb(100, 100, 100)), 0, 0, 10, 10)
               End Using
               Dim f As Form1 = OpenPage(b)
               f.ContrastToolStripMenuItem.PerformClick()
               Assert.Equal(Color.Black.ToArgb, Page().GetPixel(5, 5).ToArgb)
               Assert.Equal(Color.White.ToArgb, Page().GetPixel(15, 5).ToArgb)

               ' Darken 1.5 (amount 50) divides by 1.5; Brighten 1.5 (amount -50) multiplies
               img = Filled(10, 10, Color.FromArgb(150, 150, 150))
               ' An amount of 50 divides by 1.5, so 150 becomes 100. Below, -50 multiplies by 1.5,
               ' so 100 becomes 150.
               f.rundarkenbrighten(50)
               Assert.Equal(100, Page().GetPixel(5, 5).R)
               img = Filled(10, 10, Color.FromArgb(100, 100, 100))
               f.rundarkenbrighten(-50)
               Assert.Equal(150, Page().GetPixel(5, 5).R)

               ' blur spreads a black dot; sharpen deepens a darker dot
               img = WhiteBitmap(10, 10)
               img.SetPixel(5, 5, Color.Black)
               f.BlurToolStripMenuItem.PerformClick()
               Assert.InRange(CInt(Page().GetPixel(5, 5).R), 1, 254)
               Assert.InRange(CInt(Page().GetPixel(6, 6).R), 1, 254)
               ' Sharpen on a 150 dot among 200 pushes the dot below 150 and its neighbour (5,6)
               ' above 200.
               img = Filled(10, 10, Color.FromArgb(200, 200, 200))
               img.SetPixel(5, 5, Color.FromArgb(150, 150, 150))
               f.SharpenToolStripMenuItem.PerformClick()
               Assert.True(Page().GetPixel(5, 5).R < 150)
               Assert.True(Page().GetPixel(5, 6).R > 200)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub RestorePageBringsBackThePageAsTheFileHoldsItAndRetrieveTheInserts()
        Ui(Sub()
               Dim folder As String = TestFolder()
               Dim file As String = Path.Combine(folder, "page.png")
               ' The file on disk holds blue while the open page is red, so a blue page after the
               ' restore shows it came from the file.
               Using b As Bitmap = Filled(30, 20, Color.Blue)
                   b.Save(file, ImageFormat.Png)
               End Using
               Dim f As Form1 = OpenPage(Filled(30, 20, Color.Red))
               ' mCount_increase adds item 1, and the next lines fill it by hand as a valid redact
               ' rectangle.
               f.mCount_increase()
               mOptions(1) = "redact"
               mPaths(1) = New Drawing2D.GraphicsPath()
               mPaths(1).AddRectangle(New Rectangle(2, 2, 5, 5))
               mvalidate(1) = True
               ' sourcefile is the file the restore reads.
               sourcefile = file
               OpenPanel("utils")
               Assert.True(frmMarkup.PanelUtils.Visible)
               frmMarkup.ButtonRestorePage.PerformClick()
               Assert.Equal(Color.Blue.ToArgb, Page().GetPixel(5, 5).ToArgb)

               ' the dropped markup comes back with Retrieve inserts
               Assert.Equal(0, mCount)
               Assert.False(mvalidate(1))
               ' Retrieve inserts brings back the dropped item, so there is one valid item again.
               frmMarkup.ButtonRetrieveInserts.PerformClick()
               Assert.Equal(1, mCount)
               Assert.True(mvalidate(1))
               ' The item and sourcefile are shared, so they are reset before closing and before
               ' the temporary folder is deleted.
               mCount = 0
               mvalidate(1) = False
               sourcefile = ""
               ClosePage(f)
               Directory.Delete(folder, True)
           End Sub)
    End Sub

End Class
