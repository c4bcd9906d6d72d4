' Builds the markup form's options: it renders text as a barcode bitmap, loads the tool cursors,
' handles the option colour pickers and the options panel's help banner, and grows the markup
' arrays by one slot. It also makes a 24bpp working copy of the current page image, tests whether
' a CCITT4-compressed TIFF can be saved, and derives a short code from the disk value. code39 and
' create_temp dispose and replace shared bitmap and Graphics fields (insertimage/gii, temp/gt).
' Other code reads these fields, so they must be rebuilt before use.
Imports System.Drawing.Imaging
Imports BitMiracle.LibTiff.NET

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renders txt as bars into the shared insertimage field and returns True on success. Blank
    ''' text exits with the default False. Any exception, including a character whose Asc code is
    ''' beyond the table's 448 bound, beeps, sets E135 and returns False.
    ''' </summary>
    Public Function code39(ByVal txt As String) As Boolean

        Try


            If txt.Trim = "" Then Exit Function

            lastbarcodetext = txt

            Dim h As Integer = 120 'height

            ' Every dimension is scaled from h. With h = 120, narrow is 6 px, wide is 14 px (14.4
            ' rounded), the gap between characters is 10, padding is 48 and the top margin is 12.
            Dim cellHeight As Integer = h / 20

            Dim resolYEachDot As Integer = img.HorizontalResolution

            Dim ShowTextAtBottom As Boolean = True

            ' Each supported character maps to a 9-bit integer. The drawing loop below reads it
            ' from the highest bit down, one bit per bar or space.
            Dim asciiCodeArr(448) As Integer

            asciiCodeArr(Asc("Q")) = 7
            asciiCodeArr(Asc("G")) = 13
            asciiCodeArr(Asc("N")) = 19
            asciiCodeArr(Asc("T")) = 22
            asciiCodeArr(Asc("D")) = 25
            asciiCodeArr(Asc("J")) = 28

            asciiCodeArr(Asc("7")) = 37
            asciiCodeArr(Asc("%")) = 42
            asciiCodeArr(Asc("4")) = 49
            asciiCodeArr(Asc("0")) = 52

            asciiCodeArr(Asc("L")) = 67
            asciiCodeArr(Asc("S")) = 70
            asciiCodeArr(Asc("B")) = 73
            asciiCodeArr(Asc("I")) = 76
            asciiCodeArr(Asc("P")) = 82
            asciiCodeArr(Asc("F")) = 88

            asciiCodeArr(Asc("2")) = 97
            asciiCodeArr(Asc("9")) = 100
            asciiCodeArr(Asc("6")) = 112
            asciiCodeArr(Asc("-")) = 133
            asciiCodeArr(Asc("+")) = 138
            asciiCodeArr(Asc("X")) = 145

            asciiCodeArr(Asc("*")) = 148
            asciiCodeArr(Asc("/")) = 162
            asciiCodeArr(Asc("$")) = 168
            asciiCodeArr(Asc("V")) = 193
            asciiCodeArr(Asc(" ")) = 196
            asciiCodeArr(Asc("Z")) = 208

            asciiCodeArr(Asc("K")) = 259
            asciiCodeArr(Asc("R")) = 262
            asciiCodeArr(Asc("A")) = 265
            asciiCodeArr(Asc("H")) = 268
            asciiCodeArr(Asc("O")) = 274
            asciiCodeArr(Asc("E")) = 280

            asciiCodeArr(Asc("1")) = 289
            asciiCodeArr(Asc("8")) = 292
            asciiCodeArr(Asc("5")) = 304

            asciiCodeArr(Asc("M")) = 322
            asciiCodeArr(Asc("C")) = 328
            asciiCodeArr(Asc("3")) = 352

            asciiCodeArr(Asc("U")) = 385
            asciiCodeArr(Asc(".")) = 388
            asciiCodeArr(Asc("Y")) = 400

            asciiCodeArr(Asc("W")) = 448

            txt = txt.ToUpper
            ' The caption under the bars uses the text without the surrounding asterisks.
            Dim txtNoAsterisk As String = txt

            txt = "*" & txt & "*"

            Dim narrowLineWeight As Integer = cellHeight
            Dim twides As Integer = cellHeight * 2 * 1.2
            Dim cellFill As Integer = h
            Dim FontStrap1 As New Font("Arial", twides, FontStyle.Bold)

            Dim txtHt As Integer = (twides + narrowLineWeight) / 2

            Dim padding As Integer = (cellHeight) * 8

            Dim xpos As Integer = padding
            Dim ypos As Integer = cellFill / 10
            Dim FillBrush1 As New SolidBrush(Color.Black)

            Dim tdrawSpace1 As Rectangle = New Rectangle(xpos, ypos, twides, cellFill)

            Dim sdrawSpace1 As Rectangle = New Rectangle(xpos, ypos, narrowLineWeight, cellFill)

            Dim txtHtPix As Integer = 0
            ' The caption band is 1.25 wide-widths tall; 17.5 rounds to 18 px when the wide width
            ' is 14.
            If ShowTextAtBottom = True Then txtHtPix = twides * 1.25

            ' Each character takes 3 wide and 6 narrow elements plus one gap; the final gap is
            ' dropped. For "*A*" with the numbers above: 3 × (42 + 36 + 10) + 96 − 10 = 350 px
            ' wide, and 120 + 12 + 12 + 18 = 162 px high.
            Dim totalCharWidth As Integer = (txt.Length * ((3 * twides) + (6 * narrowLineWeight) + txtHt)) + (2 * padding) - txtHt

            Dim totalCharHeight As Integer = cellFill + ypos + ypos + txtHtPix

            ' The previous barcode bitmap and its Graphics are released before being replaced.
            If insertimage IsNot Nothing Then insertimage.Dispose()
            If gii IsNot Nothing Then gii.Dispose()

            insertimage = New Bitmap(totalCharWidth, totalCharHeight, PixelFormat.Format24bppRgb)
            gii = Graphics.FromImage(insertimage)
            gii.Clear(Color.White)

            Dim allcharval As Integer = 0

            For kI As Integer = 0 To txt.Length - 1

                Dim sChar As String = txt.Substring(kI, 1)
                Dim valAscCode As Integer

                valAscCode = Asc(sChar)

                allcharval = asciiCodeArr(valAscCode)


                ' The mask starts at 256 and halves each pass, so the nine passes test bits 8 down
                ' to 0. A set bit gives a wide element, a clear bit a narrow one.
                Dim bitValue As Integer = 256
                For gI As Integer = 0 To 8
                    If allcharval >= bitValue Then
                        allcharval -= bitValue
                        ' Even passes are bars and are filled; odd passes are spaces and only
                        ' advance xpos.
                        If gI Mod 2 = 0 Then
                            tdrawSpace1.X = xpos
                            gii.FillRectangle(FillBrush1, tdrawSpace1)
                        End If
                        xpos = xpos + twides
                    Else
                        If gI Mod 2 = 0 Then
                            sdrawSpace1.X = xpos
                            gii.FillRectangle(FillBrush1, sdrawSpace1)
                        End If
                        xpos = xpos + narrowLineWeight
                    End If
                    bitValue /= 2
                Next

                ' Inter-character gap.
                xpos = xpos + txtHt


            Next

            If ShowTextAtBottom = True Then
                Dim formatCenter As New StringFormat
                formatCenter.Alignment = StringAlignment.Center
                gii.DrawString(txtNoAsterisk, FontStrap1, FillBrush1, insertimage.Width / 2, insertimage.Height - txtHtPix - ypos, formatCenter)
                formatCenter.Dispose()
            End If
            FontStrap1.Dispose()
            FillBrush1.Dispose()

            ' The pixel size is unchanged; only the stored DPI is set.
            insertimage.SetResolution(300, 300)

            Return True

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E135"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Turns image list entries 0, 1, 2, 4 and 6 into the tool cursors, with white made transparent
    ''' first. The temporary bitmaps are disposed only after every conversion. Any failure beeps and
    ''' sets E136.
    ''' </summary>
    Public Sub createcursors()


        Try

            Dim tempcursor As New Bitmap(ImageListCursors.Images(0))
            tempcursor.MakeTransparent(Color.White)
            cursor_pick = bitmapcursor(tempcursor)

            Dim tempcursor2 As New Bitmap(ImageListCursors.Images(1))
            tempcursor2.MakeTransparent(Color.White)
            cursor_flood = bitmapcursor(tempcursor2)

            Dim tempcursor3 As New Bitmap(ImageListCursors.Images(2))
            tempcursor3.MakeTransparent(Color.White)
            cursor_pencil = bitmapcursor(tempcursor3)

            Dim tempcursor4 As New Bitmap(ImageListCursors.Images(4))
            tempcursor4.MakeTransparent(Color.White)
            cursor_path = bitmapcursor(tempcursor4)

            Dim tempcursor5 As New Bitmap(ImageListCursors.Images(6))
            tempcursor5.MakeTransparent(Color.White)
            cursor_eraser = bitmapcursor(tempcursor5)

            Application.DoEvents()


            tempcursor.Dispose()
            tempcursor2.Dispose()
            tempcursor3.Dispose()
            tempcursor4.Dispose()
            tempcursor5.Dispose()

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E136"
        End Try

    End Sub

    Private Sub PanelOptionsColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            ' Stores the chosen colour only as the swatch's background.
            If frmMain.ColorDialog1.ShowDialog() = DialogResult.OK Then
                frmMarkup.LabelOptionsColor.BackColor = frmMain.ColorDialog1.Color
            End If


        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E137"
        End Try

    End Sub

    Private Sub RadioButtonOptions12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The cursor and help text are only reset while in markup mode; the new message is what
        ' PanelOptions_Paint draws.
        If operationtype = "markup" Then
            PictureBox2.Cursor = Cursors.Default
            helpmessage = vbCrLf & "Select an option."
            frmMarkup.Label1.Text = helpmessage
        End If

    End Sub

    ''' <summary>
    ''' Adds one markup entry and blanks its option text, label text and every column of its mArray
    ''' row. The document is flagged unsaved. There is no Try here, so an index past the arrays'
    ''' bounds raises to the caller.
    ''' </summary>
    Public Sub mCount_increase()

        mCount += 1
        filesaved = False
        mOptions(mCount) = ""
        mText(mCount) = ""

        For t As Integer = 0 To mArray.GetUpperBound(1)
            mArray(mCount, t) = 0
        Next

    End Sub

    Private Sub LabelOptionsColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            If frmMain.ColorDialog1.ShowDialog() = DialogResult.OK Then

                frmMarkup.LabelOptionsColor.BackColor = ColorDialog1.Color

                ' The checked option decides which stored colour changes: option 1 redaction, 2
                ' highlight, 6 text, any other the line colour.
                If frmMarkup.RadioButtonOptions1.Checked = True Then
                    ColorRedact = ColorDialog1.Color
                ElseIf frmMarkup.RadioButtonOptions2.Checked = True Then
                    ColorHighlight = ColorDialog1.Color
                ElseIf frmMarkup.RadioButtonOptions6.Checked = True Then
                    ColorText = ColorDialog1.Color
                Else
                    Colorlines = ColorDialog1.Color
                End If

                ' Keeps the swatch's label readable: black text on light colours (brightness at
                ' least 0.5), white on dark.
                If frmMarkup.LabelOptionsColor.BackColor.GetBrightness >= 0.5 Then
                    frmMarkup.LabelOptionsColor.ForeColor = Color.Black
                Else
                    frmMarkup.LabelOptionsColor.ForeColor = Color.White
                End If

            End If


        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E138"
        End Try

    End Sub



    ''' <summary>
    ''' Makes temp a 24bpp copy of img with the same pixel size and DPI, with gt left open on it.
    ''' E139 is set on failure.
    ''' </summary>
    Public Sub create_temp()
        Try

            ' An unsized pages_data reports an upper bound of −1. It is sized on first use to rows
            ' 0..nrpages and columns 0..3.
            If pages_data.GetUpperBound(0) = -1 Then
                ReDim pages_data(nrpages, 3)
            End If


            If temp IsNot Nothing Then
                ' Errors while releasing the old copy are ignored so a new copy is still made.
                Try
                    temp.Dispose()
                    gt.Dispose()
                Catch ex As Exception
                End Try
            End If

            Dim resx As Integer = CInt(img.HorizontalResolution)
            Dim resy As Integer = CInt(img.VerticalResolution)

            temp = New Bitmap(img.Width, img.Height, PixelFormat.Format24bppRgb)
            gt = Graphics.FromImage(temp)

            Dim d As New Rectangle(0, 0, img.Width, img.Height)

            ' Identical source and destination rectangles in pixels copy one to one with no
            ' scaling. The DPI is copied afterwards because a new Bitmap does not take it from
            ' img.
            gt.DrawImage(img, d, d, GraphicsUnit.Pixel)

            temp.SetResolution(resx, resy)

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E139"
        End Try

    End Sub

    ''' <summary>
    ''' Sets syscompatible to whether a 20×20 image can be saved as TIFF with CCITT4 compression to
    ''' the application data folder. Any exception, including having no TIFF encoder, leaves it
    ''' False. eps and codecinfo stay in fields after the call.
    ''' </summary>
    Public Sub checksyscompatibility()

        Try

            eps = New EncoderParameters(1)
            eps.Param(0) = New EncoderParameter(Encoder.Compression, EncoderValue.CompressionCCITT4)
            Dim j As Integer
            Dim imageCodecs() As ImageCodecInfo = ImageCodecInfo.GetImageEncoders()

            For j = 0 To imageCodecs.Length - 1
                codec_info = imageCodecs(j)
                ' If more than one encoder reports image/tiff, the last one found is kept.
                If codec_info.MimeType = "image/tiff" Then

                    codecinfo = codec_info
                End If
            Next


            Dim compatibilitytest As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\compatibilitytest.tif"
            Dim bmp As New Bitmap(20, 20, PixelFormat.Format24bppRgb)
            eps.Param(0) = New EncoderParameter(Encoder.Compression, EncoderValue.CompressionCCITT4)
            bmp.Save(compatibilitytest, codecinfo, eps)

            syscompatible = True
            Exit Sub

        Catch ex As Exception

            syscompatible = False

        End Try

    End Sub

    ''' <summary>
    ''' Builds a four-digit string from the disk value and a random multiplier, then rebuilds it
    ''' from its own first digit. For the same disk value, hash equals sn.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim hash As String
        Dim sn As String

        Dim random1 As New Random(DateTime.Now.Ticks Mod Int32.MaxValue)
        ' The upper bound of Next is exclusive, so the multiplier is 2 to 8.
        Dim numberrandom1 As Integer = random1.Next(2, 9)

        Dim l As Long = getDiskInfo()

        l = Math.Abs(l)

        ' Small values are replaced by 333 so that three leading digits always exist.
        If l < 1000 Then l = 333

        ' Keeps the first three digits by converting the substring back to a number. Example:
        ' 123456 gives 123, plus 179 is 302, times 5 is 1510, so sn is "5" followed by "151",
        ' giving "5151".
        l = l.ToString.Substring(0, 3)

        l = l + 179

        l = l * numberrandom1

        sn = CStr(numberrandom1) & l.ToString.Substring(0, 3)


        ' The first digit of sn is the multiplier, so repeating the steps reproduces the same
        ' digits.
        Dim snpos1 As Integer = CInt(sn.Substring(0, 1))

        Dim l2 As Long = getDiskInfo()

        l2 = Math.Abs(l2)

        If l2 < 1000 Then l2 = 333

        l2 = l2.ToString.Substring(0, 3)

        l2 = l2 + 179

        l2 = l2 * snpos1

        hash = CStr(snpos1) & l2.ToString.Substring(0, 3)


    End Sub

    ''' <summary>
    ''' Draws the help banner near the bottom of the options panel: 46 px high and starting 56 px
    ''' above the bottom edge. It is green while option 12 is checked and red otherwise, with
    ''' helpmessage centred in white. E140 is set on failure.
    ''' </summary>
    Private Sub PanelOptions_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        Try
            Dim FontVersion As New Font("Arial", 9)

            Dim SFCenter As New StringFormat
            SFCenter.Alignment = StringAlignment.Center
            Dim startx As Integer = 2
            Dim starty As Integer = frmMarkup.PanelOptions.Height - 56

            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            Dim Rectanglecolor As Color

            If frmMarkup.RadioButtonOptions12.Checked Then
                Rectanglecolor = Color.FromArgb(29, 150, 65)
            Else
                Rectanglecolor = Color.FromArgb(255, 0, 0)
            End If

            Dim RectangleBrush As New SolidBrush(Rectanglecolor)
            e.Graphics.FillRectangle(RectangleBrush, New Rectangle(startx, starty, frmMarkup.PanelOptions.Width - 7, 46))
            e.Graphics.DrawString(helpmessage, FontVersion, Brushes.White, startx + ((frmMarkup.PanelOptions.Width - 7) / 2), starty + 2, SFCenter)
            RectangleBrush.Dispose()
            FontVersion.Dispose()
            SFCenter.Dispose()

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E140"
        End Try

    End Sub


End Class
