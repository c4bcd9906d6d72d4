' Paints every annotation item over the picture shown in PictureBox2 and, as it goes, rebuilds
' each item's Region in mRegions. Items live in parallel arrays indexed 1 to mCount: mOptions
' picks the drawing branch, mPaths holds the geometry in full-image (img) pixel coordinates,
' mColors, mText, mFonts and mImage supply content, and mArray columns carry style settings such
' as rotation, shape kind, alpha, line width, fill style, cap style, bulge and alignment. Each
' branch scales the Graphics by the inverse of ratiox and ratioy so stored coordinates land on the
' displayed copy, while regions stay in full-image coordinates. Paint_Pen2 and Paint_brush are
' shared across items and paints, so each branch sets the properties it uses. After the items, an
' optional one-time hint and a red frame around mRegions(currentitem) are drawn, and an uncaught
' exception stops the paint, beeps and shows E130.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub PictureBox2_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        ' Draw inserts
        pathadjustmentframedrawn = False
        ' The ratios map full-image pixels to displayed pixels: with img 2000 wide shown as a
        ' 500-wide PictureBox2.Image, ratiox is 4. ScaleTransform(1 / 4) then shrinks stored
        ' coordinates, and widths multiplied by ratiox come out at their nominal screen size. When
        ' mCount is 0, or the division throws and the empty handler swallows it, ratiox and ratioy
        ' keep their values from the previous paint.
        Try
            If mCount > 0 Then
                ratiox = img.Width / PictureBox2.Image.Width
                ratioy = img.Height / PictureBox2.Image.Height
            End If
        Catch ex As Exception
        End Try
        Try
            Dim i As Integer
            ' Items are numbered from 1, so index 0 of each parallel array is not painted here.
            For i = 1 To mCount

                ' Items whose mvalidate flag is False are not drawn and keep whatever region they
                ' already had; the hint check further down still runs for them.
                If mvalidate(i) = True Then
                    ' Only the dash style is reset for each item; width, colour and caps on the
                    ' shared pen stay as the previous item left them unless this item's branch
                    ' sets them again.
                    Paint_Pen2.DashStyle = DashStyle.Solid
                    e.Graphics.SmoothingMode = SmoothingMode.HighQuality
                    ' Starting each item from the identity keeps a transform from an earlier item
                    ' from offsetting this one.
                    e.Graphics.ResetTransform()
                    ' The region is rebuilt from scratch on every paint, so the old one is
                    ' disposed first to release its GDI+ handle.
                    If mRegions(i) IsNot Nothing Then mRegions(i).Dispose()
                    mRegions(i) = Nothing
                    ' A redaction is an opaque fill in the item's own colour, so nothing under the
                    ' path shows through; its region is the whole path area in full-image
                    ' coordinates.
                    If mOptions(i) = "redact" Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        Paint_brush.Color = mColors(i)
                        e.Graphics.FillPath(Paint_brush, mPaths(i))
                        mRegions(i) = New Region(mPaths(i))
                        e.Graphics.ResetTransform()

                    ElseIf mOptions(i) = "highlight" Or mArray(i, 6) = 7 Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        'Check the background at the line underneath if there is any ink on all lines this way
                        'if yes then overlay only if no then overlay transparent
                        Paint_brush.Color = Color.FromArgb(128, mColors(i))
                        Dim rr1 As RectangleF = mPaths(i).GetBounds
                        ' A highlight whose bounds round to zero width or height makes this
                        ' constructor throw; the outer handler then stops the whole paint with
                        ' E130, so later items are not drawn.
                        ' 32 bpp, since Mono's MakeTransparent below turns no pixel of a 24 bpp copy clear.
                        Dim bmp1 As New Bitmap(rr1.Width, rr1.Height, PixelFormat.Format32bppArgb)
                        Dim g1 As Graphics = Graphics.FromImage(bmp1)
                        ' Pixels of bmp1 that the copy does not reach stay white, so they also
                        ' turn transparent later.
                        g1.Clear(Color.White)
                        g1.DrawImage(img, New Rectangle(0, 0, rr1.Width, rr1.Height), rr1, GraphicsUnit.Pixel)
                        bmp1.SetResolution(img.HorizontalResolution, img.VerticalResolution)
                        Dim whitegaps As Boolean = False
                        Dim count As Integer = 0
                        Dim xx As Integer = 0
                        ' The sample row is the vertical middle of the highlight bounds, in
                        ' full-image pixels.
                        Dim yy As Integer = rr1.Y + rr1.Height / 2

                        ' The scan runs from the left edge to 10 pixels short of the right edge
                        ' and counts consecutive pure white pixels (255, 255, 255); any other
                        ' pixel resets the count. The 11th white in a row sets whitegaps, so a row
                        ' of 5 dark pixels followed by 11 white ones counts as having gaps. Pixels
                        ' outside img make GetPixel throw, and the empty handler skips them.
                        For xx = rr1.X To rr1.X + rr1.Width - 10
                            Try
                                Dim col As Color = img.GetPixel(xx, yy)
                                If col.R = 255 And col.G = 255 And col.B = 255 Then
                                    count += 1
                                    If count > 10 Then
                                        whitegaps = True
                                        Exit For
                                    End If
                                Else
                                    count = 0
                                End If
                            Catch ex As Exception
                            End Try
                        Next

                        ' With gaps, an opaque fill is laid down, with black swapped for yellow.
                        ' The copied pixels then go on top with white made transparent, so only
                        ' the page's non-white marks cover the colour. Without gaps, or when the
                        ' bounds are narrower than 10 pixels and the scan never runs, a fill at
                        ' alpha 128 is used instead.
                        If whitegaps = True Then
                            Paint_brush.Color = mColors(i)
                            If mColors(i) = Color.Black Then Paint_brush.Color = Color.Yellow
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                            bmp1.MakeTransparent(Color.White)
                            ' The destination rectangle is in full-image coordinates, so the
                            ' active scale transform places the copy exactly over the filled path.
                            e.Graphics.DrawImage(bmp1, New Rectangle(rr1.X, rr1.Y, rr1.Width, rr1.Height), New Rectangle(0, 0, rr1.Width, rr1.Height), GraphicsUnit.Pixel)
                        Else
                            Paint_brush.Color = Color.FromArgb(128, mColors(i))
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                        End If
                        bmp1.Dispose()
                        g1.Dispose()
                        ' The highlight's region is the whole path area, whichever look was drawn.
                        mRegions(i) = New Region(mPaths(i))
                        e.Graphics.ResetTransform()
                    ElseIf mOptions(i) = "outline" Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        ' mArray(i, 3) selects the outline shape kind. A value of 4 is a rectangle
                        ' that can be rotated by mArray(i, 2) degrees, values above 4 get a fixed
                        ' two-colour style, and lower values use the general fill styles further
                        ' down.
                        If mArray(i, 3) = 4 Then
                            Dim rr1 As RectangleF = mPaths(i).GetBounds
                            Dim r As New Rectangle(rr1.X, rr1.Y, rr1.Width, rr1.Height)
                            ' Rotating the rectangle about the origin moves it, so the bounds rr2
                            ' of the rotated rectangle are measured, and extleft/exttop shift it
                            ' back so those bounds start at the rectangle's original top-left.
                            ' Example: r = (100, 50, 40, 20) rotated 90 degrees has bounds (-70,
                            ' 100, 20, 40), giving extleft 170 and exttop -50, so the drawn box
                            ' spans (100, 50, 20, 40). The offsets are converted to Integer.
                            Dim m As New Matrix
                            m.Rotate(mArray(i, 2), MatrixOrder.Prepend)
                            Dim p As New System.Drawing.Drawing2D.GraphicsPath
                            p.AddRectangle(r)
                            p.Transform(m)
                            Dim rr2 As RectangleF = p.GetBounds
                            Dim extleft As Integer = r.X - rr2.X
                            Dim exttop As Integer = r.Y - rr2.Y
                            p.Dispose()
                            ' Each call is prepended, so a point is rotated first, then
                            ' translated, then scaled by 1 / ratio. This matches the
                            ' rotate-then-translate used for the region below, which is not
                            ' scaled.
                            e.Graphics.TranslateTransform(extleft, exttop)
                            e.Graphics.RotateTransform(mArray(i, 2), MatrixOrder.Prepend)

                            ' Widths are multiplied by ratiox so they survive the 1 / ratiox
                            ' scale: a setting of 3 with ratiox 4 gives a 12-unit pen that is
                            ' drawn 3 pixels wide. Zero or a negative setting means the default of
                            ' 4.
                            If mArray(i, 5) > 0 Then Paint_Pen2.Width = mArray(i, 5) * ratiox Else Paint_Pen2.Width = 4 * ratiox
                            ' mArray(i, 6) is the fill style: 1 is filled, 2 is shadow, and any
                            ' other value gives an outline. A positive mArray(i, 4) is used as the
                            ' alpha for pen and brush; 0 means opaque.
                            If mArray(i, 6) = 1 Then
                                'filled
                                If mArray(i, 4) > 0 Then Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_brush.Color = mColors(i)
                                e.Graphics.FillPath(Paint_brush, mPaths(i))
                            ElseIf mArray(i, 6) = 2 Then
                                'shadow
                                Dim dark As Color = Color.FromArgb(mColors(i).R * 0.67, mColors(i).G * 0.67, mColors(i).B * 0.67)
                                If mArray(i, 4) > 0 Then Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), dark) Else Paint_Pen2.Color = dark
                                e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                                If mArray(i, 4) > 0 Then Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_brush.Color = mColors(i)
                                e.Graphics.FillPath(Paint_brush, mPaths(i))
                            Else
                                If mArray(i, 4) > 0 Then Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_Pen2.Color = mColors(i)
                                e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            End If
                            e.Graphics.ResetTransform()

                            ' calculate the path inside a rectangle and rotate it and find the exact borders for a region
                            Dim pathcr As New Drawing2D.GraphicsPath
                            pathcr.AddRectangle(r)
                            Dim m1 As New Matrix
                            m1.Rotate(mArray(i, 2), MatrixOrder.Prepend)
                            pathcr.Transform(m1) 'the rotated path
                            Dim m2 As New Matrix
                            m2.Translate(extleft, exttop)
                            pathcr.Transform(m2)
                            mRegions(i) = New Region(pathcr)
                            e.Graphics.ResetTransform()

                        ElseIf mArray(i, 3) > 4 Then
                            ' These shapes are stroked first and filled afterwards, so the fill
                            ' hides the inner half of the stroke. Fill style 1 gives a coloured
                            ' body with a black edge; any other value gives a white body with a
                            ' coloured edge. The region is the whole path.
                            If mArray(i, 5) > 0 Then Paint_Pen2.Width = mArray(i, 5) * ratiox Else Paint_Pen2.Width = 3 * ratiox
                            If mArray(i, 6) = 1 Then
                                Paint_brush.Color = mColors(i)
                                Paint_Pen2.Color = Color.Black
                            Else
                                Paint_Pen2.Color = mColors(i)
                                Paint_brush.Color = Color.White
                            End If
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                            mRegions(i) = New Region(mPaths(i))
                        Else
                            ' Shape kinds below 4 use the general fill styles, with hatch brushes
                            ' for styles above 2.
                            If mArray(i, 5) > 0 Then Paint_Pen2.Width = mArray(i, 5) * ratiox Else Paint_Pen2.Width = 4 * ratiox
                            If mArray(i, 6) = 1 Then
                                'filled
                                If mArray(i, 4) > 0 Then
                                    Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i))
                                    Paint_Pen2.Width = 4 * ratiox
                                Else
                                    Paint_brush.Color = mColors(i)
                                End If

                                e.Graphics.FillPath(Paint_brush, mPaths(i))
                            ElseIf mArray(i, 6) = 2 Then
                                'shadow
                                Dim dark As Color = Color.FromArgb(255, mColors(i).R / 2, mColors(i).G / 2, mColors(i).B / 2)
                                If mArray(i, 4) > 0 Then
                                    Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), dark)
                                    Paint_Pen2.Width = 2 * ratiox
                                Else
                                    Paint_Pen2.Color = dark
                                    Paint_Pen2.Width = 2 * ratiox
                                End If
                                e.Graphics.DrawPath(Paint_Pen2, mPaths(i))

                                If mArray(i, 4) > 0 Then Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_brush.Color = mColors(i)
                                e.Graphics.FillPath(Paint_brush, mPaths(i))
                            ElseIf mArray(i, 6) > 2 Then
                                'brush
                                Dim b As HatchStyle
                                ' Values 3 to 6 pick a hatch; any other value leaves b at its
                                ' default, HatchStyle.Horizontal. A value of 7 never arrives here
                                ' because the highlight branch takes it.
                                Select Case mArray(i, 6)
                                    Case 3
                                        b = HatchStyle.Cross
                                    Case 4
                                        b = HatchStyle.LightHorizontal
                                    Case 5
                                        b = HatchStyle.LightVertical
                                    Case 6
                                        b = HatchStyle.LightUpwardDiagonal
                                End Select
                                Dim brush As HatchBrush
                                If mArray(i, 4) > 0 Then
                                    ' With an alpha, the hatch foreground and its white background
                                    ' share it, so the whole pattern becomes translucent.
                                    brush = New HatchBrush(b, Color.FromArgb(mArray(i, 4), mColors(i)), Color.FromArgb(mArray(i, 4), Color.White))
                                Else
                                    brush = New HatchBrush(b, mColors(i), Color.White)
                                End If
                                e.Graphics.FillPath(brush, mPaths(i))
                                brush.Dispose()
                                If mArray(i, 4) > 0 Then Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_Pen2.Color = mColors(i)
                                ' The border is one unit thinner than mArray(i, 5) and is drawn
                                ' only when that setting exceeds 1. A setting of 1 or less
                                ' therefore means no border, and the zero or negative width it
                                ' yields is never used.
                                Paint_Pen2.Width = (mArray(i, 5) - 1) * ratiox
                                If mArray(i, 5) > 1 Then e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            Else
                                If mArray(i, 4) > 0 Then
                                    Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i))
                                Else
                                    ' The dash style comes from mArray(i, 14): 1 is dotted, 2 is
                                    ' dashed, and anything else is solid. In this branch it is
                                    ' applied only when no alpha is set.
                                    If mArray(i, 14) = 1 Then Paint_Pen2.DashStyle = DashStyle.Dot Else If mArray(i, 14) = 2 Then Paint_Pen2.DashStyle = DashStyle.Dash Else Paint_Pen2.DashStyle = DashStyle.Solid
                                    Paint_Pen2.Color = mColors(i)
                                End If
                                e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            End If
                            ' An unfilled outline gets a region that is a band around its bounding
                            ' rectangle, widened by a pen of 10 times ratiox, about 5 display
                            ' pixels on each side of the edge. Its interior is therefore not part
                            ' of the region. Filled and hatched shapes use the whole path area.
                            If mArray(i, 6) = 0 Then
                                Dim path As New System.Drawing.Drawing2D.GraphicsPath
                                Dim rr1 As RectangleF = mPaths(i).GetBounds
                                Dim pt1, pt2, pt3, pt4 As Point
                                pt1.X = rr1.X : pt1.Y = rr1.Y
                                pt2.X = rr1.X + rr1.Width : pt2.Y = rr1.Y
                                pt3.X = rr1.X + rr1.Width : pt3.Y = rr1.Y + rr1.Height
                                pt4.X = rr1.X : pt4.Y = rr1.Y + rr1.Height
                                path.AddLine(pt1, pt2)
                                path.AddLine(pt2, pt3)
                                path.AddLine(pt3, pt4)
                                path.CloseFigure()
                                path.Widen(New Pen(Color.Black, 10 * ratiox))
                                mRegions(i) = New Region(path)
                            Else
                                mRegions(i) = New Region(mPaths(i))
                            End If
                        End If
                        e.Graphics.ResetTransform()

                    ElseIf mOptions(i) = "path" Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        ' mArray(i, 7) chooses arrowheads: 1 puts one at the end, 2 at the start,
                        ' 3 at both, and anything else gives round caps on both ends.
                        ' AdjustableArrowCap(4, 4) is sized in multiples of the pen width, so the
                        ' head grows with the line width.
                        Select Case mArray(i, 7)
                            Case 1
                                Dim CapUsingAdjustableArrowCap1 As New AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = CapUsingAdjustableArrowCap1
                                Paint_Pen2.StartCap = Drawing2D.LineCap.Round
                            Case 2
                                Dim CapUsingAdjustableArrowCap1 As New AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = CapUsingAdjustableArrowCap1
                                Paint_Pen2.EndCap = Drawing2D.LineCap.Round
                            Case 3
                                Dim CapUsingAdjustableArrowCap1 As New AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = CapUsingAdjustableArrowCap1
                                Paint_Pen2.CustomEndCap = CapUsingAdjustableArrowCap1

                            Case Else
                                Paint_Pen2.StartCap = Drawing2D.LineCap.Round
                                Paint_Pen2.EndCap = Drawing2D.LineCap.Round
                        End Select
                        If mArray(i, 5) > 0 Then Paint_Pen2.Width = mArray(i, 5) * ratiox Else Paint_Pen2.Width = 4 * ratiox
                        If mArray(i, 14) = 1 Then Paint_Pen2.DashStyle = DashStyle.Dot Else If mArray(i, 14) = 2 Then Paint_Pen2.DashStyle = DashStyle.Dash Else Paint_Pen2.DashStyle = DashStyle.Solid
                        If mArray(i, 6) = 1 Then
                            'filled
                            If mArray(i, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i))
                            Else
                                Paint_brush.Color = mColors(i)
                                ' Only an opaque white fill is replaced, by light grey (240, 240,
                                ' 240); white with an alpha is kept as it is.
                                If mColors(i) = Color.White Then Paint_brush.Color = Color.FromArgb(255, 240, 240, 240)
                            End If

                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                        ElseIf mArray(i, 6) = 2 Then
                            'shadow
                            mPaths(i).CloseFigure()
                            ' Half brightness turns (200, 100, 50) into (100, 50, 25).
                            Dim dark As Color = Color.FromArgb(mColors(i).R * 0.5, mColors(i).G * 0.5, mColors(i).B * 0.5)
                            If mArray(i, 4) > 0 Then Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), dark) Else Paint_Pen2.Color = dark
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            If mArray(i, 4) > 0 Then Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_brush.Color = mColors(i)
                            e.Graphics.FillPath(Paint_brush, mPaths(i))

                        ElseIf mArray(i, 6) > 2 Then
                            'brush
                            Dim b As HatchStyle
                            Select Case mArray(i, 6)
                                Case 3
                                    b = HatchStyle.Cross
                                Case 4
                                    b = HatchStyle.LightHorizontal
                                Case 5
                                    b = HatchStyle.LightVertical
                                Case 6
                                    b = HatchStyle.LightUpwardDiagonal
                            End Select
                            Dim brush As HatchBrush
                            If mArray(i, 4) > 0 Then
                                brush = New HatchBrush(b, Color.FromArgb(mArray(i, 4), mColors(i)), Color.FromArgb(mArray(i, 4), Color.White))
                            Else
                                brush = New HatchBrush(b, mColors(i), Color.White)
                            End If
                            e.Graphics.FillPath(brush, mPaths(i))
                            brush.Dispose()
                            If mArray(i, 4) > 0 Then Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_Pen2.Color = mColors(i)
                            Paint_Pen2.Width = (mArray(i, 5) - 1) * ratiox
                            If mArray(i, 5) > 1 Then e.Graphics.DrawPath(Paint_Pen2, mPaths(i))

                        Else
                            If mArray(i, 4) > 0 Then Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_Pen2.Color = mColors(i)
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                        End If
                        ' Any fill style above 0 makes the whole path area the region. An unfilled
                        ' path gets a band 10 times ratiox wide around its stroke, built on a
                        ' clone so the stored path is not widened.
                        If mArray(i, 6) > 0 Then
                            mRegions(i) = New Region(mPaths(i))
                        Else
                            Dim path1 As New System.Drawing.Drawing2D.GraphicsPath
                            path1 = CType(mPaths(i).Clone(), System.Drawing.Drawing2D.GraphicsPath)
                            path1.Widen(New Pen(Color.Black, 10 * ratiox))
                            mRegions(i) = New Region(path1)
                        End If
                        e.Graphics.ResetTransform()

                    ElseIf mOptions(i) = "line" Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        ' Lines use NoAnchor for ends without an arrowhead, where paths and
                        ' freehand strokes use round caps.
                        Select Case mArray(i, 7)
                            Case 1
                                Dim CapUsingAdjustableArrowCap1 As New AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = CapUsingAdjustableArrowCap1
                                Paint_Pen2.StartCap = LineCap.NoAnchor
                            Case 2
                                Dim CapUsingAdjustableArrowCap1 As New AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = CapUsingAdjustableArrowCap1
                                Paint_Pen2.EndCap = LineCap.NoAnchor
                            Case 3
                                Dim CapUsingAdjustableArrowCap1 As New AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = CapUsingAdjustableArrowCap1
                                Paint_Pen2.CustomEndCap = CapUsingAdjustableArrowCap1
                            Case Else
                                Paint_Pen2.StartCap = LineCap.NoAnchor
                                Paint_Pen2.EndCap = LineCap.NoAnchor
                        End Select
                        If mArray(i, 5) > 0 Then Paint_Pen2.Width = mArray(i, 5) * ratiox Else Paint_Pen2.Width = 4 * ratiox
                        If mArray(i, 4) > 0 Then Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_Pen2.Color = mColors(i)
                        If mArray(i, 14) = 1 Then Paint_Pen2.DashStyle = DashStyle.Dot Else If mArray(i, 14) = 2 Then Paint_Pen2.DashStyle = DashStyle.Dash Else Paint_Pen2.DashStyle = DashStyle.Solid
                        ' A non-zero mArray(i, 13) bends the line into a circular arc between the
                        ' path's first and last points. Its magnitude is the sagitta, the distance
                        ' from the chord's middle to the arc. A negative value swaps the
                        ' endpoints, which puts the bulge on the other side.
                        If mArray(i, 13) <> 0 Then
                            Dim bulge As Integer = mArray(i, 13)
                            Dim swapends As Boolean = False
                            If bulge < 0 Then swapends = True
                            ' The bulge is scaled by ratiox like pen widths, because the path
                            ' points are in full-image coordinates; 20 with ratiox 4 becomes 80.
                            bulge = Math.Abs(bulge) * ratiox
                            Dim pt1, pt2 As PointF
                            If swapends = False Then
                                pt1 = mPaths(i).PathPoints(0)
                                pt2 = mPaths(i).GetLastPoint
                            Else
                                pt2 = mPaths(i).PathPoints(0)
                                pt1 = mPaths(i).GetLastPoint
                            End If
                            ' angle is the chord's direction in degrees. Acos gives 0 to 180, and
                            ' a chord pointing up the screen (Y decreasing) is mirrored into 180
                            ' to 360. The Else branch also catches the NaN produced by a chord
                            ' that rounds to 0, as well as 0 itself, and forces 0.1.
                            Dim chord As Integer = Math.Sqrt((pt2.X - pt1.X) * (pt2.X - pt1.X) + (pt2.Y - pt1.Y) * (pt2.Y - pt1.Y))
                            Dim angle As Single = Math.Acos((pt2.X - pt1.X) / chord) * 180 / Math.PI
                            If angle >= 0.1 Then
                            Else
                                angle = 0.1
                            End If
                            If pt2.Y - pt1.Y < 0 Then angle = 360 - angle
                            ' Worked example: a chord of 100 and a bulge of 20 give a radius of
                            ' (2500 + 400) / 40 = 72.5, stored as 72. The arc is then 2 × Acos(52
                            ' / 72), about 87.5 degrees, stored as 88. angstart puts the arc's
                            ' midpoint at angle + 270, perpendicular to the chord.
                            Dim radius As Integer = (((chord / 2) * (chord / 2)) + (bulge * bulge)) / (bulge * 2)
                            Dim diam As Single = radius * 2
                            Dim arc As Integer = Math.Acos((radius - bulge) / radius) * 180 / Math.PI * 2
                            Dim angstart As Single = angle + 270 - arc / 2
                            Dim path As New Drawing2D.GraphicsPath
                            ' The arc's bounding square is placed at pt1 only to produce the
                            ' shape. extleft/exttop then translate the drawing so the arc's first
                            ' point lands on pt1.
                            path.AddArc(New Rectangle(pt1.X, pt1.Y, diam, diam), angstart, arc)
                            Dim extleft As Integer = pt1.X - path.PathPoints(0).X
                            Dim exttop As Integer = pt1.Y - path.PathPoints(0).Y
                            e.Graphics.TranslateTransform(extleft, exttop)
                            e.Graphics.DrawPath(Paint_Pen2, path)
                            ' The region is just the bounding rectangle of the widened arc,
                            ' shifted by the same offset, not the exact outline of the arc.
                            path.Widen(New Pen(Color.Black, 10 * ratiox))
                            Dim myregion As RectangleF = path.GetBounds
                            'offset
                            myregion.X = myregion.X + extleft
                            myregion.Y = myregion.Y + exttop
                            mRegions(i) = New Region(myregion)
                        Else
                            ' A straight line draws the stored path, and its region is a band 10
                            ' times ratiox wide built on a clone.
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            Dim path1 As New System.Drawing.Drawing2D.GraphicsPath
                            path1 = CType(mPaths(i).Clone(), System.Drawing.Drawing2D.GraphicsPath)
                            path1.Widen(New Pen(Color.Black, 10 * ratiox))
                            mRegions(i) = New Region(path1)
                            e.Graphics.ResetTransform()
                        End If
                        e.Graphics.ResetTransform()
                    ElseIf mOptions(i) = "freehand" Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        Select Case mArray(i, 7)
                            Case 1
                                Dim CapUsingAdjustableArrowCap1 As New AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = CapUsingAdjustableArrowCap1
                                Paint_Pen2.StartCap = LineCap.Round
                            Case 2
                                Dim CapUsingAdjustableArrowCap1 As New AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = CapUsingAdjustableArrowCap1
                                Paint_Pen2.EndCap = LineCap.Round
                            Case 3
                                Dim CapUsingAdjustableArrowCap1 As New AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = CapUsingAdjustableArrowCap1
                                Paint_Pen2.CustomEndCap = CapUsingAdjustableArrowCap1

                            Case Else
                                Paint_Pen2.StartCap = LineCap.Round
                                Paint_Pen2.EndCap = LineCap.Round
                        End Select
                        If mArray(i, 5) > 0 Then Paint_Pen2.Width = mArray(i, 5) * ratiox Else Paint_Pen2.Width = 4 * ratiox

                        ' Freehand strokes use the same fill, shadow, hatch and alpha rules as
                        ' paths, including the light-grey substitute for opaque white.
                        If mArray(i, 6) = 1 Then
                            'filled
                            If mArray(i, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i))
                            Else
                                Paint_brush.Color = mColors(i)
                                If mColors(i) = Color.White Then Paint_brush.Color = Color.FromArgb(255, 240, 240, 240)
                            End If

                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                        ElseIf mArray(i, 6) = 2 Then
                            'shadow
                            mPaths(i).CloseFigure()
                            Dim dark As Color = Color.FromArgb(mColors(i).R * 0.5, mColors(i).G * 0.5, mColors(i).B * 0.5)
                            If mArray(i, 4) > 0 Then Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), dark) Else Paint_Pen2.Color = dark
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            If mArray(i, 4) > 0 Then Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_brush.Color = mColors(i)
                            e.Graphics.FillPath(Paint_brush, mPaths(i))

                        ElseIf mArray(i, 6) > 2 Then
                            'brush
                            Dim b As HatchStyle
                            Select Case mArray(i, 6)
                                Case 3
                                    b = HatchStyle.Cross
                                Case 4
                                    b = HatchStyle.LightHorizontal
                                Case 5
                                    b = HatchStyle.LightVertical
                                Case 6
                                    b = HatchStyle.LightUpwardDiagonal
                            End Select
                            Dim brush As HatchBrush
                            If mArray(i, 4) > 0 Then
                                brush = New HatchBrush(b, Color.FromArgb(mArray(i, 4), mColors(i)), Color.FromArgb(mArray(i, 4), Color.White))
                            Else
                                brush = New HatchBrush(b, mColors(i), Color.White)
                            End If
                            e.Graphics.FillPath(brush, mPaths(i))
                            brush.Dispose()
                            If mArray(i, 4) > 0 Then Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_Pen2.Color = mColors(i)
                            Paint_Pen2.Width = (mArray(i, 5) - 1) * ratiox
                            If mArray(i, 5) > 1 Then e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                        Else
                            If mArray(i, 4) > 0 Then Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) Else Paint_Pen2.Color = mColors(i)
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                        End If

                        ' A freehand stroke always gets the widened band as its region, even when
                        ' filled, so a filled interior is not part of the region outside that
                        ' band.
                        Dim path1 As New System.Drawing.Drawing2D.GraphicsPath
                        path1 = CType(mPaths(i).Clone(), System.Drawing.Drawing2D.GraphicsPath)
                        path1.Widen(New Pen(Color.Black, 10 * ratiox))
                        mRegions(i) = New Region(path1)
                        e.Graphics.ResetTransform()
                    ElseIf mOptions(i) = "text" Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        ' mArray(i, 2) is the text rotation. Angles of 0, 90, 180, 270 and 360
                        ' turn the text about its anchor (rr1.X, rr1.Y) and build rr3 as the
                        ' turned box. Any other angle uses the general rotation in the Else
                        ' branch.
                        Dim rr1 As RectangleF = mPaths(i).GetBounds
                        Dim rr3 As Rectangle
                        Dim rightangle As Boolean = False
                        Select Case mArray(i, 2)
                            Case 90
                                ' The prepended translate and rotate send the anchor to itself.
                                ' (X, Y) moves to (Y, -X), and the 90-degree turn maps that back
                                ' to (X, Y). The 270 and 180 offsets below keep the anchor fixed
                                ' in the same way.
                                e.Graphics.RotateTransform(90)
                                e.Graphics.TranslateTransform(rr1.Y - rr1.X, -rr1.X - rr1.Y)
                                ' The turned box starts Height to the left of the anchor, with
                                ' width and height swapped. mArray(i, 16), the alignment (0 near,
                                ' 1 centre, 2 far), moves it along Y by none, half or all of the
                                ' text width.
                                rr3.X = rr1.X - rr1.Height
                                If mArray(i, 16) = 0 Then
                                    rr3.Y = rr1.Y
                                ElseIf mArray(i, 16) = 1 Then
                                    rr3.Y = rr1.Y - rr1.Width / 2
                                ElseIf mArray(i, 16) = 2 Then
                                    rr3.Y = rr1.Y - rr1.Width
                                End If
                                rr3.Width = rr1.Height
                                rr3.Height = rr1.Width
                                rightangle = True
                            Case 270
                                e.Graphics.RotateTransform(270)
                                e.Graphics.TranslateTransform(-rr1.Y - rr1.X, rr1.X - rr1.Y)
                                ' At 270 degrees the text runs upward from the anchor, so the
                                ' near-aligned box ends at the anchor's Y and the far-aligned one
                                ' starts there.
                                rr3.X = rr1.X
                                If mArray(i, 16) = 0 Then
                                    rr3.Y = rr1.Y - rr1.Width
                                ElseIf mArray(i, 16) = 1 Then
                                    rr3.Y = rr1.Y - rr1.Width / 2
                                ElseIf mArray(i, 16) = 2 Then
                                    rr3.Y = rr1.Y
                                End If
                                rr3.Width = rr1.Height
                                rr3.Height = rr1.Width
                                rightangle = True
                            Case 180
                                e.Graphics.RotateTransform(180)
                                e.Graphics.TranslateTransform(-rr1.X - rr1.X, -rr1.Y - rr1.Y)
                                ' At 180 degrees the box lies above the anchor, and for near
                                ' alignment it also lies to the left of the anchor.
                                If mArray(i, 16) = 0 Then
                                    rr3.X = rr1.X - rr1.Width
                                ElseIf mArray(i, 16) = 1 Then
                                    rr3.X = rr1.X - rr1.Width / 2
                                ElseIf mArray(i, 16) = 2 Then
                                    rr3.X = rr1.X
                                End If
                                rr3.Y = rr1.Y - rr1.Height
                                rr3.Width = rr1.Width
                                rr3.Height = rr1.Height
                                rightangle = True
                            Case 360
                                ' 360 draws without a turn, and the alignment shifts the box left
                                ' by none, half or all of its width.
                                If mArray(i, 16) = 0 Then
                                    rr3.X = rr1.X
                                ElseIf mArray(i, 16) = 1 Then
                                    rr3.X = rr1.X - rr1.Width / 2
                                ElseIf mArray(i, 16) = 2 Then
                                    rr3.X = rr1.X - rr1.Width
                                End If
                                rr3.Y = rr1.Y
                                rr3.Width = rr1.Width
                                rr3.Height = rr1.Height
                                rightangle = True
                            Case 0
                                If mArray(i, 16) = 0 Then
                                    rr3.X = rr1.X - rr1.Width
                                ElseIf mArray(i, 16) = 1 Then
                                    rr3.X = rr1.X - rr1.Width / 2
                                ElseIf mArray(i, 16) = 2 Then
                                    rr3.X = rr1.X - rr1.Width
                                End If
                                rr3.Y = rr1.Y
                                rr3.Width = rr1.Width
                                rr3.Height = rr1.Height
                                rightangle = True
                        End Select
                        If rightangle = True Then
                            Paint_brush.Color = mColors(i)
                            ' With HighlightText on, near-aligned text gets a yellow fill over rr1
                            ' under the current rotation. Other alignments are highlighted only at
                            ' rotation 0, over rr3.
                            If HighlightText Then
                                If mArray(i, 16) = 0 Then
                                    e.Graphics.FillRectangle(Brushes.Yellow, rr1)
                                ElseIf mArray(i, 2) = 0 Then
                                    e.Graphics.FillRectangle(Brushes.Yellow, rr3)
                                End If
                            End If
                            Dim format As New StringFormat()
                            If mArray(i, 16) = 2 Then
                                format.Alignment = StringAlignment.Far
                            ElseIf mArray(i, 16) = 1 Then
                                format.Alignment = StringAlignment.Center
                            Else
                                format.Alignment = StringAlignment.Near
                            End If
                            ' DrawString is anchored at the point (rr1.X, rr1.Y), so Center and
                            ' Far alignment place the text centred on that point or ending at it,
                            ' not inside rr1.
                            e.Graphics.DrawString(mText(i), mFonts(i), Paint_brush, rr1.X, rr1.Y, format)
                            ' Near-aligned text at angle 0 uses rr1 as its region. Every other
                            ' right-angle case uses rr3, which already describes the turned,
                            ' aligned box in unrotated full-image coordinates.
                            If mArray(i, 16) = 0 Then
                                If mArray(i, 2) > 0 Then
                                    mRegions(i) = New Region(rr3)
                                Else
                                    mRegions(i) = New Region(rr1)
                                End If
                            Else
                                mRegions(i) = New Region(rr3)
                            End If


                        Else
                            ' Other angles reuse the rotate-and-shift scheme of the rotated
                            ' outline rectangle, always with near alignment. The region is built
                            ' from the same rotation and offset.
                            Paint_brush.Color = mColors(i)
                            Dim rect As Rectangle = New Rectangle(rr1.X, rr1.Y, rr1.Width, rr1.Height)
                            Dim m As New Matrix
                            m.Rotate(mArray(i, 2), MatrixOrder.Prepend)
                            Dim p As New System.Drawing.Drawing2D.GraphicsPath
                            p.AddRectangle(rect)
                            p.Transform(m)
                            Dim rr2 As RectangleF = p.GetBounds
                            Dim extleft As Integer = rect.X - rr2.X
                            Dim exttop As Integer = rect.Y - rr2.Y
                            p.Dispose()
                            e.Graphics.TranslateTransform(extleft, exttop)
                            e.Graphics.RotateTransform(mArray(i, 2), MatrixOrder.Prepend)


                            Dim format As New StringFormat()
                            format.Alignment = StringAlignment.Near
                            e.Graphics.DrawString(mText(i), mFonts(i), Paint_brush, rr1.X, rr1.Y, format)
                            e.Graphics.ResetTransform()
                            ' calculate the path inside a rectangle and rotate it and find the exact borders for a region
                            Dim pathcr As New Drawing2D.GraphicsPath
                            pathcr.AddRectangle(rect)
                            Dim m1 As New Matrix
                            m1.Rotate(mArray(i, 2), MatrixOrder.Prepend)
                            pathcr.Transform(m1) 'the rotated path
                            Dim m2 As New Matrix
                            m2.Translate(extleft, exttop)
                            pathcr.Transform(m2)
                            mRegions(i) = New Region(pathcr)

                        End If
                        e.Graphics.ResetTransform()

                    ElseIf mOptions(i) = "image" Or mOptions(i) = "barcode" Or mOptions(i) = "curved text" Then
                        ' Image, barcode and curved-text items draw mImage(i) at the path's
                        ' top-left and keep its aspect ratio. A portrait or square picture fills
                        ' rr1's width, and a landscape one fills its height; a 200 × 400 image in
                        ' bounds 100 wide is drawn 100 × 200. The region is the path itself, not
                        ' the drawn size.
                        Dim rr1 As RectangleF = mPaths(i).GetBounds()
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        If mArray(i, 4) > 0 Then
                            ' A positive mArray(i, 4) becomes an alpha multiplier from 0 to 1 (128
                            ' gives about 0.5). It sits in the fourth diagonal entry of the
                            ' ColorMatrix, so it scales every pixel's alpha and leaves RGB
                            ' untouched.
                            Dim alpha As Single = mArray(i, 4) / 255
                            Dim cm As New ColorMatrix(New Single()() _
                                                       {New Single() {1, 0, 0, 0, 0}, _
                                                         New Single() {0, 1, 0, 0, 0}, _
                                                         New Single() {0, 0, 1, 0, 0}, _
                                                         New Single() {0, 0, 0, alpha, 0}, _
                                                         New Single() {0, 0, 0, 0, 1}})
                            Dim attr As New ImageAttributes()
                            attr.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
                            If mImage(i).Height >= mImage(i).Width Then
                                e.Graphics.DrawImage(mImage(i), New Rectangle(rr1.X, rr1.Y, rr1.Width, rr1.Width / mImage(i).Width * mImage(i).Height), 0, 0, mImage(i).Width, mImage(i).Height, GraphicsUnit.Pixel, attr)
                            Else
                                e.Graphics.DrawImage(mImage(i), New Rectangle(rr1.X, rr1.Y, rr1.Height / mImage(i).Height * mImage(i).Width, rr1.Height), 0, 0, mImage(i).Width, mImage(i).Height, GraphicsUnit.Pixel, attr)
                            End If
                        Else
                            If mOptions(i) = "curved text" Then
                                If mImage(i).Height >= mImage(i).Width Then
                                    e.Graphics.DrawImage(mImage(i), rr1.X, rr1.Y, rr1.Width, rr1.Width / mImage(i).Width * mImage(i).Height)
                                Else
                                    e.Graphics.DrawImage(mImage(i), rr1.X, rr1.Y, rr1.Height / mImage(i).Height * mImage(i).Width, rr1.Height)
                                End If
                            Else
                                If mImage(i).Height >= mImage(i).Width Then
                                    e.Graphics.DrawImage(mImage(i), rr1.X, rr1.Y, rr1.Width, rr1.Width / mImage(i).Width * mImage(i).Height)
                                Else
                                    e.Graphics.DrawImage(mImage(i), rr1.X, rr1.Y, rr1.Height / mImage(i).Height * mImage(i).Width, rr1.Height)
                                End If
                            End If

                        End If
                        mRegions(i) = New Region(mPaths(i))
                        e.Graphics.ResetTransform()
                    End If
                End If
                ' The hint is drawn only when showredmessage is set, the current item is the last
                ' one, and its mArray(i, 2) is 0. The flag is cleared the first time this check
                ' runs, at item 1, so with mCount above 1 the hint is never drawn and not retried.
                Try
                    If showredmessage = True Then
                        If i = mCount Then
                            If mArray(i, 2) = 0 Then
                                Dim message As String = "You can edit the inserts. Click on the object to" & vbCrLf & _
                    " activate. Options are: color, font, transparency, " & vbCrLf & _
                    "rotation, size, etc. You can drag the objects."
                                Dim redf As New StringFormat
                                redf.Alignment = StringAlignment.Center
                                ' The hint box is in display pixels, because every branch has
                                ' reset the transform to the identity by this point.
                                Dim rectred As New Rectangle(100, 16, 300, 80)
                                Dim col As Color = Color.FromArgb(128, Color.Red)
                                e.Graphics.FillRectangle(New SolidBrush(col), rectred)
                                e.Graphics.DrawString(message, New System.Drawing.Font("Arial", 10, FontStyle.Bold), Brushes.White, rectred.X + rectred.Width / 2, rectred.Y + 15, redf)
                            End If
                        End If
                        showredmessage = False
                    End If
                Catch ex As Exception
                End Try
                e.Graphics.ResetTransform()
            Next

            Try
                ' A red frame marks currentitem after a new insertion, while frmresize is visible,
                ' or once when activeframe is set. The region bounds are in full-image pixels, so
                ' they are divided by the ratios and padded by 4 pixels; bounds at x 400 with
                ' ratiox 4 give a frame starting at x 96.
                If newinsert > 0 Or frmresize.Visible Or activeframe Then
                    Dim boundingRect1 As RectangleF = mRegions(currentitem).GetBounds(e.Graphics)
                    Dim rectred As New Rectangle(boundingRect1.X / ratiox - 4, boundingRect1.Y / ratioy - 4, boundingRect1.Width / ratiox + 8, boundingRect1.Height / ratioy + 8)
                    e.Graphics.DrawRectangle(Pens.Red, rectred)
                    activeframe = False
                End If
            Catch ex As Exception
                ' Any failure while drawing the frame also clears activeframe, so the frame comes
                ' back only when the flag is set again.
                activeframe = False
            End Try
            ' newinsert lasts for a single paint, so the frame for a new insertion is drawn once
            ' unless frmresize is visible or activeframe is set again.
            newinsert = 0
        Catch ex As Exception
            ' Any exception from an item, such as the Bitmap constructor noted above, ends the
            ' loop. The remaining items are not drawn and keep their previous regions, and the
            ' error path still clears newinsert.
            newinsert = 0
            Beep()
            ToolStripStatusLabelError.Text = "E130"
        End Try
    End Sub

End Class
