''' <summary>
''' Editing markup items: FormResize's size buttons, FormAdjustment's move and point modes, delete,
''' the image grip PanelResize, and movemarkups' rules per kind. Items are made directly by the
''' recipe on an 800x600 page shown at half size (ratio 2).
''' </summary>
Public Class MarkupEditTests

    ''' <summary>
    ''' The 800 x 600 page is shown at 400 x 300, and the ratios are set by hand to 2 to match;
    ''' mCount 0 makes the first item go to slot 1.
    ''' </summary>
    Private Sub openpage(ByVal f As Form1)
        img = WhiteBitmap(800, 600, 100)
        f.PictureBox2.Image = WhiteBitmap(400, 300, 100)
        f.PictureBox2.Size = New Size(400, 300)
        ratiox = 2 : ratioy = 2
        mCount = 0
    End Sub

    Private Function additem(ByVal kind As String, ByVal p As Drawing2D.GraphicsPath) As Integer
        ' additem takes the next slot through mCount_increase and fills the parallel arrays for
        ' it: path, kind, red colour, mArray(n, 5) = 3 and the valid flag. It then makes the item
        ' current, which is the item openResizeForm edits.
        frmMain.mCount_increase()
        mPaths(mCount) = p
        mOptions(mCount) = kind
        mColors(mCount) = Color.Red
        mArray(mCount, 5) = 3
        mvalidate(mCount) = True
        currentitem = mCount
        Return mCount
    End Function

    Private Function rectpath(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single) As Drawing2D.GraphicsPath
        Dim p As New Drawing2D.GraphicsPath
        p.AddRectangle(New RectangleF(x, y, w, h))
        Return p
    End Function

    Private Sub closepage(ByVal f As Form1)
        frmresize.Hide()
        frmAdj.Hide()
        f.PanelResize.Visible = False
        ' Every slot up to mCount is marked invalid before the count is cleared, so no item
        ' survives into the next test.
        For i As Integer = 1 To mCount
            mvalidate(i) = False
        Next
        mCount = 0
        currentitem = 0
        img = Nothing
        f.PictureBox2.Image = Nothing
        operationtype = ""
    End Sub

    <Fact>
    Public Sub FormResizeButtonsResizeAnOutline()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f)
               Dim n As Integer = additem("outline", New Drawing2D.GraphicsPath)
               ' An outline is sized by mRects rather than by its path. The asserts show that the
               ' taller-upward button moves the top from 100 to 96 and adds 4 to the height, and
               ' the path is rebuilt to the same bounds.
               mRects(n) = New Rectangle(100, 100, 200, 100)
               frmresize.rendershapes()
               f.openResizeForm()
               Try
                   frmresize.Button3.PerformClick()   'wider by dpi/25 = 4
                   Assert.Equal(New Rectangle(100, 100, 204, 100), mRects(n))
                   frmresize.Button12.PerformClick()  'taller upward
                   Assert.Equal(New Rectangle(100, 96, 204, 104), mRects(n))
                   Assert.Equal(New RectangleF(100, 96, 204, 104), mPaths(n).GetBounds())
               Finally
                   closepage(f)
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub MoveByClickMovesTheItemAndItsGroupFits()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f)
               Dim p As New Drawing2D.GraphicsPath
               p.AddLine(100, 100, 300, 200)
               Dim n As Integer = additem("line", p)
               f.openResizeForm()
               Try
                   ' The move handler is called directly; move mode must hide ButtonFind and keep
                   ' GroupBox2 fully inside the window. One step right and one down then shift
                   ' both ends of the line by stp.
                   CallPrivate(frmresize, "ButtonMove_Click", Nothing, EventArgs.Empty)
                   Assert.True(frmAdj.Visible)
                   Assert.False(frmAdj.ButtonFind.Visible)
                   Assert.InRange(frmAdj.GroupBox2.Top, 0, frmAdj.ClientSize.Height - frmAdj.GroupBox2.Height)
                   Dim s As Integer = frmresize.stp
                   frmAdj.ButtonRight.PerformClick()
                   frmAdj.ButtonDown.PerformClick()
                   Assert.Equal(New PointF(100 + s, 100 + s), mPaths(n).PathPoints(0))
                   Assert.Equal(New PointF(300 + s, 200 + s), mPaths(n).GetLastPoint())
                   ' Closing the adjustment window only hides it, so frmAdj stays usable; a fresh
                   ' instance closed before any Show is not disposed either.
                   frmAdj.Close()
                   Assert.False(frmAdj.IsDisposed)
                   Assert.False(frmAdj.Visible)
                   'a Close before its first Show (as FormFileOpen_Load does) hides it too
                   Dim fresh As New FormAdjustment
                   fresh.Close()
                   Assert.False(fresh.IsDisposed)
               Finally
                   closepage(f)
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub AdjustPointsMovesOnlyThePickedVertex()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f)
               Dim p As New Drawing2D.GraphicsPath
               p.AddLine(100, 100, 200, 200)
               p.AddLine(200, 200, 300, 100)
               Dim n As Integer = additem("path", p)
               f.openResizeForm()
               Try
                   ' Point mode sets Tag "adj" and shows ButtonFind; two finds select the joint at
                   ' 200,200. A step down must move every stored copy of the joint by stp and
                   ' leave both end points where they were.
                   frmresize.ButtonAdjustments.PerformClick()
                   Assert.Equal("adj", frmAdj.Tag)
                   Assert.True(frmAdj.ButtonFind.Visible)
                   frmAdj.ButtonFind.PerformClick()   'first point
                   frmAdj.ButtonFind.PerformClick()   'the joint, however often it is stored
                   Dim s As Integer = frmresize.stp
                   frmAdj.ButtonDown.PerformClick()
                   Dim pts() As PointF = mPaths(n).PathPoints
                   Assert.Equal(New PointF(100, 100), pts(0))
                   Assert.Equal(New PointF(300, 100), pts(pts.Length - 1))
                   Assert.DoesNotContain(New PointF(200, 200), pts)
                   Assert.Contains(New PointF(200, 200 + s), pts)
               Finally
                   closepage(f)
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub DeleteButtonClearsTheSlotAndHidesTheEditors()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f)
               ' Of the two items, only the deleted slot may be cleared: its flag, path, kind and
               ' mArray(n, 5) are reset, and both editors hide.
               Dim keep As Integer = additem("redact", rectpath(10, 10, 50, 50))
               Dim n As Integer = additem("redact", rectpath(100, 100, 50, 50))
               f.openResizeForm()
               Try
                   frmresize.ButtonDelete.PerformClick()
                   Assert.False(mvalidate(n))
                   Assert.Null(mPaths(n))
                   Assert.Null(mOptions(n))
                   Assert.Equal(0, CInt(mArray(n, 5)))
                   Assert.False(frmresize.Visible)
                   Assert.False(frmAdj.Visible)
                   Assert.True(mvalidate(keep))
                   f.ToolStripStatusLabelError.Text = ""
                   f.deletecurrentitem(n, False)   'a second delete of the same slot does nothing
                   Assert.Equal("", f.ToolStripStatusLabelError.Text)
                   'Ctrl+Delete on the main window removes the selected item without asking
                   currentitem = keep
                   f.openResizeForm()
                   ' Delete with Control reaches the form's key handler directly, and the selected
                   ' item becomes invalid with no question answered.
                   CallPrivate(f, "OnKeyDown", New KeyEventArgs(Keys.Delete Or Keys.Control))
                   Assert.False(mvalidate(keep))
               Finally
                   closepage(f)
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub GripDragWidensAnImageKeepingItsAspect()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f)
               ' The image item spans 100..300 on the image, so the grip sits at display (300 + 2)
               ' / 2 = 151. Dragging it 50 display pixels adds 100 image pixels, making the width
               ' 300, and the 2:1 aspect makes the height 150.
               Dim n As Integer = additem("image", rectpath(100, 100, 200, 100))
               mImage(n) = WhiteBitmap(40, 20)
               f.openResizeForm()
               Try
                   Assert.True(f.PanelResize.Visible)
                   Assert.Equal(f.PictureBox2.Left + 151, f.PanelResize.Left)   '(100 + 200 + 2) / 2
                   CallPrivate(f.PanelResize, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
                   CallPrivate(f.PanelResize, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 60, 5, 0))  '+50 display px
                   CallPrivate(f.PanelResize, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
                   Assert.Equal(New RectangleF(100, 100, 300, 150), mPaths(n).GetBounds())
                   Assert.Equal(f.PictureBox2.Left + 201, f.PanelResize.Left)   '(100 + 300 + 2) / 2
               Finally
                   closepage(f)
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub DraggingASelectedImageMovesItAndItsGrip()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f)
               Dim n As Integer = additem("image", rectpath(100, 100, 200, 100))
               mImage(n) = WhiteBitmap(40, 20)
               ' With currentitem 0 nothing is selected, so the press at display 100,75 (image
               ' 200,150, inside the item) must pick the item. The 30,20 display pixel drag moves
               ' it 60,40 on the image, to 160,140, and the grip follows to (160 + 200 + 2) / 2 =
               ' 181.
               currentitem = 0
               f.PictureBox2.Refresh()
               Try
                   Mouse(f, "Down", 100, 75)
                   Mouse(f, "Move", 115, 85)
                   Mouse(f, "Move", 130, 95)
                   Mouse(f, "Up", 130, 95)
                   Assert.Equal(New RectangleF(160, 140, 200, 100), mPaths(n).GetBounds())
                   Assert.True(frmresize.Visible)
                   Assert.True(f.PanelResize.Visible)
                   Assert.Equal(f.PictureBox2.Left + 181, f.PanelResize.Left)   '(160 + 200 + 2) / 2
               Finally
                   closepage(f)
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub MovemarkupsRulesPerKind()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f)
               Try
                   'rectangles move and grow about their top-left corner
                   Dim r As Integer = additem("highlight", rectpath(100, 100, 50, 40))
                   ' In these calls the numbers after the slot act as x shift, y shift, width
                   ' change and height change: 100,100,50,40 shifted 10,-5 and widened by 20 gives
                   ' 110,95,70,40. The level line's end goes from x 200 to 250 at the same y, and
                   ' the text only shifts by -30,12.
                   f.movemarkups(r, 10, -5, 20, 0)
                   Assert.Equal(New RectangleF(110, 95, 70, 40), mPaths(r).GetBounds())
                   'a level line grows in width and stays level
                   Dim lp As New Drawing2D.GraphicsPath
                   lp.AddLine(100, 300, 200, 300)
                   Dim l As Integer = additem("line", lp)
                   f.movemarkups(l, 0, 0, 50, 0)
                   Assert.Equal(New PointF(250, 300), mPaths(l).GetLastPoint())
                   'text only moves
                   Dim t As Integer = additem("text", rectpath(300, 300, 80, 20))
                   f.movemarkups(t, -30, 12, 0, 0)
                   Assert.Equal(New RectangleF(270, 312, 80, 20), mPaths(t).GetBounds())
                   'shrinking below one pixel is refused and leaves the item as it was
                   f.movemarkups(r, 0, 0, -70, 0)
                   Assert.Equal(New RectangleF(110, 95, 70, 40), mPaths(r).GetBounds())
                   Assert.NotEqual("E650", f.ToolStripStatusLabelError.Text)
               Finally
                   closepage(f)
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ShrinkingATextOfOnePointBeepsAndKeepsIt()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f)
               ' The font starts at 2 points; one shrink gives 1, and a second shrink keeps 1 and
               ' sets E119.
               Dim n As Integer = additem("text", rectpath(100, 100, 80, 20))
               mText(n) = "A"
               mFonts(n) = New Font("Arial", 2)
               f.openResizeForm()
               Try
                   'the text branch of the shrink button (its group is hidden for text today)
                   CallPrivate(frmresize, "Button6_Click", frmresize.Button6, EventArgs.Empty)
                   Assert.Equal(1.0F, mFonts(n).Size)
                   CallPrivate(frmresize, "Button6_Click", frmresize.Button6, EventArgs.Empty)
                   Assert.Equal(1.0F, mFonts(n).Size)
                   Assert.Equal("E119", f.ToolStripStatusLabelError.Text)
               Finally
                   f.ToolStripStatusLabelError.Text = ""
                   closepage(f)
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub WhiteTransparencyRestoresTheImageAsTurnedAndFlipped()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               openpage(f)
               ' The 40 x 20 white 32 bpp image has one blue pixel at 0,0 to follow through turn
               ' and flip.
               Dim n As Integer = additem("image", rectpath(100, 100, 40, 20))
               mImage(n) = New Bitmap(40, 20)   '32 bpp, as image items are made
               Using g As Graphics = Graphics.FromImage(mImage(n))
                   g.Clear(Color.White)
               End Using
               mImage(n).SetPixel(0, 0, Color.Blue)
               mImagebackup(n) = Nothing
               f.openResizeForm()
               Try
                   ' After the turn taken between the pairs of ButtonWhite clicks, the image must
                   ' come back 20 x 40 with the blue pixel at 19,0. The flip done between the next
                   ' two clicks must also survive, taking the blue pixel from 19,0 back to 0,0.
                   frmresize.ButtonWhite.PerformClick()
                   frmresize.ButtonWhite.PerformClick()
                   frmresize.ButtonRotate_Dash.PerformClick()
                   frmresize.ButtonWhite.PerformClick()
                   frmresize.ButtonWhite.PerformClick()
                   Assert.Equal(New Size(20, 40), mImage(n).Size)
                   Assert.Equal(Color.Blue.ToArgb, mImage(n).GetPixel(19, 0).ToArgb)
                   'a flip while transparent is kept too
                   frmresize.ButtonWhite.PerformClick()
                   frmresize.ButtonFlip.PerformClick()
                   frmresize.ButtonWhite.PerformClick()
                   Assert.Equal(Color.Blue.ToArgb, mImage(n).GetPixel(0, 0).ToArgb)
               Finally
                   ' closepage does not touch mImagebackup, so the slot's backup is cleared here.
                   mImagebackup(n) = Nothing
                   closepage(f)
               End Try
           End Sub)
    End Sub

End Class
