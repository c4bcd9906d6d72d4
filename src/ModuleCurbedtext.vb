''' <summary>
''' Draws the text of frmcurb's text box along a circular arc and stores the picture as an item in
''' the shared item arrays. completecurvedtext checks the text, calls create_curbedtext, then clones
''' the public bitmap bmpcurbedtext into mImage(mCount) and disposes it. create_curbedtext draws the
''' letters one by one on a placeholder-coloured canvas while turning the drawing transform, crops
''' to the sampled text bounds, and passes the crop to rotate_curbedtext when a turn is needed. Both
''' functions leave their result in bmpcurbedtext, return False on any exception, and rely on the
''' placeholder colour ARGB(255,128,128,127) being made transparent at the end.
''' </summary>
Module ModuleCurbedtext

    ''' <summary>
    ''' Working bitmap written by both functions below; rotate_curbedtext disposes it before
    ''' replacing it, and completecurvedtext disposes it after cloning.
    ''' </summary>
    Public bmpcurbedtext As Bitmap = Nothing

    ''' <summary>
    ''' Returns True only after bmpcurbedtext holds the finished, transparent-backed image; any
    ''' exception, including one from an impossible crop size, gives False.
    ''' </summary>
    Public Function create_curbedtext() As Boolean
        Try
            Dim diameter As Single

            ' Val yields 0 for text that does not start with a number, which the check below turns
            ' into the 3-inch default.
            diameter = CSng(Val(frmcurb.TextBoxDiameter.Text))
            diameter /= cm  'convert cm to inches

            ''get curvature flag
            Dim curvedcounterclock As Boolean = frmcurb.CheckBoxCounterclock.Checked

            Dim forclr As System.Drawing.Color = frmcurb.Textbox1.ForeColor
            ' The bound scans compare pixels against exactly these channel values and
            ' MakeTransparent removes them at the end, so text pixels of this exact colour would
            ' count as background.
            Dim placeholderclr As Color = Color.FromArgb(255, 128, 128, 127) '128 likewise

            If diameter <= 0 Then diameter = 3

            ' A negative location wraps once by adding 360, so -30 becomes 330; a result still at
            ' or below 0 becomes 180 for counterclockwise and 0 otherwise, and 360 or more resets
            ' to 0.
            Dim theta As Single = CSng(Val(frmcurb.TextBoxLocation.Text))
            If theta < 0 Then theta = 360 + theta
            If theta <= 0 Then
                If curvedcounterclock Then
                    theta = 180
                Else
                    theta = 0
                End If
            End If
            If theta >= 360 Then theta = 0
            If theta < 0 Then theta = 0

            Dim curvetext As String
            curvetext = frmcurb.Textbox1.Text

            ' Inches times dots per inch of img gives pixels: 3 inches at 96 dpi gives 288.
            Dim r As Integer = CInt(img.HorizontalResolution)
            diameter = diameter * r

            Dim fname As String = frmcurb.Textbox1.Font.Name
            Dim fstyle As FontStyle
            ' Only a style that is exactly Bold stays bold; italic, underline or bold italic all
            ' fall back to Regular.
            If frmcurb.Textbox1.Font.Style = FontStyle.Bold Then
                fstyle = FontStyle.Bold
            Else
                fstyle = FontStyle.Regular
            End If
            Dim fsize As Single = frmcurb.Textbox1.Font.Size
            ' Point size scaled by resolution and doubled: 12 pt at 96 dpi gives 23.04.
            fsize = ((fsize * r) / 100) * CSng(2)

            Dim font As New Font(fname, fsize, fstyle)

            ' Pixel step for the bound scans and the padding around the crop; at 96 dpi CInt(4.8)
            ' gives 5.
            Dim marginpixels As Integer = CInt(5 * r / 100)

            ''create a temporary image to place text and measure bounds

            bmpcurbedtext = New Bitmap(CInt(diameter * 1.2), CInt(diameter * 1.2), Imaging.PixelFormat.Format24bppRgb)
            Dim gr1 As Graphics = Graphics.FromImage(bmpcurbedtext)

            gr1.Clear(placeholderclr)
            gr1.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim point_font As New Point(0, 0)

            ''calc font width and adjust font size -----------------------------------

            Dim sz As SizeF = gr1.MeasureString(curvetext, font)

            Dim alen As Integer = curvetext.Length
            Dim ch As String

            Dim totwidth As Single = 0

            Dim averagewidth As Single
            Dim szchar As SizeF
            szchar = gr1.MeasureString("5", font)

            averagewidth = szchar.Width

            For i = 0 To alen - 1
                ch = curvetext.Substring(i, 1)
                szchar = gr1.MeasureString(ch, font)
                totwidth += szchar.Width
            Next i

            ' Ratio of real letter widths to the width of "5" repeated; four letters measuring 60
            ' px against a 12 px "5" give 60 / 48 = 1.25, so wider text turns faster.
            Dim scalewidth As Single = totwidth / (alen * averagewidth)
            Dim anglestep As Single = 0

            Dim xfactor As Single
            If Not curvedcounterclock Then
                ' Each letter advances by its measured width divided by this factor, so a 14 px
                ' letter moves the origin 10 px.
                xfactor = CSng(1.4)
                ' Degrees of turn per average-width letter, falling as the diameter grows. With
                ' fsize 23.04, diameter 288 and scalewidth 1 this is 23.04 / (288 / 168) * 0.65,
                ' about 8.7.
                anglestep = CSng(fsize / (diameter / CSng(12 * 14)) * scalewidth * 0.65)
            Else
                xfactor = CSng(1.55)
                anglestep = CSng(fsize / (diameter / CSng(12 * 14)) * scalewidth * 0.71)
            End If

            ' letterangle below is anglestep scaled by each letter's width over this mean, so with
            ' anglestep 8.7 a letter 1.5 times the mean width turns about 13 degrees.
            Dim averagewidth_letter As Single = totwidth / alen

            ''start to draw

            Dim angle_total As Single = 0
            Dim letterangle As Single = 0

            If Not curvedcounterclock Then
                ' The origin sits at the horizontal centre of the 1.2-diameter canvas; clockwise
                ' text starts at the top edge and bends down, counterclockwise text starts near
                ' the bottom and bends up.
                gr1.TranslateTransform(CSng(diameter * 0.6), 0)
            Else
                gr1.TranslateTransform(CSng(diameter * 0.6), CSng(diameter * 1.05))
            End If

            Dim brush_font As New SolidBrush(forclr)

            ' Translate and rotate accumulate in the transform, so every letter is drawn at the
            ' end of the previous one, tilted by the sum of earlier turns.
            For i = 0 To alen - 1
                ch = curvetext.Substring(i, 1)

                szchar = gr1.MeasureString(ch, font)

                gr1.DrawString(ch, font, brush_font, point_font)
                gr1.TranslateTransform(szchar.Width / xfactor, 0.0)

                letterangle = (anglestep * szchar.Width) / averagewidth_letter

                angle_total += letterangle

                ' Stops before the arc closes a full circle; the letter that triggers this is
                ' already drawn, and the rest of the text is dropped.
                If Math.Abs(angle_total) >= 360 - letterangle Then Exit For

                If Not curvedcounterclock Then
                    gr1.RotateTransform(letterangle)
                Else
                    gr1.RotateTransform(-letterangle)
                End If

            Next

            ' The Graphics is released before GetPixel reads the canvas.
            gr1.ResetTransform()
            gr1.Dispose()
            brush_font.Dispose()
            font.Dispose()


            Dim spaceleft_x_start As Integer = 0
            Dim spaceleft_y_start As Integer = 0
            Dim spaceleft_x_end As Integer = 0
            Dim spaceleft_y_end As Integer = 0

            ' Scans columns from the right in marginpixels steps; the first column with a
            ' non-placeholder sample sets the right bound plus two margins, and setting i and k to
            ' 0 ends both loops.
            For i = bmpcurbedtext.Width - 1 To marginpixels + 1 Step -marginpixels
                For k = bmpcurbedtext.Height - 1 To marginpixels + 1 Step -marginpixels

                    Dim MyPixel As System.Drawing.Color
                    MyPixel = bmpcurbedtext.GetPixel(i, k)
                    If MyPixel.R = 128 And MyPixel.G = 128 And MyPixel.B = 127 Then
                    Else
                        spaceleft_x_start = i + marginpixels + marginpixels
                        i = 0
                        k = 0
                    End If
                Next
            Next

            ' Same scan by rows from the bottom, giving the lower bound plus two margins.
            For k = bmpcurbedtext.Height - 1 To marginpixels + 1 Step -marginpixels
                For i = bmpcurbedtext.Width - 1 To marginpixels + 1 Step -marginpixels

                    Dim MyPixel As System.Drawing.Color
                    MyPixel = bmpcurbedtext.GetPixel(i, k)
                    If MyPixel.R = 128 And MyPixel.G = 128 And MyPixel.B = 127 Then
                    Else
                        spaceleft_y_start = k + marginpixels * 2
                        i = 0
                        k = 0
                    End If
                Next
            Next


            ' Scans from the left; the bound minus two margins may be negative, which only moves
            ' the source rectangle past the canvas edge.
            For i = 0 To bmpcurbedtext.Width - marginpixels - 1 Step marginpixels
                For k = 0 To bmpcurbedtext.Height - marginpixels - 1 Step marginpixels

                    Dim MyPixel As System.Drawing.Color
                    MyPixel = bmpcurbedtext.GetPixel(i, k)
                    If MyPixel.R = 128 And MyPixel.G = 128 And MyPixel.B = 127 Then
                    Else
                        spaceleft_x_end = i - marginpixels - marginpixels
                        i = 99999
                        k = 99999
                    End If
                Next
            Next

            ' Clockwise text hangs from the top edge, so its upper bound stays 0; only
            ' counterclockwise text is scanned from the top.
            If curvedcounterclock Then

                For k = 0 To bmpcurbedtext.Height - marginpixels - 1 Step marginpixels
                    For i = 0 To bmpcurbedtext.Width - marginpixels - 1 Step marginpixels

                        Dim MyPixel As System.Drawing.Color
                        MyPixel = bmpcurbedtext.GetPixel(i, k)
                        If MyPixel.R = 128 And MyPixel.G = 128 And MyPixel.B = 127 Then
                        Else
                            spaceleft_y_end = k - marginpixels * 2
                            i = 9999
                            k = 9999
                        End If
                    Next
                Next
            End If

            ' If no sample differs from the placeholder, both bounds stay 0, the size is invalid
            ' and the Catch returns False; with columns 40 and 300 and margin 5 the width is 310 -
            ' 30 = 280.
            Dim bmclip As New Bitmap(spaceleft_x_start - spaceleft_x_end, spaceleft_y_start - spaceleft_y_end, Imaging.PixelFormat.Format24bppRgb)
            gr1 = Graphics.FromImage(bmclip)
            gr1.Clear(placeholderclr)
            Dim rectSource As Rectangle = New Rectangle(spaceleft_x_end, spaceleft_y_end, bmclip.Width, bmclip.Height)
            Dim rectDest As Rectangle = New Rectangle(0, 0, bmclip.Width, bmclip.Height)

            gr1.DrawImage(bmpcurbedtext, rectDest, rectSource, GraphicsUnit.Pixel)
            gr1.Dispose()

            If Not curvedcounterclock Then
                ' Shifts by half the drawn arc so its middle lands on the requested location: 90
                ' with a 120-degree arc gives 30, then a rotation of 330.
                theta = theta - angle_total / 2
            Else
                theta = theta + angle_total / 2
            End If

            If theta <> 0 Then
                Dim degrees As Single = 360 - theta

                ' rotate_curbedtext disposes bmclip and the current bmpcurbedtext, so neither may
                ' be used after this call.
                If Not rotate_curbedtext(degrees, bmclip) Then Return False

            Else
                bmpcurbedtext.Dispose()
                bmpcurbedtext = DirectCast(bmclip.Clone, Bitmap)
                bmclip.Dispose()
            End If

            ' Also clears the corners that rotate_curbedtext filled with the same placeholder
            ' colour.
            bmpcurbedtext.MakeTransparent(placeholderclr)

            ' Doubling the resolution halves the size completecurvedtext computes: 280 px at 192
            ' dpi over a 96 dpi img gives 140 px.
            bmpcurbedtext.SetResolution(r * 2, r * 2)

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Turns bm_in about its centre by rotation degrees into a bitmap large enough for all four
    ''' corners and stores it in bmpcurbedtext; both bm_in and the previous bmpcurbedtext are
    ''' disposed.
    ''' </summary>
    Public Function rotate_curbedtext(ByVal rotation As Single, ByVal bm_in As Bitmap) As Boolean

        Try

            bmpcurbedtext.Dispose()

            Dim width As Single = bm_in.Width
            Dim height As Single = bm_in.Height

            Dim corners As Point() =
                { _
                    New Point(0, 0), _
                    New Point(CInt(width), 0), _
                    New Point(0, CInt(height)), _
                    New Point(CInt(width), CInt(height)) _
                }

            Dim i As Long
            For i = 0 To 3
                corners(i).X = CInt(corners(i).X - width / 2)
                corners(i).Y = CInt(corners(i).Y - height / 2)
            Next i

            Dim theta As Single = CType(rotation * Math.PI / 180.0, Single)
            Dim sin_theta As Single = CType(Math.Sin(theta), Single)
            Dim cos_theta As Single = CType(Math.Cos(theta), Single)
            Dim X As Single
            Dim Y As Single
            For i = 0 To 3
                X = corners(i).X
                Y = corners(i).Y
                ' With y growing downward this turns the image counterclockwise on screen, so the
                ' caller's 360 - theta is a clockwise turn of theta.
                corners(i).X = CInt(X * cos_theta + Y * sin_theta)
                corners(i).Y = CInt(-X * sin_theta + Y * cos_theta)
            Next i

            ' Translate so X >= 0 and Y >= 0 for all corners.
            Dim xmin As Single = corners(0).X
            Dim ymin As Single = corners(0).Y
            For i = 1 To 3
                If xmin > corners(i).X Then xmin = corners(i).X
                If ymin > corners(i).Y Then ymin = corners(i).Y
            Next i
            For i = 0 To 3
                corners(i).X = CInt(corners(i).X - xmin)
                corners(i).Y = CInt(corners(i).Y - ymin)
            Next i

            ' Make the output bitmap.
            Dim wid As Integer = CInt(-xmin * 2)
            Dim hgt As Integer = CInt(-ymin * 2)
            Dim bm_out As New Bitmap(wid, hgt)

            ' Create the output image.
            Dim gr_out As Graphics = Graphics.FromImage(bm_out)
            ' Same placeholder colour as create_curbedtext, so uncovered corners become
            ' transparent there.
            gr_out.Clear(Color.FromArgb(255, 128, 128, 127))

            ' Drop the last corner lest we confuse DrawImage,
            ' which expects an array of three corners.
            ReDim Preserve corners(2)
            ' Corners 0, 1 and 2 are the upper-left, upper-right and lower-left points DrawImage
            ' maps the source onto.
            gr_out.DrawImage(bm_in, corners)
            bmpcurbedtext = DirectCast(bm_out.Clone, Bitmap)
            bm_in.Dispose()
            bm_out.Dispose()
            gr_out.Dispose()

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' locx and locy both 0 means a new item placed at pt; both positive places the item at that
    ''' location in the current slot; tr goes to column 9.
    ''' </summary>
    Public Sub completecurvedtext(ByVal locx As Integer, ByVal locy As Integer, ByVal tr As Integer, ByVal pt As Point)

        ' Trim also rejects whitespace-only text, which guarantees create_curbedtext a non-empty
        ' string.
        If frmcurb.Textbox1.Text.Trim = "" Then
            MessageBox.Show("Text cannot be blank.", "Missing text", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            frmcurb.Textbox1.Focus()
        Else
            chordlength = 0
            frmMain.PictureBox2.Cursor = Cursors.Default

            Dim result1 As Boolean = create_curbedtext()   'use the text and create curbed text on new small bitmap
            ' Exits before the slot count or arrays change, so a failed render leaves the items as
            ' they were.
            If Not result1 Then Beep() : frmMain.ToolStripStatusLabelError.Text = "E123" : Exit Sub

            If locx = 0 And locy = 0 Then frmMain.mCount_increase()

            Try

                textrecall3 = frmcurb.Textbox1.Text
                mImage(mCount) = DirectCast(bmpcurbedtext.Clone, Bitmap)
                bmpcurbedtext.Dispose()
                mOptions(mCount) = "curved text"
                mPaths(mCount) = New System.Drawing.Drawing2D.GraphicsPath
                ' Converts pixel size from the bitmap's own resolution to that of img.
                Dim targetwidth As Integer = CInt(mImage(mCount).Width / mImage(mCount).HorizontalResolution * img.HorizontalResolution)
                Dim targetheight As Integer = CInt(mImage(mCount).Height / mImage(mCount).VerticalResolution * img.VerticalResolution)

                ratiox = CSng(img.Width / frmMain.PictureBox2.Image.Width)
                ratioy = CSng(img.Height / frmMain.PictureBox2.Image.Height)

                Dim bounds1 As New Rectangle(pt.X, pt.Y, targetwidth, targetheight)
                If locx > 0 And locy > 0 Then
                    bounds1.X = locx
                    bounds1.Y = locy
                End If

                mPaths(mCount) = New System.Drawing.Drawing2D.GraphicsPath
                mPaths(mCount).AddRectangle(bounds1)

                mColors(mCount) = frmcurb.Textbox1.ForeColor
                mText(mCount) = frmcurb.Textbox1.Text
                mFonts(mCount) = frmcurb.Textbox1.Font

                ''''thickness 
                mArray(mCount, 10) = CSng(frmcurb.TextBoxDiameter.Text)
                ''''theta1
                If CDbl(frmcurb.TextBoxLocation.Text) < 0 Then
                    ' Unlike Val in create_curbedtext, CDbl and CSng throw on non-numeric text,
                    ' which lands in the Catch with E118.
                    mArray(mCount, 11) = CSng(360 + CDbl(frmcurb.TextBoxLocation.Text))
                Else : mArray(mCount, 11) = CSng(frmcurb.TextBoxLocation.Text)
                End If

                ''''''direction
                mArray(mCount, 12) = CInt(frmcurb.CheckBoxCounterclock.Checked)

                ''''rotation (column 4 is the opacity)
                mArray(mCount, 9) = tr
                ' Column 12, set just above, holds CInt of a Boolean, which is -1 when checked and
                ' 0 otherwise.
                mArray(mCount, 8) = 1 'barcodefontsize

                mvalidate(mCount) = True

                currentitem = mCount

                newinsert = mCount '' added to restore cancel btn status

                backup_max = backup_current 'current index for backup of mimage

                frmMain.ButtonMenuUndo.Enabled = True
                frmMain.ButtonMenuRedo.Enabled = False
                Application.DoEvents()

                textrecall3 = frmcurb.Textbox1.Text


                Dim placeholderclr As Color = Color.FromArgb(255, 128, 128, 127)
                mImage(currentitem).MakeTransparent(placeholderclr)
                frmcurb.Hide()

            Catch ex As Exception
                Beep() : frmMain.ToolStripStatusLabelError.Text = "E118"
                ' Reports E118 and takes back the slot of a new item (added above, or the
                ' placeholder of Form1.insertcurvedtext); an edited item keeps its slot.
                If (locx = 0 And locy = 0) Or Not mvalidate(mCount) Then mCount -= 1
                frmcurb.Hide()
            End Try
        End If
    End Sub

End Module
