''' <summary>
''' The markup window, the drawing tools through PictureBox2's mouse, selection, mHit and the burn-in.
''' The page is 400 x 300 shown at half size, so display px × 2 = image px.
''' </summary>
Public Class MarkupTests

    ''' <summary>
    ''' Simulates one left-button gesture on PictureBox2 in display pixels: a press, a move to the
    ''' integer midpoint, a move to the end, then a release. For example, (60,40) to (10,10) moves
    ''' through (35,25), so each drawing tool gets at least one intermediate move before the
    ''' release.
    ''' </summary>
    Private Shared Sub Drag(ByVal f As Form1, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Mouse(f, "Down", x1, y1)
        Mouse(f, "Move", (x1 + x2) \ 2, (y1 + y2) \ 2)
        Mouse(f, "Move", x2, y2)
        Mouse(f, "Up", x2, y2)
    End Sub

    ''' <summary>
    ''' A white page open in markup mode (the Markup button), no items.
    ''' </summary>
    Private Shared Sub OpenPage(ByVal f As Form1)
        ' Clearing mCount starts the item list empty. img keeps the full 400 x 300 page, while
        ' PictureBox2 gets a separate 200 x 150 scaled bitmap, which is what gives the half-size
        ' display.
        mCount = 0
        img = WhiteBitmap(400, 300)
        f.PictureBox2.Image = New Bitmap(img, 200, 150)
        f.PictureBox2.Size = New Size(200, 150)
        ' startmarkup enters markup mode. The first test shows it sets operationtype to "markup",
        ' shows the palette with PanelOptions and selects RadioButtonOptions12, the select tool.
        f.startmarkup()
    End Sub

    ''' <summary>
    ''' Puts back the shared globals and forms that a test changes, so the next test, which calls
    ''' MainForm again, starts with no items, no mode, the select tool and an empty status label.
    ''' </summary>
    Private Shared Sub ClosePage(ByVal f As Form1)
        mCount = 0
        operationtype = ""
        ' The select tool is checked before the palette is hidden, so no drawing tool stays armed
        ' for the next test.
        frmMarkup.RadioButtonOptions12.Checked = True
        frmMarkup.Hide()
        frmresize.Hide()
        frmConfirmation.Hide()
        ' frmShapes is only hidden when it exists and is not disposed, because a test that never
        ' picked the outline tool may not have created it.
        If frmShapes IsNot Nothing AndAlso Not frmShapes.IsDisposed Then frmShapes.Hide()
        f.PictureBox2.Image = Nothing
        img = Nothing
        f.ToolStripStatusLabelError.Text = ""
    End Sub

    <Fact>
    Public Sub TheMarkupButtonShowsThePaletteAndAToolSetsItsCursorAndHelp()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenPage(f)
               Assert.Equal("markup", operationtype)
               Assert.True(frmMarkup.Visible)
               Assert.True(frmMarkup.PanelOptions.Visible)
               Assert.True(frmMarkup.RadioButtonOptions12.Checked)
               Assert.NotNull(gpb)
               ' Option 4 is the line tool. Picking it puts line help in Label1 and shows
               ' Colorlines as the current colour.
               frmMarkup.RadioButtonOptions4.Checked = True
               Assert.Contains("line", frmMarkup.Label1.Text)
               Assert.Equal(Colorlines, frmMarkup.LabelOptionsColor.BackColor)
               ' Going back to option 12 sets the default cursor and select help, and leaves no
               ' error in the status label.
               frmMarkup.RadioButtonOptions12.Checked = True
               Assert.Equal(Cursors.Default, f.PictureBox2.Cursor)
               Assert.Contains("Select", frmMarkup.Label1.Text)
               Assert.Equal("", f.ToolStripStatusLabelError.Text)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub ARedactRectangleBecomesAnItemInImagePixelsAndBurnsIn()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenPage(f)
               ' Option 1 is the redact tool.
               frmMarkup.RadioButtonOptions1.Checked = True
               ' The drag runs from the lower right to the upper left. Display (10,10)-(60,40)
               ' becomes image (20,20) with size 100 x 60, so a backwards drag still gives a
               ' positive rectangle.
               Drag(f, 60, 40, 10, 10)
               ' Items are numbered from 1, so the first item sits at index 1 of mOptions, mPaths,
               ' mColors, mArray and mvalidate.
               Assert.Equal(1, mCount)
               Assert.Equal("redact", mOptions(1))
               Assert.Equal(New RectangleF(20, 20, 100, 60), mPaths(1).GetBounds())
               Assert.Equal(ColorRedact, mColors(1))
               ' Column 5 of mArray holds the line thickness the item was drawn with.
               Assert.Equal(LineThickness, CInt(mArray(1, 5)))
               Assert.True(mvalidate(1))
               Assert.Equal(1, currentitem)
               ' A new item enables Undo, and Redo stays disabled because nothing has been undone.
               Assert.True(f.ButtonMenuUndo.Enabled)
               Assert.False(f.ButtonMenuRedo.Enabled)
               Assert.True(frmMarkup.RadioButtonOptions12.Checked)
               ' savemarkup burns the items into temp in image pixels. (70,50) lies inside 20..120
               ' x 20..80, and (130,50) lies just to its right.
               f.savemarkup()
               Assert.Equal(ColorRedact.ToArgb(), temp.GetPixel(70, 50).ToArgb())
               Assert.Equal(Color.White.ToArgb(), temp.GetPixel(130, 50).ToArgb())
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub AHighlightRectangleIsAHighlightItemAndAClickMakesNone()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenPage(f)
               ' Option 2 is the highlight tool.
               frmMarkup.RadioButtonOptions2.Checked = True
               ' A drag of 1 display pixel each way creates no item, so mCount stays 0.
               Drag(f, 10, 10, 11, 11)
               Assert.Equal(0, mCount)
               ' Display (10,10)-(90,20) becomes image (20,20) with size 160 x 20.
               Drag(f, 10, 10, 90, 20)
               Assert.Equal("highlight", mOptions(1))
               Assert.Equal(ColorHighlight, mColors(1))
               Assert.Equal(New RectangleF(20, 20, 160, 20), mPaths(1).GetBounds())
               ' on white the fill is opaque and the ink stays on top of it
               Using g As Graphics = Graphics.FromImage(img)
                   ' A black square at image 50..60 x 25..35 is drawn into img inside the
                   ' highlight, so the burn-in has dark ink under it.
                   g.FillRectangle(Brushes.Black, 50, 25, 10, 10)
               End Using
               f.savemarkup()
               ' The white pixel at (100,30) takes the highlight colour, and the black pixel at
               ' (55,30) stays black, so the highlight does not cover the ink.
               Assert.Equal(ColorHighlight.ToArgb(), temp.GetPixel(100, 30).ToArgb())
               Assert.Equal(Color.Black.ToArgb(), temp.GetPixel(55, 30).ToArgb())
               ' a flat drag gives a highlight with no height, which cannot be burnt in: E131
               OpenPage(f)
               frmMarkup.RadioButtonOptions2.Checked = True
               ' Both ends have y = 60, so the rectangle has zero height.
               Drag(f, 10, 60, 90, 60)
               ' The status label is cleared first, so the assertion sees only the code that this
               ' savemarkup sets.
               f.ToolStripStatusLabelError.Text = ""
               f.savemarkup()
               Assert.Equal("E131", f.ToolStripStatusLabelError.Text)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub AnOutlineTakesTheShapePickedInFormShapes()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenPage(f)
               ' Choosing the outline tool (option 3) shows frmShapes.
               frmMarkup.RadioButtonOptions3.Checked = True
               Assert.True(frmShapes.Visible)
               ' the ellipse band of the shape strip
               CallPrivate(frmShapes, "PictureBox1_MouseUp", frmShapes.PictureBox1, New MouseEventArgs(MouseButtons.Left, 1, 10, 50, 0))
               Assert.Equal(1, shapetype)
               Drag(f, 10, 10, 60, 40)
               Assert.Equal("outline", mOptions(1))
               ' Column 3 of mArray records the shapetype in force when the item was made.
               Assert.Equal(1, CInt(mArray(1, 3)))
               ' mRects keeps the item's bounds as an integer Rectangle in image pixels.
               Assert.Equal(New Rectangle(20, 20, 100, 60), mRects(1))
               ' More than four path points means the outline is a curve and not a plain
               ' rectangle.
               Assert.True(mPaths(1).PointCount > 4)
               ' shapetype is shared, so it is set back to 0 for later outline tests.
               shapetype = 0
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub ALineAndAFreehandStrokeAreKeptInImagePixels()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenPage(f)
               frmMarkup.RadioButtonOptions4.Checked = True
               ' The line runs from display (10,10) to (50,30), so its first and last path points
               ' are image (20,20) and (100,60).
               Drag(f, 10, 10, 50, 30)
               Assert.Equal("line", mOptions(1))
               Assert.Equal(New PointF(20, 20), mPaths(1).PathPoints(0))
               Assert.Equal(New PointF(100, 60), mPaths(1).GetLastPoint())
               frmMarkup.RadioButtonOptions7.Checked = True
               ' The freehand stroke is driven by raw mouse calls through display (100,100),
               ' (110,100) and (120,110). Doubled, these span image 200..240 x 200..220, which are
               ' the asserted bounds.
               Mouse(f, "Down", 100, 100)
               Mouse(f, "Move", 110, 100)
               Mouse(f, "Move", 120, 110)
               Mouse(f, "Up", 120, 110)
               Assert.Equal(2, mCount)
               Assert.Equal("freehand", mOptions(2))
               Assert.Equal(Colorlines, mColors(2))
               Assert.Equal(New RectangleF(200, 200, 40, 20), mPaths(2).GetBounds())
               ' a negative bulge bows a line into an arc on the other side, drawn and burnt in
               frmMarkup.RadioButtonOptions4.Checked = True
               ' The third item is a flat line from display (20,50) to (40,50), which is image
               ' (40,100) to (80,100) with its midpoint at (60,100).
               Drag(f, 20, 50, 40, 50)
               ' Column 13 of the third item is given a negative value to bow the line.
               mArray(3, 13) = -20
               f.ToolStripStatusLabelError.Text = ""
               ' Refresh makes PictureBox2 repaint, so the bowed line goes through the screen
               ' drawing before savemarkup.
               f.PictureBox2.Refresh()
               f.savemarkup()
               Assert.Equal("", f.ToolStripStatusLabelError.Text)
               ' The check uses Xor. Exactly one of (60,60), 40 px above the midpoint, and
               ' (60,140), 40 px below it, must be inked, so the arc bulges to one side only; the
               ' test does not fix which side.
               Assert.True(temp.GetPixel(60, 60).ToArgb() <> Color.White.ToArgb() Xor temp.GetPixel(60, 140).ToArgb() <> Color.White.ToArgb())
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub APathOfThreeClicksIsMadeByTheConfirmationOK()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenPage(f)
               frmMarkup.RadioButtonOptions5.Checked = True
               ' The path tool (option 5) takes each point as a click, a press and a release in
               ' the same place, with no drag.
               For Each p As Point In New Point() {New Point(10, 10), New Point(50, 10), New Point(50, 40)}
                   Mouse(f, "Down", p.X, p.Y)
                   Mouse(f, "Up", p.X, p.Y)
               Next
               ' After the third click the confirmation window is open and linepath holds the
               ' three points still to be committed.
               Assert.True(frmConfirmation.Visible)
               Assert.Equal(3, linepath.PointCount)
               frmConfirmation.confirmpath(False)
               Assert.Equal("path", mOptions(1))
               ' Distinct drops repeated points in the committed path before comparing. The
               ' display points (10,10), (50,10) and (50,40) are doubled to image pixels.
               Assert.Equal(New PointF() {New PointF(20, 20), New PointF(100, 20), New PointF(100, 80)}, mPaths(1).PathPoints.Distinct().ToArray())
               Assert.False(frmConfirmation.Visible)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub AClickSelectsAnItemAndOpensFormResizeAClickBesideDeselects()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenPage(f)
               frmMarkup.RadioButtonOptions1.Checked = True
               ' The redact item covers image 20..120 x 20..80.
               Drag(f, 10, 10, 60, 40)
               f.PictureBox2.Refresh()
               ' currentitem is cleared after drawing, so the next assertion shows the click
               ' itself selects item 1.
               currentitem = 0
               ' Display (30,20) is image (60,40), inside the item.
               Mouse(f, "Down", 30, 20)
               Mouse(f, "Up", 30, 20)
               Assert.Equal(1, currentitem)
               Assert.True(frmresize.Visible)
               ' Display (150,120) is image (300,240), outside every item. A click there deselects
               ' and hides frmresize.
               Mouse(f, "Down", 150, 120)
               Mouse(f, "Up", 150, 120)
               Assert.False(frmresize.Visible)
               Assert.Equal("", f.ToolStripStatusLabelError.Text)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub DraggingASelectedItemMovesIt()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenPage(f)
               frmMarkup.RadioButtonOptions1.Checked = True
               Drag(f, 10, 10, 60, 40)
               f.PictureBox2.Refresh()
               ' The drag starts inside the selected item and moves 10 x 5 display pixels, which
               ' is 20 x 10 image pixels. The bounds shift from (20,20) to (40,30) and keep the
               ' size 100 x 60.
               Drag(f, 30, 20, 40, 25)
               Assert.Equal(New RectangleF(40, 30, 100, 60), mPaths(1).GetBounds())
               Assert.True(frmresize.Visible)
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub MHitFindsValidItemsAndAlternatesBetweenTwoOverlapping()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenPage(f)
               frmMarkup.RadioButtonOptions1.Checked = True
               ' Item 1 covers image 20..120 x 20..80.
               Drag(f, 10, 10, 60, 40)
               frmMarkup.RadioButtonOptions1.Checked = True
               ' Item 2 covers image 80..180 x 60..120, so the two items overlap in 80..120 x
               ' 60..80.
               Drag(f, 40, 30, 90, 60)
               f.PictureBox2.Refresh()
               ' mHit takes image pixels and returns an item number, or 0 when nothing is hit.
               ' (30,30) lies only in item 1.
               Assert.Equal(1, f.mHit(30, 30))
               Assert.Equal(0, f.mHit(300, 20))
               ' lasthit is reset so the alternation below starts from a known state.
               lasthit = 0
               ' (100,70) is in the overlap. Repeated calls return 1, 2, 1, because each call
               ' moves on from the item it hit last.
               Assert.Equal(1, f.mHit(100, 70))
               Assert.Equal(2, f.mHit(100, 70))
               Assert.Equal(1, f.mHit(100, 70))
               ' An item with mvalidate False is skipped, so the same point now hits nothing.
               mvalidate(1) = False
               Assert.Equal(0, f.mHit(30, 30))
               ClosePage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub AHatchFillNoLongerClipsTheItemsBurntAfterIt()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               OpenPage(f)
               frmMarkup.RadioButtonOptions3.Checked = True
               ' Outline item 1 covers image 20..80 x 20..80, and column 6 of mArray is set to 3
               ' as its fill.
               Drag(f, 10, 10, 40, 40)
               mArray(1, 6) = 3
               frmMarkup.RadioButtonOptions1.Checked = True
               ' The redact item 2 covers image 200..300 x 200..280 and is burnt after the hatched
               ' item.
               Drag(f, 100, 100, 150, 140)
               ' diagonal hatch lines reach a shape in the lower right of the page too
               frmMarkup.RadioButtonOptions3.Checked = True
               ' Outline item 3 covers image 320..390 x 110..190, with fill 6 set in the next
               ' line.
               Drag(f, 160, 55, 195, 95)
               mArray(3, 6) = 6
               f.savemarkup()
               ' (250,250) inside item 2 must be the full redact colour, which shows the hatch on
               ' item 1 did not clip it.
               Assert.Equal(ColorRedact.ToArgb(), temp.GetPixel(250, 250).ToArgb())
               Dim hatched As Integer = 0
               ' Row 150 from x 330 to 380 lies inside item 3. More than 5 non-white pixels there
               ' shows the hatch lines reach this lower-right shape.
               For x As Integer = 330 To 380
                   If temp.GetPixel(x, 150).ToArgb() <> Color.White.ToArgb() Then hatched += 1
               Next
               Assert.True(hatched > 5, "hatched " & hatched)
               ClosePage(f)
           End Sub)
    End Sub

End Class
