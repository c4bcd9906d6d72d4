'Text, curved text, image, barcode and stamp items
Partial Public Class Form1

    ''' <summary>
    ''' Kind of the item the next insertimageat click makes from insertimage: "image" or "barcode".
    ''' </summary>
    Private insertoption As String = "image"

    ''' <summary>
    ''' Draws the Code 39 barcode of frmBarcode's text into insertimage; the next click places it.
    ''' </summary>
    Public Sub insert_barcode()
        Try
            If Not code39(frmBarcode.TextBox1.Text) Then
                Beep()
                Exit Sub
            End If
            textrecall2 = frmBarcode.TextBox1.Text
            insertoption = "barcode"
            frmMarkup.Label1.Text = vbCrLf & "Click on the insert point."
        Catch ex As Exception
            Beep() : ToolStripStatusLabelError.Text = "E700"
        End Try
    End Sub

    ''' <summary>
    ''' Renders frmBarcode's text into insertimage as a framed red stamp, or as a grey watermark
    ''' ("watermark" solid, "watermarkoutline" outlined) as wide as 60 % of the page (90 % when
    ''' WMSize), bold (bold italic when WMStyle), half (a quarter when WMOpacity) opaque; white is
    ''' transparent. The next click places it as an image item.
    ''' </summary>
    Public Sub createstamp(ByVal kind As String)
        Try
            Dim txt As String = frmBarcode.TextBox1.Text.Trim
            If txt = "" Then Exit Sub
            textrecall2 = frmBarcode.TextBox1.Text
            Dim res As Single = img.HorizontalResolution
            Dim path As New GraphicsPath
            Dim fam As New FontFamily("Arial")
            If kind = "stamp" Then
                ' Letters a third of an inch high, framed twice
                path.AddString(txt, fam, FontStyle.Bold, res / 3, New Point(0, 0), StringFormat.GenericDefault)
            Else
                path.AddString(txt, fam, If(WMStyle, FontStyle.Bold Or FontStyle.Italic, FontStyle.Bold), res, New Point(0, 0), StringFormat.GenericDefault)
                Dim k As Single = img.Width * If(WMSize, 0.9, 0.6) / path.GetBounds.Width
                Dim m As New Matrix
                m.Scale(k, k)
                path.Transform(m)
            End If
            Dim b As RectangleF = path.GetBounds
            Dim pad As Integer = CInt(res / 10)
            If insertimage IsNot Nothing Then insertimage.Dispose()
            If gii IsNot Nothing Then gii.Dispose()
            insertimage = New Bitmap(CInt(b.Width) + 4 * pad, CInt(b.Height) + 4 * pad)
            gii = Graphics.FromImage(insertimage)
            gii.Clear(Color.White)
            gii.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            gii.TranslateTransform(2 * pad - b.X, 2 * pad - b.Y)
            If kind = "stamp" Then
                gii.FillPath(Brushes.Red, path)
                gii.ResetTransform()
                Dim pn As New Pen(Color.Red, pad / 3)
                gii.DrawRectangle(pn, pad \ 3, pad \ 3, insertimage.Width - pad, insertimage.Height - pad)
                gii.DrawRectangle(pn, pad, pad, insertimage.Width - 2 * pad, insertimage.Height - 2 * pad)
            ElseIf kind = "watermark" Then
                gii.FillPath(Brushes.Gray, path)
            Else
                gii.DrawPath(New Pen(Color.Gray, res / 50), path)
            End If
            insertimage.SetResolution(res, res)
            insertoption = kind
            frmMarkup.Label1.Text = vbCrLf & "Click on the insert point."
        Catch ex As Exception
            Beep() : ToolStripStatusLabelError.Text = "E701"
        End Try
    End Sub

    ''' <summary>
    ''' Called by FormMarkup when tool 6 (text), 8 (image), 9 (barcode/stamp) or 10 (curved text)
    ''' gets checked: opens the tool's window or readies the mouse step (10 needs nothing).
    ''' </summary>
    Public Sub starttool(ByVal tool As Integer)
        Try
            Select Case tool
                Case 6
                    If frmtextinput IsNot Nothing AndAlso frmtextinput.Visible Then
                        frmtextinput.BringToFront()
                    Else
                        frmtextinput = New FormTextInput
                        frmtextinput.Location = besidemarkup(frmtextinput)
                        frmtextinput.TopMost = True
                        frmtextinput.Show()
                    End If
                Case 8
                    ' A click pastes the clipboard image, a dragged rectangle copies that part of the page
                    insertoption = "image"
                    If insertimage IsNot Nothing Then insertimage.Dispose()
                    insertimage = Nothing
                    Try
                        If Clipboard.ContainsImage() Then insertimage = New Bitmap(Clipboard.GetImage())
                    Catch ex As Exception
                    End Try
                Case 9
                    If insertimage IsNot Nothing Then insertimage.Dispose()
                    insertimage = Nothing
                    frmBarcode.Location = besidemarkup(frmBarcode)
                    frmBarcode.TopMost = True
                    frmBarcode.Show()
            End Select
        Catch ex As Exception
            Beep() : ToolStripStatusLabelError.Text = "E702"
        End Try
    End Sub

    ''' <summary>
    ''' Makes a "text" item of frmtextinput's text at p1, along the line p1-p2 (a click: p1 = p2,
    ''' level). Image pixels.
    ''' </summary>
    Public Sub inserttext(ByVal p1 As Point, ByVal p2 As Point)
        Try
            Dim txt As String = frmtextinput.TextBox1.Text
            If txt.Trim = "" Then
                Beep()
                frmtextinput.TextBox1.Focus()
                Exit Sub
            End If
            Dim angle As Integer = 0
            If p1 <> p2 Then angle = (CInt(Math.Atan2(p2.Y - p1.Y, p2.X - p1.X) * 180 / Math.PI) + 360) Mod 360
            Dim f As Font = frmtextinput.TextBox1.Font
            ' Box and font scaled by the page resolution as FormTextInput does
            Dim ratio As Single = img.HorizontalResolution / 100
            Dim sz As SizeF
            Using g As Graphics = PictureBox2.CreateGraphics
                sz = g.MeasureString(txt, f)
            End Using
            Dim r As New Rectangle(p1.X, p1.Y, CInt(sz.Width * ratio), CInt(sz.Height * ratio))
            If angle Mod 90 <> 0 Then
                ' Paint puts the rotated box's bounds at the item's corner: shift it so the text
                ' starts at p1
                Dim gp As New GraphicsPath
                gp.AddRectangle(New Rectangle(0, 0, r.Width, r.Height))
                Dim m As New Matrix
                m.Rotate(angle)
                gp.Transform(m)
                r.Offset(CInt(gp.GetBounds.X), CInt(gp.GetBounds.Y))
            End If
            openslot("text", r)
            mText(mCount) = txt
            mFonts(mCount) = New Font(f.Name, f.Size * ratio, f.Style)
            mColors(mCount) = ColorText
            mArray(mCount, 2) = angle
            If frmtextinput.RadioButtonAlignmentCenter.Checked Then
                mArray(mCount, 16) = 1
            ElseIf frmtextinput.RadioButtonAlignmentRight.Checked Then
                mArray(mCount, 16) = 2
            End If
            textrecall1 = txt
            frmtextinput.Close()
            finishitem()
        Catch ex As Exception
            Beep() : ToolStripStatusLabelError.Text = "E703"
        End Try
    End Sub

    ''' <summary>
    ''' The chord line p1-p2 is drawn: opens FormCurbedText with the chord's angle; its OK makes the
    ''' item (completecurvedtext) at the chord's top-left corner.
    ''' </summary>
    Public Sub insertcurvedtext(ByVal p1 As Point, ByVal p2 As Point)
        Try
            Dim angle As Integer = CInt(Math.Atan2(p2.Y - p1.Y, p2.X - p1.X) * 180 / Math.PI)
            ' A placeholder slot, made valid by completecurvedtext; column 9 is the rotation
            openslot("curved text", New Rectangle(Math.Min(p1.X, p2.X), Math.Min(p1.Y, p2.Y), 1, 1))
            mArray(mCount, 9) = angle
            currentitem = mCount
            frmcurb = New FormCurbedText
            frmcurb.Textbox1.Text = textrecall3
            'the colour that the Markup window's swatch shows and picks (Colorlines) for this tool
            frmcurb.Textbox1.ForeColor = Colorlines
            frmcurb.TextBoxLocation.Text = Format(angle, "0.00")
            frmcurb.ButtonTextOK.Visible = True
            frmcurb.ButtonTextOK.BringToFront()
            frmcurb.Location = besidemarkup(frmcurb)
            frmcurb.Show()
        Catch ex As Exception
            Beep() : ToolStripStatusLabelError.Text = "E704"
        End Try
    End Sub

    ''' <summary>
    ''' Copy + Move: the rectangle r of the page becomes an image item lying on the same place.
    ''' </summary>
    Public Sub insertimageitem(ByVal r As Rectangle)
        Try
            r.Intersect(New Rectangle(0, 0, img.Width, img.Height))
            If r.Width < 2 Or r.Height < 2 Then Exit Sub
            If insertimage IsNot Nothing Then insertimage.Dispose()
            ' 32 bpp, so that FormResize's white-transparent toggle (MakeTransparent) works on Mono too
            insertimage = New Bitmap(r.Width, r.Height)
            Using g As Graphics = Graphics.FromImage(insertimage)
                g.DrawImage(img, New Rectangle(0, 0, r.Width, r.Height), r, GraphicsUnit.Pixel)
            End Using
            insertimage.SetResolution(img.HorizontalResolution, img.VerticalResolution)
            insertoption = "image"
            insertimageat(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
        Catch ex As Exception
            Beep() : ToolStripStatusLabelError.Text = "E705"
        End Try
    End Sub

    ''' <summary>
    ''' Places insertimage (pasted, copied, barcode or stamp) as an item centred on p, sized for
    ''' the page resolution.
    ''' </summary>
    Public Sub insertimageat(ByVal p As Point)
        Try
            If insertimage Is Nothing Then
                Beep()
                Exit Sub
            End If
            Dim w As Integer = CInt(insertimage.Width / insertimage.HorizontalResolution * img.HorizontalResolution)
            Dim h As Integer = CInt(insertimage.Height / insertimage.VerticalResolution * img.VerticalResolution)
            openslot(If(insertoption = "barcode", "barcode", "image"), New Rectangle(p.X - w \ 2, p.Y - h \ 2, w, h))
            mImage(mCount) = insertimage.Clone()
            mText(mCount) = If(insertoption = "image", "", textrecall2)
            mColors(mCount) = If(insertoption = "barcode" Or img.PixelFormat = PixelFormat.Format1bppIndexed, Color.Black, Color.Gray)
            If insertoption.StartsWith("stamp") Or insertoption.StartsWith("watermark") Then
                ' White transparent, as FormResize's toggle leaves it
                mImagebackup(mCount) = mImage(mCount).Clone()
                mImage(mCount).MakeTransparent(Color.White)
                mArray(mCount, 8) = 1
                mColors(mCount) = If(insertoption = "stamp", Color.Red, Color.Gray)
                If insertoption <> "stamp" Then mArray(mCount, 4) = If(WMOpacity, 64, 128)
            End If
            frmBarcode.Hide()
            finishitem()
        Catch ex As Exception
            Beep() : ToolStripStatusLabelError.Text = "E706"
        End Try
    End Sub

    ''' <summary>
    ''' Where a tool's window opens: right of the markup window, or left of it when the screen ends.
    ''' </summary>
    Private Function besidemarkup(ByVal f As Form) As Point
        Dim x As Integer = frmMarkup.Left + frmMarkup.Width + 16
        If x + f.Width > screenwidth Then x = frmMarkup.Left - f.Width - 16
        Return New Point(x, frmMarkup.Top + 100)
    End Function

    ''' <summary>
    ''' Opens slot mCount + 1 for a new item of this kind with the rectangle r as its path.
    ''' </summary>
    Private Sub openslot(ByVal kind As String, ByVal r As Rectangle)
        mCount_increase()
        mOptions(mCount) = kind
        mPaths(mCount) = New GraphicsPath
        mPaths(mCount).AddRectangle(r)
        mImage(mCount) = Nothing
        mImagebackup(mCount) = Nothing
        mvalidate(mCount) = False
    End Sub

    ''' <summary>
    ''' Makes the new item at mCount valid and current, ends the redo chain and resets the tool.
    ''' </summary>
    Friend Sub finishitem()
        mvalidate(mCount) = True
        currentitem = mCount
        newinsert = mCount
        backup_max = backup_current
        ButtonMenuUndo.Enabled = True
        ButtonMenuRedo.Enabled = False
        frmMarkup.RadioButtonOptions12.Checked = True
        PictureBox2.Cursor = Cursors.Default
        PictureBox2.Refresh()
    End Sub

End Class
