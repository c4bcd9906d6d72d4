''' <summary>
''' Text, curved text, image, barcode and stamp items, made through the hooks the mouse
''' calls and burnt in through savemarkup.
''' </summary>
Public Class TextItemTests

    ''' <summary>
    ''' A white page of the given size and dpi as the open image, shown at half size.
    ''' </summary>
    Private Shared Sub openpage(ByVal f As Form1, ByVal w As Integer, ByVal h As Integer, ByVal dpi As Single)
        img = WhiteBitmap(w, h, dpi)
        ' The display copy is half size by integer division, so 1500 x 1000 shows as 750 x 500,
        ' while img keeps its full size and dpi.
        f.PictureBox2.Image = New Bitmap(img, w \ 2, h \ 2)
        ' mCount 0 starts with no items, and operationtype is set to "markup".
        mCount = 0
        operationtype = "markup"
    End Sub

    Private Shared Sub closepage(ByVal f As Form1)
        ' Each used slot is marked invalid before the count is zeroed, so the next test's slot 1
        ' does not start valid; the curved text test asserts mvalidate(1) False before it makes an
        ' item.
        For i As Integer = 1 To mCount
            mvalidate(i) = False
        Next
        mCount = 0
        currentitem = 0
        operationtype = ""
        f.PictureBox2.Image = Nothing
        img = Nothing
        ' frmcurb is checked for Nothing because only curved text shows it; frmBarcode is hidden
        ' directly, since the start test asserts it exists.
        If frmcurb IsNot Nothing Then frmcurb.Hide()
        frmBarcode.Hide()
    End Sub

    ''' <summary>
    ''' Burns the items in; the page with them is img once savetemppage commits, else temp.
    ''' </summary>
    Private Shared Function burnin(ByVal f As Form1) As Bitmap
        f.savemarkup()
        ' A commit empties the list, so mCount 0 tells which bitmap holds the burnt page.
        Return If(mCount = 0, CType(img, Bitmap), temp)
    End Function

    Private Shared Function dark(ByVal b As Bitmap, ByVal x As Integer, ByVal y As Integer) As Boolean
        Dim c As Color = b.GetPixel(x, y)
        ' CInt on R makes the sum an Integer, so three bytes can add past 255; dark means under
        ' 300 of 765. For example, mid grey 128, 128, 128 sums to 384 and is not dark.
        Return CInt(c.R) + c.G + c.B < 300
    End Function

    <Fact>
    Public Sub ATextDrawnAlongALineBurnsInAtThatAngle()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f, 1500, 1000, 300)
               ' Tool 6 shows the text input window, and the text must be in it before inserttext
               ' runs.
               f.starttool(6)
               Assert.True(frmtextinput.Visible)
               frmtextinput.TextBox1.Text = "WWWWWWWW"
               ' a drag at 30 degrees below the level
               Dim p1 As New Point(200, 200)
               ' The offset (866, 500) is 1000 pixels at 30 degrees, since cos 30 is about 0.866
               ' and sin 30 is 0.5; the item takes 30 as its angle in mArray(1, 2).
               f.inserttext(p1, New Point(200 + 866, 200 + 500))
               Assert.Equal(1, mCount)
               Assert.Equal("text", mOptions(1))
               Assert.Equal(30.0F, mArray(1, 2))
               Assert.True(mvalidate(1))
               ' The font size is compared to one decimal place.
               Assert.Equal(36.0F, mFonts(1).Size, 1)
               Assert.False(frmtextinput.Visible)
               Dim h As Single = mFonts(1).Height
               Dim len As Single = mPaths(1).GetBounds.Width
               Dim b As Bitmap = burnin(f)
               Dim along, level As Integer
               ' t from 40 to 100 samples s from 20% to 50% of the path's width, and n is h / 2
               ' plus -12 to 12 in steps of 3 across the line. Each (s, n) is tested once rotated
               ' by 30 degrees, along (0.866, 0.5) and across (-0.5, 0.866), and once unrotated,
               ' giving 549 samples each.
               For t As Integer = 40 To 100
                   Dim s As Single = len * t / 200
                   For d As Integer = -4 To 4
                       Dim n As Single = h / 2 + d * 3
                       If dark(b, p1.X + s * 0.866 - n * 0.5, p1.Y + s * 0.5 + n * 0.866) Then along += 1
                       If dark(b, p1.X + s, p1.Y + n) Then level += 1
                   Next
               Next
               ' The rotated samples must hit over 80 dark pixels and the level ones under a
               ' quarter of that, so the text must lie along the drag rather than level.
               Assert.True(along > 80, "along " & along)
               Assert.True(level < along / 4, "level " & level)
               closepage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub TextNeedsTextAndAClickGivesLevelText()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f, 400, 300, 100)
               f.starttool(6)
               frmtextinput.TextBox1.Text = "  "
               ' Blank text makes no item; a click with equal start and end points gives angle 0
               ' and a path starting at the click.
               f.inserttext(New Point(10, 10), New Point(10, 10))
               Assert.Equal(0, mCount)
               frmtextinput.TextBox1.Text = "Hello"
               f.inserttext(New Point(10, 10), New Point(10, 10))
               Assert.Equal(0.0F, mArray(1, 2))
               Assert.Equal(New PointF(10, 10), mPaths(1).GetBounds.Location)
               ' The text is kept in textrecall1, and the options switch to RadioButtonOptions12.
               Assert.Equal("Hello", textrecall1)
               Assert.True(frmMarkup.RadioButtonOptions12.Checked)
               closepage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub ACurvedTextFromAChordIsMadeByOKAndDrawnOpaque()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f, 1200, 1200, 100)
               ' the swatch shows and picks Colorlines for this tool, and the new text takes it
               Dim was As Color = Colorlines
               Colorlines = Color.Red
               frmMarkup.RadioButtonOptions10.Checked = True
               Assert.Equal(Color.Red, frmMarkup.LabelOptionsColor.BackColor)
               f.insertcurvedtext(New Point(300, 500), New Point(700, 500))
               Colorlines = was
               frmMarkup.RadioButtonOptions12.Checked = True
               ' The chord opens frmcurb with its OK button showing.
               Assert.True(frmcurb.Visible)
               Assert.True(frmcurb.ButtonTextOK.Visible)
               ' OK with blank text only beeps and waits: no warning box follows, no item is made
               frmcurb.Textbox1.Text = "   "
               Dim answer As Timer = AnswerNextMessage(DialogResult.OK)
               frmcurb.ButtonTextOK.PerformClick()
               ' AnswerNextMessage disposes its timer once it answers a box, so a timer that is
               ' still enabled shows that no box appeared.
               Assert.True(answer.Enabled)
               answer.Dispose()
               Assert.True(frmcurb.Visible)
               Assert.False(mvalidate(1))
               frmcurb.Textbox1.Text = "CURVED"
               frmcurb.ButtonTextOK.PerformClick()
               ' With text entered, OK makes item 1 in red at the chord's start point (300, 500)
               ' and hides frmcurb.
               Assert.Equal(1, mCount)
               Assert.Equal("curved text", mOptions(1))
               Assert.Equal(Color.Red.ToArgb(), mColors(1).ToArgb())
               Assert.True(mvalidate(1))
               Assert.False(frmcurb.Visible)
               Assert.Equal(New PointF(300, 500), mPaths(1).GetBounds.Location)
               ' a rotated curved text keeps its rotation in column 9, its opacity (4) stays opaque
               completecurvedtext(300, 500, 30, New Point(0, 0))
               Assert.Equal(30.0F, mArray(1, 9))
               Assert.Equal(0.0F, mArray(1, 4))
               ' an edit with an empty diameter box fails with E118 and keeps the item
               Dim diameter As String = frmcurb.TextBoxDiameter.Text
               frmcurb.TextBoxDiameter.Text = ""
               completecurvedtext(300, 500, 30, New Point(0, 0))
               ' The diameter text is put back before the asserts, so a failing assert still
               ' leaves frmcurb usable for later tests.
               frmcurb.TextBoxDiameter.Text = diameter
               Assert.Equal("E118", f.ToolStripStatusLabelError.Text)
               Assert.Equal(1, mCount)
               Dim r As RectangleF = mPaths(1).GetBounds
               Dim b As Bitmap = burnin(f)
               ' The score 255 - R + G + B is 0 for pure red, 510 for white and at most 765; a
               ' minimum under 60 inside the item's bounds means some pixel is nearly pure red,
               ' not blended with the white page.
               Dim reddest As Integer = 765
               For x As Integer = r.X To r.Right - 1
                   For y As Integer = r.Y To r.Bottom - 1
                       Dim c As Color = b.GetPixel(x, y)
                       reddest = Math.Min(reddest, 255 - CInt(c.R) + c.G + c.B)
                   Next
               Next
               Assert.True(reddest < 60, "reddest " & reddest)
               closepage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub CopyAndMoveAndPasteMakeImageItems()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f, 400, 300, 100)
               ' A 40 x 20 blue block is drawn at (50, 50); the image item copied from (40, 40,
               ' 60, 40) holds it, and the item's pixel (15, 15) is page pixel (55, 55).
               Using g As Graphics = Graphics.FromImage(img)
                   g.FillRectangle(Brushes.Blue, 50, 50, 40, 20)
               End Using
               f.starttool(8)
               f.insertimageitem(New Rectangle(40, 40, 60, 40))
               Assert.Equal("image", mOptions(1))
               Assert.Equal(New RectangleF(40, 40, 60, 40), mPaths(1).GetBounds)
               Assert.Equal(Color.Blue.ToArgb, mImage(1).GetPixel(15, 15).ToArgb)
               Assert.Equal(0.0F, mArray(1, 8))
               ' a 96-dpi bitmap (as from the clipboard) is sized for the page, centred on the click
               insertimage = New Bitmap(96, 48)
               insertimage.SetResolution(96, 96)
               f.insertimageat(New Point(200, 150))
               ' 96 pixels at 96 dpi is one inch, which is 100 pixels at the page's 100 dpi, and
               ' 48 pixels gives 50; centred on (200, 150), the item starts at 200 - 50 = 150 and
               ' 150 - 25 = 125.
               Assert.Equal(New RectangleF(150, 125, 100, 50), mPaths(2).GetBounds)
               ' The pasted item becomes the current item, and Redo is off.
               Assert.Equal(2, currentitem)
               Assert.False(f.ButtonMenuRedo.Enabled)
               closepage(f)
           End Sub)
    End Sub

    ''' <summary>
    ''' Code 39 patterns (w wide, n narrow; bars and spaces alternate, starting with a bar).
    ''' </summary>
    Private Shared ReadOnly code39table As New Dictionary(Of String, Char) From {
        {"nwnnwnwnn", "*"c}, {"wnnnnwnnw", "A"c}, {"nnwnnwnnw", "B"c}, {"wnwnnwnnn", "C"c},
        {"wnnwnnnnw", "1"c}, {"nnwwnnnnw", "2"c}, {"wnwwnnnnn", "3"c}}

    <Fact>
    Public Sub ABarcodeIsPlacedAtTheClickAndDecodesBack()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f, 1200, 400, 300)
               f.starttool(9)
               Assert.True(frmBarcode.Visible)
               frmBarcode.TextBox1.Text = "ABC123"
               ' ButtonBarcode only prepares the barcode; no item exists until insertimageat
               ' places it.
               frmBarcode.ButtonBarcode.PerformClick()
               Assert.Equal(0, mCount)
               f.insertimageat(New Point(600, 200))
               Assert.Equal("barcode", mOptions(1))
               Assert.Equal("ABC123", mText(1))
               Assert.False(frmBarcode.Visible)
               Dim r As RectangleF = mPaths(1).GetBounds
               Dim b As Bitmap = burnin(f)
               ' run lengths along a row through the bars
               Dim y As Integer = r.Y + 50
               Dim runs As New List(Of Integer)
               Dim x As Integer = r.X
               ' Light pixels are skipped up to the first bar; last starts True and n starts at 0,
               ' so that bar begins the first run.
               While Not dark(b, x, y) : x += 1 : End While
               Dim last As Boolean = True
               Dim n As Integer = 0
               For x = x To r.Right - 1
                   If dark(b, x, y) = last Then
                       n += 1
                   Else
                       runs.Add(n) : n = 1 : last = Not last
                   End If
               Next
               Dim text As String = ""
               ' Each character is 9 runs of alternating bars and spaces, followed by a one-run
               ' gap, hence step 10; runs over 10 pixels count as wide. The loop bound keeps c + 8
               ' inside the list.
               For c As Integer = 0 To runs.Count - 9 Step 10
                   Dim pattern As String = ""
                   For k As Integer = 0 To 8
                       pattern &= If(runs(c + k) > 10, "w", "n")
                   Next
                   ' A pattern missing from the table throws and fails the test; the expected text
                   ' wraps ABC123 in asterisks.
                   text &= code39table(pattern)
               Next
               Assert.Equal("*ABC123*", text)
               closepage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub Code39RefusesBlankText()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f, 400, 300, 100)
               insertimage = Nothing
               ' code39 returns False for blank text and leaves insertimage Nothing; a blank box
               ' followed by a click then makes no item.
               Assert.False(f.code39("   "))
               Assert.Null(insertimage)
               frmBarcode.TextBox1.Text = ""
               frmBarcode.ButtonBarcode.PerformClick()
               f.insertimageat(New Point(10, 10))
               Assert.Equal(0, mCount)
               closepage(f)
           End Sub)
    End Sub

    <Fact>
    Public Sub StampsAndWatermarksAreSeeThroughImageItems()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f, 1000, 800, 100)
               frmBarcode.TextBox1.Text = "PAID"
               f.createstamp("stamp")
               ' The stamp becomes an image item with mArray(1, 8) at 1 and a fully transparent
               ' corner pixel.
               f.insertimageat(New Point(500, 400))
               Assert.Equal("image", mOptions(1))
               Assert.Equal(1.0F, mArray(1, 8))
               Assert.Equal(0, CInt(mImage(1).GetPixel(0, 0).A))
               WMSize = False
               ' With WMSize False, the outline watermark gets mArray(2, 4) of 128 and a width
               ' between 600 and 700 on the 1000 pixel page.
               f.createstamp("watermarkoutline")
               f.insertimageat(New Point(500, 400))
               Assert.Equal(128.0F, mArray(2, 4))
               Assert.InRange(mPaths(2).GetBounds.Width, 600, 700)
               Dim b As Bitmap = burnin(f)
               ' the stamp's red ink is burnt in, the page outside it stays white
               Dim red As Integer = 0
               Dim r As RectangleF = mPaths(1).GetBounds
               ' Strongly red pixels (R over 200, G under 80) are counted along the row through
               ' the stamp's middle; more than 10 must be found, while (5, 5), outside the stamp,
               ' stays white.
               For x As Integer = r.X To r.Right - 1
                   Dim c As Color = b.GetPixel(x, CInt(r.Y + r.Height / 2))
                   If c.R > 200 And c.G < 80 Then red += 1
               Next
               Assert.True(red > 10, "red " & red)
               Assert.Equal(Color.White.ToArgb, b.GetPixel(5, 5).ToArgb)
               closepage(f)
           End Sub)
    End Sub

End Class
