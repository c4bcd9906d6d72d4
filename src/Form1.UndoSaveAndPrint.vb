'Commit, undo and redo, save, print, e-mail
Partial Public Class Form1

    ''' <summary>
    ''' The page each undo slot belongs to: backupfiles(i) holds the other state of commit i + 1
    ''' (the state before it until it is undone, the state after it once undone).
    ''' </summary>
    Dim backuppages(199) As Integer

    ''' <summary>
    ''' Commits temp as the current page's pixels: the previous img goes on the undo stack, the
    ''' page's edited copy is kept in the multipage temp folder, burnt-in markups are cleared.
    ''' </summary>
    Public Sub savetemppage()

        Try
            If temp Is Nothing Then Exit Sub

            'a full stack drops its oldest state
            If backup_current > backupfiles.GetUpperBound(0) Then
                backupfiles(0).Dispose()
                For i As Integer = 1 To backupfiles.GetUpperBound(0)
                    backupfiles(i - 1) = backupfiles(i)
                    backuppages(i - 1) = backuppages(i)
                Next
                backupfiles(backupfiles.GetUpperBound(0)) = Nothing
                backup_current -= 1
            End If
            'a commit drops the states that redo could bring back
            For i As Integer = backup_current To backupfiles.GetUpperBound(0)
                If backupfiles(i) IsNot Nothing Then backupfiles(i).Dispose()
                backupfiles(i) = Nothing
            Next

            backupfiles(backup_current) = img
            backuppages(backup_current) = currentpage
            backup_current += 1
            backup_max = backup_current
            img = CType(temp.Clone(), Bitmap)

            'savemarkup has drawn the items into temp
            mCount = 0
            For i As Integer = 0 To mvalidate.GetUpperBound(0)
                mvalidate(i) = False
            Next

            ButtonMenuUndo.Enabled = True
            ButtonMenuRedo.Enabled = False
            keeppage()

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E400"
        End Try

    End Sub

    ''' <summary>
    ''' Writes img as the edited copy of the current page (openpage loads it when paging back),
    ''' marks the file unsaved and redraws.
    ''' </summary>
    Private Sub keeppage()
        Directory.CreateDirectory(tempfoldermultipage)
        savepng(img, Path.Combine(tempfoldermultipage, "page" & currentpage & ".png"))
        filesaved = False
        renderpage()
    End Sub

    ''' <summary>
    ''' Burns pending markups into the page, so that a whole-image copy holds them all.
    ''' </summary>
    Public Sub savefinalizepage()
        Try
            If mCount > 0 Then savemarkup()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E401"
        End Try
    End Sub

    ''' <summary>
    ''' Reverts the last commit. Current inserts are burnt in first, so undo takes the image back
    ''' to its state before them and redo brings them back.
    ''' </summary>
    Public Sub undo()

        Try
            If mCount > 0 Then savemarkup()
            If backup_current > 0 AndAlso backupfiles(backup_current - 1) IsNot Nothing Then
                backup_current -= 1
                swapbackup()
            End If
            ButtonMenuUndo.Enabled = backup_current > 0 AndAlso backupfiles(backup_current - 1) IsNot Nothing
            ButtonMenuRedo.Enabled = backup_current < backup_max
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E402"
        End Try

    End Sub

    Public Sub redo()

        Try
            If backup_current < backup_max AndAlso backupfiles(backup_current) IsNot Nothing Then
                swapbackup()
                backup_current += 1
            End If
            ButtonMenuUndo.Enabled = backup_current > 0
            ButtonMenuRedo.Enabled = backup_current < backup_max
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E403"
        End Try

    End Sub

    ''' <summary>
    ''' Swaps img with the undo slot backup_current, on that slot's page.
    ''' </summary>
    Private Sub swapbackup()
        Dim p As Integer = backuppages(backup_current)
        If p <> currentpage Then openpage(p, True)
        Dim b As Bitmap = backupfiles(backup_current)
        backupfiles(backup_current) = img
        img = b
        keeppage()
    End Sub

    ''' <summary>
    ''' Save (File menu, Ctrl+S, the File window): asks which pages, the target and, for an
    ''' existing file, append or overwrite; then burns in pending markups and writepages. A
    ''' cancelled dialog changes nothing.
    ''' </summary>
    Public Sub savefile()

        Try
            If img Is Nothing Then Exit Sub

            Dim pages As New List(Of Integer)
            If nrpages > 1 Then
                Dim frmsavemain As New FormSaveMain
                frmsavemain.ShowDialog()
                Select Case CStr(frmsavemain.Tag)
                    Case "all"
                        pages = pagerange("1-E", nrpages)
                    Case "current"
                        pages.Add(currentpage)
                    Case "specify"
                        pages = pagerange(frmsavemain.TextBox1.Text, nrpages)
                    Case Else
                        Exit Sub
                End Select
                If pages.Count = 0 Then
                    MessageBox.Show("Incorrect page specification.", "Page selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                pages.Add(currentpage)
            End If

            SaveFileDialog1.Filter = "TIFF (*.tif)|*.tif;*.tiff|PNG (*.png)|*.png|JPEG (*.jpg)|*.jpg;*.jpeg|Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif"
            SaveFileDialog1.OverwritePrompt = False
            SaveFileDialog1.FileName = Path.GetFileName(currentfile)
            If save2sourcefolder And currentfile <> "" Then
                SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(currentfile)
            ElseIf lastdir_save <> "" Then
                SaveFileDialog1.InitialDirectory = lastdir_save
            End If
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim target As String = SaveFileDialog1.FileName
            Dim istiff As Boolean = Path.GetExtension(target).ToLower.StartsWith(".tif")

            Dim append As Boolean = False
            Dim front As Boolean = False
            If File.Exists(target) Then
                frmsave = New FormSave
                frmsave.Label1.Text = Path.GetFileName(target) & " already exists."
                frmsave.ButtonAppend.Enabled = istiff
                frmsave.CheckBoxAppendFront.Enabled = istiff
                frmsave.ShowDialog()
                Select Case CStr(frmsave.Tag)
                    Case "Append"
                        append = True
                        front = frmsave.CheckBoxAppendFront.Checked
                    Case "Overwrite"
                    Case Else
                        Exit Sub
                End Select
            End If

            lastdir_save = Path.GetDirectoryName(target)
            If mCount > 0 Then savemarkup()
            writepages(target, pages, append, front)

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E404"
        End Try

    End Sub

    ''' <summary>
    ''' Pages from a specification such as "1-3,5-E" or "10-1" (descending); E is the last page,
    ''' EE the second-last and so on. Empty when any part is not a page of 1..lastpage.
    ''' </summary>
    Public Function pagerange(ByVal spec As String, ByVal lastpage As Integer) As List(Of Integer)

        Dim pages As New List(Of Integer)
        Dim pagenr = Function(s As String) As Integer
                         s = s.Trim
                         If s <> "" AndAlso s.Trim("E"c) = "" Then Return lastpage - s.Length + 1
                         If s <> "" AndAlso s.All(AddressOf Char.IsDigit) AndAlso s.Length < 9 Then Return CInt(s)
                         Return 0
                     End Function

        For Each part As String In spec.Split(","c)
            If part.Trim = "" Then Continue For
            Dim ends() As String = part.Split("-"c)
            If ends.Length > 2 Then Return New List(Of Integer)
            Dim a As Integer = pagenr(ends(0))
            Dim b As Integer = pagenr(ends(ends.Length - 1))
            If a < 1 Or b < 1 Or a > lastpage Or b > lastpage Then Return New List(Of Integer)
            For p As Integer = a To b Step If(b < a, -1, 1)
                pages.Add(p)
            Next
        Next
        Return pages

    End Function

    ''' <summary>
    ''' Writes the listed pages to target in the format its extension names, keeping resolution.
    ''' A TIFF holds them all (with append, after or before the pages it has); other formats hold
    ''' the first. Sets filesaved.
    ''' </summary>
    Public Sub writepages(ByVal target As String, ByVal pages As List(Of Integer), ByVal append As Boolean, ByVal front As Boolean)

        Dim bmps As New List(Of Bitmap)
        Try
            For Each p As Integer In pages
                bmps.Add(pageimage(p))
            Next
            Dim ext As String = Path.GetExtension(target).ToLower
            If ext = ".tif" Or ext = ".tiff" Then
                If append And File.Exists(target) Then
                    If front Then bmps.AddRange(loadframes(target)) Else bmps.InsertRange(0, loadframes(target))
                End If
                writetiff(target, bmps)
            Else
                Dim fmt As ImageFormat = ImageFormat.Png
                If ext = ".png" Then
                    savepng(bmps(0), target)
                    fmt = Nothing
                End If
                If ext = ".jpg" Or ext = ".jpeg" Then fmt = ImageFormat.Jpeg
                If ext = ".bmp" Then fmt = ImageFormat.Bmp
                If ext = ".gif" Then fmt = ImageFormat.Gif
                If fmt IsNot Nothing Then
                    Using fs As New FileStream(target, FileMode.Create)
                        bmps(0).Save(fs, fmt)
                    End Using
                End If
            End If
            filesaved = True
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E405"
        Finally
            For Each b As Bitmap In bmps
                b.Dispose()
            Next
        End Try

    End Sub

    ''' <summary>
    ''' Saves bmp as PNG with its resolution: a pHYs chunk goes after the header when the encoder
    ''' (libgdiplus) writes none.
    ''' </summary>
    Private Sub savepng(ByVal bmp As Bitmap, ByVal filename As String)
        Dim ms As New MemoryStream
        bmp.Save(ms, ImageFormat.Png)
        Dim png As New List(Of Byte)(ms.ToArray())
        If System.Text.Encoding.ASCII.GetString(png.ToArray()).IndexOf("pHYs") < 0 Then
            Dim chunk As New List(Of Byte)(System.Text.Encoding.ASCII.GetBytes("pHYs"))
            For Each dpi As Single In {bmp.HorizontalResolution, bmp.VerticalResolution}
                chunk.AddRange(BitConverter.GetBytes(CUInt(dpi / 0.0254)).Reverse())
            Next
            chunk.Add(1) 'pixels per metre
            Dim crc As UInteger = &HFFFFFFFFUI
            For Each b As Byte In chunk
                crc = crc Xor b
                For k As Integer = 0 To 7
                    crc = If((crc And 1UI) <> 0, (crc >> 1) Xor &HEDB88320UI, crc >> 1)
                Next
            Next
            chunk.InsertRange(0, BitConverter.GetBytes(9UI).Reverse())
            chunk.AddRange(BitConverter.GetBytes(crc Xor &HFFFFFFFFUI).Reverse())
            'signature 8 bytes, IHDR chunk 25
            png.InsertRange(33, chunk)
        End If
        File.WriteAllBytes(filename, png.ToArray())
    End Sub

    ''' <summary>
    ''' A copy of page n (1-based): img for the current page, else its edited copy in the
    ''' multipage temp folder, else the page of sourcefile.
    ''' </summary>
    Private Function pageimage(ByVal n As Integer) As Bitmap
        If n = currentpage Or nrpages <= 1 Then Return CType(img.Clone(), Bitmap)
        Dim edited As String = Path.Combine(tempfoldermultipage, "page" & n & ".png")
        If File.Exists(edited) Then Return readpage(edited, 1)
        Return readpage(sourcefile, n)
    End Function

    ''' <summary>
    ''' All pages of an image file as bitmaps with their resolution.
    ''' </summary>
    Private Function loadframes(ByVal filename As String) As List(Of Bitmap)
        Dim frames As New List(Of Bitmap)
        Using src As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(filename)))
            For i As Integer = 1 To src.GetFrameCount(FrameDimension.Page)
                frames.Add(readpage(filename, i))
            Next
        End Using
        Return frames
    End Function

    ''' <summary>
    ''' Writes the bitmaps as the pages of one TIFF through LibTiff (libgdiplus cannot add
    ''' frames): black and white pages as 1 bit CCITT4 where syscompatible, others RGB (RGBA
    ''' when transparent) LZW.
    ''' </summary>
    Private Sub writetiff(ByVal target As String, ByVal bmps As List(Of Bitmap))

        Using tif As BitMiracle.LibTiff.Classic.Tiff = BitMiracle.LibTiff.Classic.Tiff.Open(target, "w")
            For k As Integer = 0 To bmps.Count - 1
                Dim w As Integer = bmps(k).Width
                Dim h As Integer = bmps(k).Height
                Dim px(w * h * 4 - 1) As Byte
                Using argb As New Bitmap(w, h, PixelFormat.Format32bppArgb)
                    Using g As Graphics = Graphics.FromImage(argb)
                        g.CompositingMode = CompositingMode.SourceCopy
                        g.DrawImage(bmps(k), New Rectangle(0, 0, w, h), New Rectangle(0, 0, w, h), GraphicsUnit.Pixel)
                    End Using
                    Dim bd As BitmapData = argb.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
                    For y As Integer = 0 To h - 1
                        Runtime.InteropServices.Marshal.Copy(bd.Scan0 + y * bd.Stride, px, y * w * 4, w * 4)
                    Next
                    argb.UnlockBits(bd)
                End Using

                'pixels in memory are B, G, R, A
                Dim bilevel As Boolean = syscompatible
                Dim alpha As Boolean = False
                For i As Integer = 0 To px.Length - 1 Step 4
                    If px(i + 3) < 255 Then alpha = True
                    If px(i) <> px(i + 1) Or px(i) <> px(i + 2) Or (px(i) <> 0 And px(i) <> 255) Then bilevel = False
                Next
                bilevel = bilevel And Not alpha

                tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.IMAGEWIDTH, w)
                tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.IMAGELENGTH, h)
                tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.XRESOLUTION, bmps(k).HorizontalResolution)
                tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.YRESOLUTION, bmps(k).VerticalResolution)
                tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.RESOLUTIONUNIT, BitMiracle.LibTiff.Classic.ResUnit.INCH)
                tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.PLANARCONFIG, BitMiracle.LibTiff.Classic.PlanarConfig.CONTIG)
                tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.ROWSPERSTRIP, h)
                tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.SUBFILETYPE, BitMiracle.LibTiff.Classic.FileType.PAGE)
                tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.PAGENUMBER, k, bmps.Count)

                Dim row() As Byte
                If bilevel Then
                    tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.BITSPERSAMPLE, 1)
                    tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.SAMPLESPERPIXEL, 1)
                    tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.PHOTOMETRIC, BitMiracle.LibTiff.Classic.Photometric.MINISWHITE)
                    tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.COMPRESSION, BitMiracle.LibTiff.Classic.Compression.CCITTFAX4)
                    For y As Integer = 0 To h - 1
                        row = New Byte((w + 7) \ 8 - 1) {}
                        For x As Integer = 0 To w - 1
                            If px((y * w + x) * 4) = 0 Then row(x \ 8) = row(x \ 8) Or CByte(128 >> (x Mod 8))
                        Next
                        tif.WriteScanline(row, y)
                    Next
                Else
                    Dim spp As Integer = If(alpha, 4, 3)
                    tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.BITSPERSAMPLE, 8)
                    tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.SAMPLESPERPIXEL, spp)
                    tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.PHOTOMETRIC, BitMiracle.LibTiff.Classic.Photometric.RGB)
                    tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.COMPRESSION, BitMiracle.LibTiff.Classic.Compression.LZW)
                    If alpha Then tif.SetField(BitMiracle.LibTiff.Classic.TiffTag.EXTRASAMPLES, 1, New Short() {CShort(BitMiracle.LibTiff.Classic.ExtraSample.UNASSALPHA)})
                    For y As Integer = 0 To h - 1
                        row = New Byte(w * spp - 1) {}
                        For x As Integer = 0 To w - 1
                            Dim i As Integer = (y * w + x) * 4
                            row(x * spp) = px(i + 2)
                            row(x * spp + 1) = px(i + 1)
                            row(x * spp + 2) = px(i)
                            If alpha Then row(x * spp + 3) = px(i + 3)
                        Next
                        tif.WriteScanline(row, y)
                    Next
                End If
                tif.WriteDirectory()
            Next
        End Using

    End Sub

    ''' <summary>
    ''' Print (File menu, Ctrl+P, the File window): PrintDialog1 with the page range when ask, then
    ''' PrintDocument1. With no printer the failure is reported.
    ''' </summary>
    Public Sub printimage(ByVal filename As String, ByVal ask As Boolean)

        Try
            If img Is Nothing Then Exit Sub
            filename_print = filename
            Dim last As Integer = Math.Max(1, nrpages)
            PrintDocument1.DocumentName = Path.GetFileName(filename)
            PrintDocument1.PrinterSettings.MinimumPage = 1
            PrintDocument1.PrinterSettings.MaximumPage = last
            PrintDocument1.PrinterSettings.FromPage = 1
            PrintDocument1.PrinterSettings.ToPage = last
            PrintDocument1.PrinterSettings.PrintRange = Drawing.Printing.PrintRange.AllPages
            If ask Then
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.AllowSomePages = last > 1
                If PrintDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            End If
            If mCount > 0 Then savemarkup()
            printedpages = 0
            PrintDocument1.Print()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E406"
        End Try

    End Sub

    ''' <summary>
    ''' Draws the next page of the print range scaled to the margins, keeping its proportions.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Try
            Dim first As Integer = 1
            Dim last As Integer = Math.Max(1, nrpages)
            If PrintDocument1.PrinterSettings.PrintRange = Drawing.Printing.PrintRange.SomePages Then
                first = Math.Max(1, PrintDocument1.PrinterSettings.FromPage)
                last = Math.Min(last, PrintDocument1.PrinterSettings.ToPage)
            End If
            pgs_print = first + printedpages
            img_print = pageimage(pgs_print)
            Dim m As Rectangle = e.MarginBounds
            Dim s As Single = Math.Min(m.Width / img_print.Width, m.Height / img_print.Height)
            e.Graphics.DrawImage(img_print, New RectangleF(m.X, m.Y, img_print.Width * s, img_print.Height * s))
            img_print.Dispose()
            printedpages += 1
            cumprintedpages += 1
            e.HasMorePages = pgs_print < last
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E407"
            e.HasMorePages = False
        End Try

    End Sub

    ''' <summary>
    ''' Hands the file to the user's mail program through the shell.
    ''' </summary>
    Public Sub email(ByVal filename As String)

        Try
            Dim mail As New Process
            mail.StartInfo.FileName = "mailto:?subject=" & Uri.EscapeDataString(Path.GetFileName(filename)) & "&attachment=" & Uri.EscapeDataString(filename)
            mail.StartInfo.UseShellExecute = True
            mail.Start()
            mail.Close()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E408"
        End Try

    End Sub

    Private Sub ButtonMenuUndo_Click(sender As Object, e As EventArgs) Handles ButtonMenuUndo.Click
        undo()
    End Sub

    Private Sub ButtonMenuUndo_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuUndo.Paint
        Try
            If ButtonMenuUndo.Enabled = True Then
                If bdr1 = True Then
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 200, 200, 200), 2)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuUndo.Width - 3, ButtonMenuUndo.Height - 3))
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 255, 255, 255), 2)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuUndo.Width - 3, ButtonMenuUndo.Height - 3))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonMenuRedo_Click(sender As Object, e As EventArgs) Handles ButtonMenuRedo.Click
        redo()
    End Sub

    Private Sub ButtonMenuRedo_MouseEnter(sender As Object, e As EventArgs) Handles ButtonMenuRedo.MouseEnter
        bdr1 = True
        ButtonMenuRedo.Refresh()
    End Sub
    Private Sub ButtonMenuRedo_Mouseleave(sender As Object, e As EventArgs) Handles ButtonMenuRedo.MouseLeave
        bdr1 = False
        ButtonMenuRedo.Refresh()
    End Sub

    Private Sub ButtonMenuRedo_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuRedo.Paint
        Try
            If ButtonMenuRedo.Enabled = True Then
                If bdr1 = True Then
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 200, 200, 200), 2)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuRedo.Width - 3, ButtonMenuRedo.Height - 3))
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 255, 255, 255), 2)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuRedo.Width - 3, ButtonMenuRedo.Height - 3))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
