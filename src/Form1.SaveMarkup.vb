' Draws each valid markup item from 1 to mCount, in index order, through gt, then calls
' savetemppage. Each item has a kind in mOptions, a shape in mPaths and a colour in mColors, and
' its numeric settings sit in columns of mArray: 2 angle, 3 outline variant, 4 alpha, 5 pen width,
' 6 fill style, 7 arrow caps, 13 arc bulge, 14 dash and 16 text alignment. Text, fonts and
' pictures come from mText, mFonts and mImage. Widths and spacings are multiplied by ratiox, the
' width ratio of img to the PictureBox2 image, so sizes set on the display scale to img.
' Paint_Pen2 and Paint_brush are shared by all items, and outputbits is raised once an item with
' colour or transparency is seen.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports Tiff2Pdf
Imports Tiff2Pdf.Tiff2PdfCore
Imports TiffCP
Imports ZalbeRel.ModuleGlobal
Imports System.Drawing.Imaging
Imports System.Drawing.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Markup"


    ''' <summary>
    ''' The ratio step has its own empty Catch. If PictureBox2.Image is Nothing, or mCount is 0,
    ''' ratiox and ratioy keep their earlier values, and the drawing loop still runs with them.
    ''' </summary>
    Public Sub savemarkup()
        Dim po As Rectangle

        Try
            ' Worked example: with img 2480 pixels wide and the displayed image 620 wide, ratiox
            ' is 4, so a pen width of 3 in column 5 becomes 12 pixels.
            If mCount > 0 Then
                ratiox = img.Width / PictureBox2.Image.Width
                ratioy = img.Height / PictureBox2.Image.Height
            End If
        Catch ex As Exception
        End Try
        Try
            ' create_temp runs before the first drawing call on gt. The loop is 1-based, so index
            ' 0 of the item arrays is never drawn.
            create_temp()
            For lp As Integer = 1 To mCount
                ' Items that fail mvalidate draw nothing, but they still reach the outputbits
                ' check after the transform reset, with their mColors and mArray values.
                If mvalidate(lp) Then
                    ' Only the dash style is reset for each item. Pen width, pen colour, pen caps
                    ' and brush colour carry over from the previous item unless the branch sets
                    ' them, so any new branch must set everything it uses.
                    Paint_Pen2.DashStyle = DashStyle.Solid
                    gt.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

                    ' Clears any rotation or translation left over before this item. The transform
                    ' is reset again after the item, so each item starts from the identity.
                    gt.ResetTransform()
                    mRegions(lp) = Nothing
                    ' Redaction fills the whole path with the item colour as stored, with no alpha
                    ' added here.
                    If mOptions(lp) = "redact" Then
                        Paint_brush.Color = mColors(lp)
                        gt.FillPath(Paint_brush, mPaths(lp))


                    ElseIf mOptions(lp) = "highlight" Or mArray(lp, 6) = 7 Then
                        ' Reached for the kind "highlight", or for any later kind whose column 6
                        ' is 7. The region of img under the path's bounds is copied so that the
                        ' page content can be laid back over a solid fill.
                        Paint_brush.Color = Color.FromArgb(128, mColors(lp))
                        Dim boundsF As RectangleF = mPaths(lp).GetBounds()
                        ' 32 bpp, since Mono's MakeTransparent below turns no pixel of a 24 bpp copy clear.
                        Dim tmpbit1 As New Bitmap(boundsF.Width, boundsF.Height, PixelFormat.Format32bppArgb)
                        Dim gtmp As Graphics = Graphics.FromImage(tmpbit1)
                        gtmp.Clear(Color.White)
                        ' The copy is cleared to white first, so any part of the bounds outside
                        ' img stays white and later becomes transparent.
                        gtmp.DrawImage(img, New Rectangle(0, 0, boundsF.Width, boundsF.Height), boundsF, GraphicsUnit.Pixel)

                        tmpbit1.SetResolution(img.HorizontalResolution, img.VerticalResolution)
                        Dim white As Boolean = False
                        Dim cwhite As Integer = 0
                        Dim i As Integer
                        ' Samples the horizontal row through the middle of the bounds, from its
                        ' left edge to 10 pixels short of its right edge. For bounds 200 wide at x
                        ' 50, that scans x 50 to 240. Pixels outside img throw and are skipped.
                        ' White pixels are counted in total, not as a run, and the 11th one marks
                        ' the background as white.
                        Dim j As Integer = boundsF.Y + boundsF.Height / 2
                        For i = boundsF.X To boundsF.X + boundsF.Width - 10
                            Try
                                Dim pxc As Color = img.GetPixel(i, j)
                                If pxc.R = 255 And pxc.G = 255 And pxc.B = 255 Then
                                    cwhite += 1
                                    If cwhite > 10 Then
                                        white = True
                                        Exit For
                                    End If
                                End If
                            Catch ex As Exception
                            End Try
                        Next i
                        ' On a white background the colour is filled at full strength, with black
                        ' swapped for yellow. The copy is then drawn on top with its white
                        ' cleared, so only the darker page content covers the fill. Otherwise the
                        ' fill is the colour at alpha 128 and the copy is not used.
                        If white Then
                            Paint_brush.Color = mColors(lp)
                            If mColors(lp) = Color.Black Then Paint_brush.Color = Color.Yellow
                            gt.FillPath(Paint_brush, mPaths(lp))
                            ' Must run after the copy was drawn into tmpbit1. White pixels turn
                            ' fully transparent, so the fill shows through everywhere except under
                            ' darker content.
                            tmpbit1.MakeTransparent(Color.White)
                            gt.DrawImage(tmpbit1, New Rectangle(boundsF.X, boundsF.Y, boundsF.Width, boundsF.Height), New Rectangle(0, 0, boundsF.Width, boundsF.Height), GraphicsUnit.Pixel)
                        Else
                            Paint_brush.Color = Color.FromArgb(128, mColors(lp))
                            gt.FillPath(Paint_brush, mPaths(lp))
                        End If
                        tmpbit1.Dispose()
                        gtmp.Dispose()

                    ElseIf mOptions(lp) = "outline" Then
                        ' Column 3 picks the outline variant. A value of 4 draws a rotated shape,
                        ' above 4 draws a pen outline with a fill over it, and below 4 uses the
                        ' column 6 fill styles.
                        If mArray(lp, 3) = 4 Then
                            Dim bounds As RectangleF = mPaths(lp).GetBounds
                            Dim rc As Rectangle = New Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Height)

                            Dim mx As New Matrix()
                            mx.Rotate(mArray(lp, 2), MatrixOrder.Prepend)
                            Dim gp As New GraphicsPath()
                            gp.AddRectangle(rc)
                            gp.Transform(mx)
                            Dim rcr As RectangleF = gp.GetBounds

                            Dim xo, yo As Integer

                            ' Rotating about the origin moves the shape. xo and yo shift it back
                            ' so the top-left of its rotated bounding box lands on the original
                            ' top-left. Example: a rectangle at (100,0), 50 by 20, rotated 90
                            ' degrees has bounds starting at (-20,100), so xo is 120 and yo is
                            ' -100.
                            xo = CInt(rc.X - rcr.X)
                            yo = CInt(rc.Y - rcr.Y)
                            gp.Dispose()
                            gt.TranslateTransform(xo, yo)
                            ' Prepending the rotation means points are rotated first and then
                            ' moved by xo and yo. This is the same order used to work out the
                            ' offset.
                            gt.RotateTransform(mArray(lp, 2), MatrixOrder.Prepend)

                            ' A positive column 5 is a width in display pixels, scaled by ratiox.
                            ' Zero or less falls back to 4 display pixels.
                            If mArray(lp, 5) > 0 Then
                                Paint_Pen2.Width = mArray(lp, 5) * ratiox
                            Else
                                Paint_Pen2.Width = 4 * ratiox
                            End If
                            ' Fill style 1 fills only. A positive column 4 becomes the alpha of
                            ' the colour, so 128 gives about half transparency.
                            If mArray(lp, 6) = 1 Then
                                If mArray(lp, 4) > 0 Then
                                    Paint_brush.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                                Else
                                    Paint_brush.Color = mColors(lp)
                                End If
                                gt.FillPath(Paint_brush, mPaths(lp))
                            ElseIf mArray(lp, 6) = 2 Then
                                ' Style 2 strokes the path in the colour darkened to 67 percent,
                                ' so (200,100,50) becomes (134,67,34). It then fills the same path
                                ' over the stroke, and the fill hides the inner half of the
                                ' border.
                                Dim drk As Color = Color.FromArgb(mColors(lp).R * 0.67, mColors(lp).G * 0.67, mColors(lp).B * 0.67)
                                If mArray(lp, 4) > 0 Then
                                    Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), drk)
                                Else
                                    Paint_Pen2.Color = drk
                                End If
                                gt.DrawPath(Paint_Pen2, mPaths(lp))
                                If mArray(lp, 4) > 0 Then
                                    Paint_brush.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                                Else
                                    Paint_brush.Color = mColors(lp)
                                End If
                                gt.FillPath(Paint_brush, mPaths(lp))
                            Else
                                If mArray(lp, 4) > 0 Then
                                    Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                                Else
                                    Paint_Pen2.Color = mColors(lp)
                                End If
                                gt.DrawPath(Paint_Pen2, mPaths(lp))
                            End If
                        ElseIf mArray(lp, 3) > 4 Then
                            ' For variants above 4 the outline is stroked first and then filled
                            ' over, so only the outer half of the pen shows. Style 1 uses a black
                            ' pen with a colour fill; any other style uses a coloured pen with a
                            ' white fill. The default width is 3 display pixels.
                            If mArray(lp, 5) > 0 Then
                                Paint_Pen2.Width = mArray(lp, 5) * ratiox
                            Else
                                Paint_Pen2.Width = 3 * ratiox
                            End If
                            If mArray(lp, 6) = 1 Then
                                Paint_brush.Color = mColors(lp)
                                Paint_Pen2.Color = Color.Black
                            Else
                                Paint_Pen2.Color = mColors(lp)
                                Paint_brush.Color = Color.White
                            End If
                            gt.DrawPath(Paint_Pen2, mPaths(lp))
                            gt.FillPath(Paint_brush, mPaths(lp))
                        Else

                            ' Variants below 4 default to a width of 4 display pixels. Some styles
                            ' below override it again.
                            If mArray(lp, 5) > 0 Then
                                Paint_Pen2.Width = mArray(lp, 5) * ratiox
                            Else
                                Paint_Pen2.Width = 4 * ratiox
                            End If
                            If mArray(lp, 6) = 1 Then
                                If mArray(lp, 4) > 0 Then
                                    Paint_brush.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                                    Paint_Pen2.Width = 4 * ratiox
                                Else
                                    Paint_brush.Color = mColors(lp)
                                End If

                                gt.FillPath(Paint_brush, mPaths(lp))
                            ElseIf mArray(lp, 6) = 2 Then
                                ' Here the border colour is halved at alpha 255, so (200,100,50)
                                ' gives (100,50,25). Its width is fixed at 2 display pixels
                                ' whatever column 5 holds.
                                Dim drk As Color = Color.FromArgb(255, mColors(lp).R / 2, mColors(lp).G / 2, mColors(lp).B / 2)
                                If mArray(lp, 4) > 0 Then
                                    Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), drk)
                                    Paint_Pen2.Width = 2 * ratiox
                                Else
                                    Paint_Pen2.Color = drk
                                    Paint_Pen2.Width = 2 * ratiox
                                End If
                                gt.DrawPath(Paint_Pen2, mPaths(lp))
                                If mArray(lp, 4) > 0 Then
                                    Paint_brush.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                                Else
                                    Paint_brush.Color = mColors(lp)
                                End If
                                gt.FillPath(Paint_brush, mPaths(lp))
                            ElseIf mArray(lp, 6) > 2 Then
                                ' Styles above 2 hatch the shape. The clip keeps drawing inside
                                ' the path, so hatch lines run across all of img and only their
                                ' inner part stays. The hatch pen is one display pixel wide,
                                ' scaled by ratiox.
                                gt.SetClip(mPaths(lp))
                                Dim cPen As Pen
                                If mArray(lp, 4) > 0 Then
                                    cPen = New Pen(Color.FromArgb(mArray(lp, 4), mColors(lp)), ratiox)
                                Else
                                    cPen = New Pen(mColors(lp), ratiox)
                                End If


                                ' Style 3 is a grid spaced 8 display pixels apart, 4 is horizontal
                                ' lines and 5 is vertical lines spaced 5 apart, and 6 is
                                ' diagonals. With ratiox 4 the grid spacing is 32 pixels. Values
                                ' above 6 add no hatch, only the border below.
                                Select Case mArray(lp, 6)
                                    Case 3
                                        For i As Integer = 0 To img.Width Step 8 * ratiox
                                            gt.DrawLine(cPen, New Point(i, 0), New Point(i, img.Height))
                                        Next i
                                        For j As Integer = 0 To img.Height Step 8 * ratiox
                                            gt.DrawLine(cPen, New Point(0, j), New Point(img.Width, j))

                                        Next j
                                    Case 4
                                        For j As Integer = 0 To img.Height Step 5 * ratiox
                                            gt.DrawLine(cPen, New Point(0, j), New Point(img.Width, j))

                                        Next j

                                    Case 5
                                        For i As Integer = 0 To img.Width Step 5 * ratiox
                                            gt.DrawLine(cPen, New Point(i, 0), New Point(i, img.Height))
                                        Next i
                                    Case 6
                                        ' Each diagonal joins (0,i) to (i,0). Running i up to
                                        ' height plus width lets the diagonals sweep past the far
                                        ' corner of img.
                                        For i As Integer = 0 To img.Height + img.Width Step 5 * ratiox
                                            gt.DrawLine(cPen, New Point(0, i), New Point(i, 0))
                                        Next i
                                End Select
                                cPen.Dispose()
                                ' The clip must be cleared before the border, otherwise it would
                                ' also cut the border and every item after this one.
                                gt.ResetClip()


                                If mArray(lp, 4) > 0 Then
                                    Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                                Else
                                    Paint_Pen2.Color = mColors(lp)
                                End If
                                ' The border is one display pixel thinner than column 5 and is
                                ' skipped when column 5 is 1 or less. Column 5 of 3 with ratiox 2
                                ' gives a 4 pixel border.
                                Paint_Pen2.Width = (mArray(lp, 5) - 1) * ratiox
                                If mArray(lp, 5) > 1 Then
                                    gt.DrawPath(Paint_Pen2, mPaths(lp))
                                End If

                            Else

                                ' In a plain outline a positive alpha wins and column 14 is
                                ' ignored, so the pen stays solid from the reset at the top of the
                                ' loop. Without alpha, column 14 picks dotted (1), dashed (2) or
                                ' solid.
                                If mArray(lp, 4) > 0 Then
                                    Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                                Else
                                    If mArray(lp, 14) = 1 Then
                                        Paint_Pen2.DashStyle = DashStyle.Dot
                                    ElseIf mArray(lp, 14) = 2 Then
                                        Paint_Pen2.DashStyle = DashStyle.Dash
                                    Else
                                        Paint_Pen2.DashStyle = DashStyle.Solid
                                    End If
                                    Paint_Pen2.Color = mColors(lp)
                                End If

                                gt.DrawPath(Paint_Pen2, mPaths(lp))
                            End If

                        End If

                    ElseIf mOptions(lp) = "path" Then
                        ' Column 7 picks arrowheads: 1 at the end, 2 at the start, 3 at both ends,
                        ' anything else round caps. AdjustableArrowCap(4, 4) sizes the head in
                        ' multiples of the pen width, so it grows with column 5.
                        Select Case mArray(lp, 7)
                            Case 1
                                Dim bCap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = bCap
                                Paint_Pen2.StartCap = LineCap.Round
                            Case 2
                                Dim aCap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = aCap
                                Paint_Pen2.EndCap = LineCap.Round
                            Case 3
                                Dim acb As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = acb
                                Paint_Pen2.CustomEndCap = acb
                            Case Else
                                Paint_Pen2.StartCap = LineCap.Round
                                Paint_Pen2.EndCap = LineCap.Round
                        End Select
                        If mArray(lp, 5) > 0 Then
                            Paint_Pen2.Width = mArray(lp, 5) * ratiox
                        Else
                            Paint_Pen2.Width = 4 * ratiox
                        End If
                        ' For paths the column 14 dash applies whatever the alpha is, unlike in
                        ' the plain outline.
                        If mArray(lp, 14) = 1 Then
                            Paint_Pen2.DashStyle = DashStyle.Dot
                        ElseIf mArray(lp, 14) = 2 Then
                            Paint_Pen2.DashStyle = DashStyle.Dash
                        Else
                            Paint_Pen2.DashStyle = DashStyle.Solid
                        End If
                        ' Fill style 1 with no alpha swaps pure white for light grey 240, so a
                        ' white filled path still differs from a white page.
                        If mArray(lp, 6) = 1 Then
                            If mArray(lp, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                            Else
                                Paint_brush.Color = mColors(lp)
                                If mColors(lp) = Color.White Then Paint_brush.Color = Color.FromArgb(255, 240, 240, 240)
                            End If
                            gt.FillPath(Paint_brush, mPaths(lp))
                        ElseIf mArray(lp, 6) = 2 Then
                            ' CloseFigure changes the stored path itself, so mPaths(lp) stays
                            ' closed after this call. The border then runs all the way round. Its
                            ' colour is half the item colour, so (200,100,50) gives (100,50,25).
                            mPaths(lp).CloseFigure()
                            Dim drk As Color = Color.FromArgb(mColors(lp).R * 0.5, mColors(lp).G * 0.5, mColors(lp).B * 0.5)

                            If mArray(lp, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), drk)
                            Else
                                Paint_Pen2.Color = drk
                            End If


                            gt.DrawPath(Paint_Pen2, mPaths(lp))
                            If mArray(lp, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                            Else
                                Paint_brush.Color = mColors(lp)
                            End If

                            gt.FillPath(Paint_brush, mPaths(lp))

                        ElseIf mArray(lp, 6) > 2 Then
                            ' Same hatch as in the outline branch: clip to the path, draw lines
                            ' across img, clear the clip. The border width is set twice below, and
                            ' the second value, one display pixel thinner than column 5, is the
                            ' one used.
                            gt.SetClip(mPaths(lp))
                            Dim cPen As Pen
                            If mArray(lp, 4) > 0 Then
                                cPen = New Pen(Color.FromArgb(mArray(lp, 4), mColors(lp)), ratiox)
                            Else
                                cPen = New Pen(mColors(lp), ratiox)
                            End If

                            Select Case mArray(lp, 6)
                                Case 3
                                    For i As Integer = 0 To img.Width Step 8 * ratiox
                                        gt.DrawLine(cPen, New Point(i, 0), New Point(i, img.Height))
                                    Next i
                                    For j As Integer = 0 To img.Height Step 8 * ratiox
                                        gt.DrawLine(cPen, New Point(0, j), New Point(img.Width, j))

                                    Next j
                                Case 4
                                    For j As Integer = 0 To img.Height Step 5 * ratiox
                                        gt.DrawLine(cPen, New Point(0, j), New Point(img.Width, j))

                                    Next j

                                Case 5
                                    For i As Integer = 0 To img.Width Step 5 * ratiox
                                        gt.DrawLine(cPen, New Point(i, 0), New Point(i, img.Height))
                                    Next i
                                Case 6
                                    For i As Integer = 0 To img.Height + img.Width Step 5 * ratiox
                                        gt.DrawLine(cPen, New Point(0, i), New Point(i, 0))
                                    Next i
                            End Select
                            cPen.Dispose()
                            gt.ResetClip()

                            Paint_Pen2.Width = 1 * ratiox

                            If mArray(lp, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                            Else
                                Paint_Pen2.Color = mColors(lp)
                            End If
                            Paint_Pen2.Width = (mArray(lp, 5) - 1) * ratiox
                            If mArray(lp, 5) > 1 Then gt.DrawPath(Paint_Pen2, mPaths(lp))

                        Else
                            ' With no fill style the path is only stroked, using the dash already
                            ' chosen from column 14.
                            If mArray(lp, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                            Else

                                Paint_Pen2.Color = mColors(lp)
                            End If

                            gt.DrawPath(Paint_Pen2, mPaths(lp))
                        End If

                    ElseIf mOptions(lp) = "line" Then
                        ' Lines use the same column 7 arrow codes, but plain ends get NoAnchor
                        ' instead of round caps.
                        Select Case mArray(lp, 7)
                            Case 1
                                Dim bCap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = bCap
                                Paint_Pen2.StartCap = LineCap.NoAnchor
                            Case 2
                                Dim aCap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = aCap
                                Paint_Pen2.EndCap = LineCap.NoAnchor
                            Case 3
                                Dim acb As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = acb
                                Paint_Pen2.CustomEndCap = acb
                            Case Else
                                Paint_Pen2.StartCap = LineCap.NoAnchor
                                Paint_Pen2.EndCap = LineCap.NoAnchor
                        End Select


                        ' Width and colour follow the same rules as the other kinds: a positive
                        ' column 5 is scaled by ratiox, with a default of 4, and a positive column
                        ' 4 is the alpha.
                        If mArray(lp, 5) > 0 Then
                            Paint_Pen2.Width = mArray(lp, 5) * ratiox
                        Else
                            Paint_Pen2.Width = 4 * ratiox
                        End If
                        If mArray(lp, 4) > 0 Then
                            Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                        Else
                            Paint_Pen2.Color = mColors(lp)
                        End If
                        If mArray(lp, 14) = 1 Then
                            Paint_Pen2.DashStyle = DashStyle.Dot
                        ElseIf mArray(lp, 14) = 2 Then
                            Paint_Pen2.DashStyle = DashStyle.Dash
                        Else
                            Paint_Pen2.DashStyle = DashStyle.Solid
                        End If

                        ' A nonzero column 13 replaces the stored line with a circular arc between
                        ' its two ends. The sign picks the side by swapping start and end, and the
                        ' size, scaled by ratiox, is the height of the arc above the chord.
                        If mArray(lp, 13) <> 0 Then
                            Dim bulge As Integer = mArray(lp, 13)
                            Dim swapends As Boolean = False
                            If bulge < 0 Then swapends = True
                            bulge = Math.Abs(bulge) * ratiox
                            Dim pt1 As New PointF()
                            Dim pt2 As New PointF()
                            If Not swapends Then
                                ' PathPoints(0) and GetLastPoint are the first and last stored
                                ' points, which are taken as the ends of the line.
                                pt1 = mPaths(lp).PathPoints(0)
                                pt2 = mPaths(lp).GetLastPoint()
                            Else
                                pt2 = mPaths(lp).PathPoints(0)
                                pt1 = mPaths(lp).GetLastPoint()
                            End If

                            ' chord is the straight distance between the ends, rounded to an
                            ' integer. angle is the chord direction in degrees, from the
                            ' arccosine; it is clamped to at least 0.1 and mirrored to 360 minus
                            ' itself when the end lies above the start.
                            Dim chord As Integer = Math.Sqrt((pt2.X - pt1.X) * (pt2.X - pt1.X) + (pt2.Y - pt1.Y) * (pt2.Y - pt1.Y))
                            Dim angle As Single = Math.Acos((pt2.X - pt1.X) / chord) * 180 / Math.PI
                            If angle >= 0.1 Then
                            Else
                                angle = 0.1
                            End If
                            If (pt2.Y - pt1.Y) < 0 Then
                                angle = 360 - angle
                            End If
                            ' s is the radius of a circle with chord c and height h, found as
                            ' ((c/2)^2 + h^2) / 2h, and sweep is 2 * acos((s - h) / s). For chord
                            ' 100 and bulge 10, s is 130, width 260 and sweep 45 degrees.
                            Dim s As Integer = ((chord / 2 * (chord / 2) + bulge * bulge) / (bulge * 2))

                            Dim width As Single = s * 2
                            Dim sweep As Integer = (Math.Acos(((s - bulge) / s)) * 180 / Math.PI) * 2
                            ' The arc is centred on angle + 270, at right angles to the chord. A
                            ' left-to-right horizontal chord has angle 0.1, so with sweep 45 the
                            ' arc starts at 247.6 degrees and spans the top of the circle.
                            Dim stang As Single = angle + 270 - sweep / 2
                            Dim gpath As New GraphicsPath()
                            ' The arc is first laid in a square of side 2s with its corner at pt1.
                            ' Then it is shifted so its first point lands on pt1.
                            gpath.AddArc(New Rectangle(pt1.X, pt1.Y, width, width), stang, sweep)
                            Dim xo, yo As Integer

                            xo = CInt(pt1.X - gpath.PathPoints(0).X)
                            yo = CInt(pt1.Y - gpath.PathPoints(0).Y)


                            ' This translation stays on gt only until the ResetTransform after the
                            ' item.
                            gt.TranslateTransform(xo, yo)


                            gt.DrawPath(Paint_Pen2, gpath)
                            gpath.Dispose()
                        Else
                            gt.DrawPath(Paint_Pen2, mPaths(lp))
                        End If
                    ElseIf mOptions(lp) = "freehand" Then

                        ' Freehand uses the same caps, width, colour and fill rules as paths. It
                        ' never reads column 14, so its strokes stay solid from the reset at the
                        ' top of the loop.
                        Select Case mArray(lp, 7)
                            Case 1
                                Dim bCap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = bCap
                                Paint_Pen2.StartCap = LineCap.Round
                            Case 2
                                Dim aCap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = aCap
                                Paint_Pen2.EndCap = LineCap.Round
                            Case 3
                                Dim acb As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = acb
                                Paint_Pen2.CustomEndCap = acb
                            Case Else
                                Paint_Pen2.StartCap = LineCap.Round
                                Paint_Pen2.EndCap = LineCap.Round
                        End Select
                        If mArray(lp, 5) > 0 Then
                            Paint_Pen2.Width = mArray(lp, 5) * ratiox
                        Else
                            Paint_Pen2.Width = 4 * ratiox
                        End If
                        If mArray(lp, 4) > 0 Then
                            Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                        Else
                            Paint_Pen2.Color = mColors(lp)
                        End If

                        ' Fill style 1 with no alpha swaps pure white for light grey 240, as for
                        ' paths.
                        If mArray(lp, 6) = 1 Then
                            If mArray(lp, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                            Else
                                Paint_brush.Color = mColors(lp)
                                If mColors(lp) = Color.White Then Paint_brush.Color = Color.FromArgb(255, 240, 240, 240)
                            End If
                            gt.FillPath(Paint_brush, mPaths(lp))
                        ElseIf mArray(lp, 6) = 2 Then
                            ' This also closes the stored freehand path for good, before it is
                            ' stroked in half the item colour and filled.
                            mPaths(lp).CloseFigure()
                            Dim drk As Color = Color.FromArgb(mColors(lp).R * 0.5, mColors(lp).G * 0.5, mColors(lp).B * 0.5)

                            If mArray(lp, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), drk)
                            Else
                                Paint_Pen2.Color = drk
                            End If


                            gt.DrawPath(Paint_Pen2, mPaths(lp))
                            If mArray(lp, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                            Else
                                Paint_brush.Color = mColors(lp)
                            End If

                            gt.FillPath(Paint_brush, mPaths(lp))

                        ElseIf mArray(lp, 6) > 2 Then
                            ' Same clipped hatch and thinner border as the path branch.
                            gt.SetClip(mPaths(lp))
                            Dim cPen As Pen
                            If mArray(lp, 4) > 0 Then
                                cPen = New Pen(Color.FromArgb(mArray(lp, 4), mColors(lp)), ratiox)
                            Else
                                cPen = New Pen(mColors(lp), ratiox)
                            End If

                            Select Case mArray(lp, 6)
                                Case 3
                                    For i As Integer = 0 To img.Width Step 8 * ratiox
                                        gt.DrawLine(cPen, New Point(i, 0), New Point(i, img.Height))
                                    Next i
                                    For j As Integer = 0 To img.Height Step 8 * ratiox
                                        gt.DrawLine(cPen, New Point(0, j), New Point(img.Width, j))

                                    Next j
                                Case 4
                                    For j As Integer = 0 To img.Height Step 5 * ratiox
                                        gt.DrawLine(cPen, New Point(0, j), New Point(img.Width, j))

                                    Next j

                                Case 5
                                    For i As Integer = 0 To img.Width Step 5 * ratiox
                                        gt.DrawLine(cPen, New Point(i, 0), New Point(i, img.Height))
                                    Next i
                                Case 6
                                    For i As Integer = 0 To img.Height + img.Width Step 5 * ratiox
                                        gt.DrawLine(cPen, New Point(0, i), New Point(i, 0))
                                    Next i
                            End Select
                            cPen.Dispose()
                            gt.ResetClip()

                            Paint_Pen2.Width = 1 * ratiox

                            If mArray(lp, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                            Else
                                Paint_Pen2.Color = mColors(lp)
                            End If

                            Paint_Pen2.Width = (mArray(lp, 5) - 1) * ratiox

                            If mArray(lp, 5) > 1 Then gt.DrawPath(Paint_Pen2, mPaths(lp))
                        Else
                            If mArray(lp, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(lp, 4), mColors(lp))
                            Else

                                Paint_Pen2.Color = mColors(lp)
                            End If

                            gt.DrawPath(Paint_Pen2, mPaths(lp))
                        End If
                    ElseIf mOptions(lp) = "text" Then
                        ' Text is drawn at the top-left of the path bounds. For 90, 180 and 270
                        ' the translation is applied to points before the rotation and chosen so
                        ' that point maps back to itself, so the text turns about its own origin.
                        ' At 90 degrees, (X,Y) moves to (Y,-X) and the rotation brings it back to
                        ' (X,Y).
                        Dim bounds As RectangleF = mPaths(lp).GetBounds()

                        Dim rightangle As Boolean = False
                        Select Case mArray(lp, 2)
                            Case 90
                                gt.RotateTransform(90)
                                gt.TranslateTransform(bounds.Y - bounds.X, -bounds.X - bounds.Y)


                                po.X = bounds.X - bounds.Height
                                po.Y = bounds.Y

                                po.Width = bounds.Height
                                po.Height = bounds.Width
                                rightangle = True

                            Case 270
                                gt.RotateTransform(270)
                                gt.TranslateTransform(-bounds.Y - bounds.X, bounds.X - bounds.Y)


                                po.X = bounds.X
                                po.Y = bounds.Y - bounds.Width

                                po.Width = bounds.Height
                                po.Height = bounds.Width
                                rightangle = True

                            Case 180
                                gt.RotateTransform(180)
                                gt.TranslateTransform(-bounds.X - bounds.X, -bounds.Y - bounds.Y)

                                po.X = bounds.X - bounds.Width
                                po.Y = bounds.Y - bounds.Height


                                po.Width = bounds.Width
                                po.Height = bounds.Height
                                rightangle = True

                            Case 360
                                rightangle = True
                            Case 0
                                rightangle = True
                            Case Else


                        End Select
                        ' Only 0, 90, 180, 270 and 360 read column 16. A value of 2 ends the text
                        ' at the drawing point, 1 centres it there, and anything else starts it
                        ' there. Other angles use the bounding-box offset of the rotated outline
                        ' and no alignment.
                        If rightangle Then
                            Paint_brush.Color = mColors(lp)
                            Dim sf As New StringFormat()

                            If mArray(lp, 16) = 2 Then
                                sf.Alignment = StringAlignment.Far
                            ElseIf mArray(lp, 16) = 1 Then

                                sf.Alignment = StringAlignment.Center

                            Else
                                sf.Alignment = StringAlignment.Near
                            End If
                            gt.DrawString(mText(lp), mFonts(lp), Paint_brush, bounds.X, bounds.Y, sf)
                        Else
                            Paint_brush.Color = mColors(lp)
                            Dim rc As Rectangle = New Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Height)

                            Dim mx As New Matrix()
                            mx.Rotate(mArray(lp, 2), MatrixOrder.Prepend)
                            Dim gp As New GraphicsPath()
                            gp.AddRectangle(rc)
                            gp.Transform(mx)
                            Dim rcr As RectangleF = gp.GetBounds
                            Dim xo, yo As Integer

                            ' Same offset as the rotated outline: after the rotation, the bounding
                            ' box of the text rectangle starts at its original top-left.
                            xo = CInt(rc.X - rcr.X)
                            yo = CInt(rc.Y - rcr.Y)
                            gp.Dispose()
                            gt.TranslateTransform(xo, yo)
                            gt.RotateTransform(mArray(lp, 2), MatrixOrder.Prepend)
                            gt.DrawString(mText(lp), mFonts(lp), Paint_brush, bounds.X, bounds.Y)
                        End If



                    ElseIf mOptions(lp) = "image" Or mOptions(lp) = "barcode" Or mOptions(lp) = "curved text" Then

                        ' Pictures, barcodes and curved text are drawn from mImage(lp) at the
                        ' top-left of the path bounds, keeping their aspect ratio. A tall or
                        ' square picture takes the bounds width and a wide one the bounds height.
                        ' A 100 by 200 picture in bounds 50 wide is drawn 50 by 100.
                        Dim bounds As RectangleF = mPaths(lp).GetBounds()
                        If mArray(lp, 4) > 0 Then
                            ' A positive column 4 scales the alpha of each pixel by column 4 / 255
                            ' through the colour matrix, so 128 gives about 0.5.
                            Dim alpha As Single = mArray(lp, 4) / 255
                            Dim cmx As ColorMatrix = New ColorMatrix(New Single()() {New Single() {1, 0, 0, 0, 0},
                                          New Single() {0, 1, 0, 0, 0},
                                          New Single() {0, 0, 1, 0, 0},
                                          New Single() {0, 0, 0, alpha, 0},
                                          New Single() {0, 0, 0, 0, 1}})

                            Dim ia As ImageAttributes = New ImageAttributes
                            ia.SetColorMatrix(cmx, ColorMatrixFlag.Default, ColorAdjustType.Bitmap)
                            If mImage(lp).Height >= mImage(lp).Width Then
                                gt.DrawImage(mImage(lp), New Rectangle(bounds.X, bounds.Y, bounds.Width, bounds.Width / mImage(lp).Width * mImage(lp).Height), 0, 0, mImage(lp).Width, mImage(lp).Height, GraphicsUnit.Pixel, ia)
                            Else
                                gt.DrawImage(mImage(lp), New Rectangle(bounds.X, bounds.Y, bounds.Height / mImage(lp).Height * mImage(lp).Width, bounds.Height), 0, 0, mImage(lp).Width, mImage(lp).Height, GraphicsUnit.Pixel, ia)

                            End If
                        Else

                            If mOptions(lp) = "curved text" Then


                                If mImage(lp).Height >= mImage(lp).Width Then
                                    gt.DrawImage(mImage(lp), bounds.X, bounds.Y, bounds.Width, bounds.Width / mImage(lp).Width * mImage(lp).Height)
                                Else
                                    gt.DrawImage(mImage(lp), bounds.X, bounds.Y, bounds.Height / mImage(lp).Height * mImage(lp).Width, bounds.Height)
                                End If

                            Else

                                If mImage(lp).Height >= mImage(lp).Width Then
                                    gt.DrawImage(mImage(lp), bounds.X, bounds.Y, bounds.Width, bounds.Width / mImage(lp).Width * mImage(lp).Height)
                                Else
                                    gt.DrawImage(mImage(lp), bounds.X, bounds.Y, bounds.Height / mImage(lp).Height * mImage(lp).Width, bounds.Height)
                                End If
                            End If
                        End If
                    End If

                End If
                ' Drops any rotation or arc offset set by this item before the next one, and
                ' before any drawing after the loop.
                gt.ResetTransform()

                ' While outputbits is 1, any colour other than pure black (sum 0) or pure white
                ' (sum 765) raises it to 24. Black or white with a positive alpha raises it to 24,
                ' or to at least 2 when syscompatible is set. Once outputbits has left 1, later
                ' items are not checked.
                If outputbits = 1 Then
                    Dim rgbt As Integer = mColors(lp).R + mColors(lp).G + mColors(lp).B
                    If rgbt <> 765 And rgbt <> 0 Then
                        outputbits = 24

                    Else
                        If mArray(lp, 4) > 0 Then
                            If Not syscompatible Then
                                outputbits = 24
                            Else
                                outputbits = Math.Max(2, outputbits)
                            End If
                        End If

                    End If

                End If
            Next lp
            ' An exception in any item ends the loop and skips savetemppage, so nothing is saved;
            ' it beeps and shows E131.
            PanelResize.Visible = False

            ' Reached only after every item has been drawn and outputbits has its final value.
            savetemppage()

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E131"
        End Try
    End Sub
#End Region

End Class
