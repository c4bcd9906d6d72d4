' Edits the shared temp bitmap in two ways. RenderTransparent rebuilds temp as a 32-bit ARGB copy
' of the shared img and rewrites pixel alpha bytes in place. Flooding fills a 4-connected
' single-colour region of temp and then swaps temp for a new bitmap. Both return 0 on success and
' 2 when an exception is caught. Flooding reads temp as it stands, so its result depends on
' whatever code last left in temp, and it may also set the shared outputbits to 24.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging


Module ModuleFlooding

    ''' <summary>
    ''' op is the alpha byte to write. With op 0, only pixels whose RGB exactly equals origcolor get
    ''' alpha 0, and the rest are left alone. With any other op, every pixel gets alpha op whatever
    ''' its colour, so op 128 makes the whole image half transparent.
    ''' </summary>
    Public Function RenderTransparent(ByVal origcolor As Color, ByVal op As Byte) As Integer

        Dim b As Byte, g As Byte, r As Byte, a As Byte
        Dim origr As Integer, origg As Integer, origb As Integer
        Dim oBmpData As System.Drawing.Imaging.BitmapData
        Dim i2 As Integer, j2 As Integer
        Dim scan0 As IntPtr
        Dim g2 As Integer
        Dim oRect As Rectangle

        'recreate temp image
        Try
            ' An exception from disposing the old temp or gt is swallowed, so the rebuild still
            ' goes ahead.
            If Not temp Is Nothing Then
                Try
                    temp.Dispose()
                    gt.Dispose()
                Catch ex As Exception
                End Try
            End If
            ' Drawing img into a fresh Format32bppArgb bitmap gives the fixed four-bytes-per-pixel
            ' layout the loop below depends on, whatever img's own pixel format is.
            temp = New Bitmap(img.Width, img.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            gt = Graphics.FromImage(temp)
            Dim RecDest As New Rectangle(0, 0, img.Width, img.Height)
            gt.DrawImage(img, RecDest, RecDest, GraphicsUnit.Pixel)
            ' Copying the resolution makes temp report the same DPI as img.
            temp.SetResolution(img.HorizontalResolution, img.VerticalResolution)
            gt.Dispose()
            gt = Nothing
        Catch ex As Exception
            Return 2
        End Try

        origr = origcolor.R
        origg = origcolor.G
        origb = origcolor.B

        Try
            oRect = New Rectangle(0, 0, temp.Width, temp.Height)
            oBmpData = temp.LockBits(oRect, System.Drawing.Imaging.ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
            scan0 = oBmpData.Scan0
            ' g2 is a byte offset that grows by 4 per pixel and is never reset per row. This works
            ' because a 32bpp row is already a multiple of 4 bytes, so the stride equals Width*4.
            g2 = 0
            For i2 = 0 To temp.Height - 1
                For j2 = 0 To temp.Width - 1

                    ' In memory a Format32bppArgb pixel is stored as blue, green, red, then alpha,
                    ' which is why offsets 0 to 3 map to b, g, r, a.
                    b = Marshal.ReadByte(scan0, g2)
                    g = Marshal.ReadByte(scan0, g2 + 1)
                    r = Marshal.ReadByte(scan0, g2 + 2)
                    a = Marshal.ReadByte(scan0, g2 + 3)

                    'do the processing here
                    If (op = 0) Then
                        If (r = origr) And (g = origg) And (b = origb) Then
                            Marshal.WriteByte(scan0, g2 + 3, op)
                        End If
                    Else
                        Marshal.WriteByte(scan0, g2 + 3, op)
                    End If

                    g2 = g2 + 4
                Next

            Next

            temp.UnlockBits(oBmpData)

            ' The notice is shown only after the whole buffer has been written back and unlocked;
            ' an exception before that skips it and returns 2.
            System.Windows.Forms.MessageBox.Show("The file must now be saved as a PNG, TIFF or BMP file (not GIF or JPEG). You may repeat the procedure for another color, but do not make other edits to the image.",
                                                 "Make transparent", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)

        Catch ex As Exception
            Return 2
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Fills the 4-connected area around pt whose colour equals the colour at pt with fillcolor,
    ''' in temp. A pt outside temp makes GetPixel throw, and the function returns 2.
    ''' </summary>
    Public Function Flooding(ByVal pt As Point, ByVal fillcolor As Color) As Integer

        Dim tempcolor As Color
        Dim hx, vx As Integer

        Try

            ' The DPI is saved before temp is replaced, because the new bitmap created below
            ' starts with a default resolution; it is restored after the swap. CInt rounds a
            ' fractional DPI.
            hx = CInt(temp.HorizontalResolution)
            vx = CInt(temp.VerticalResolution)

            tempcolor = temp.GetPixel(pt.X, pt.Y)
            ' Matching uses RGB only, so alpha is dropped from the target. The fill is forced
            ' fully opaque.
            Dim target As Integer = tempcolor.ToArgb() And &HFFFFFF
            Dim fill As Integer = fillcolor.ToArgb() Or &HFF000000
            ' Returning here is required, not just quicker. If the fill's RGB equalled the target,
            ' filled pixels would still match and be pushed again forever.
            If target = (fill And &HFFFFFF) Then Return 0

            ' A 32bpp copy gives one Integer per pixel; the fill spreads from pt through an
            ' explicit stack over the pixels whose RGB equals the target exactly.
            Dim w As Integer = temp.Width, h As Integer = temp.Height
            ' Format32bppRgb carries no alpha channel, so each pixel becomes one Integer whose low
            ' 24 bits hold the colour compared below.
            Dim bmp As New Bitmap(w, h, PixelFormat.Format32bppRgb)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(temp, New Rectangle(0, 0, w, h), New Rectangle(0, 0, w, h), GraphicsUnit.Pixel)
            End Using
            Dim oBmpData As BitmapData = bmp.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadWrite, PixelFormat.Format32bppRgb)
            ' One Integer per pixel, w*h in all; copying them as one block relies on the 32bpp
            ' stride being exactly w*4 bytes.
            Dim px(w * h - 1) As Integer
            Marshal.Copy(oBmpData.Scan0, px, 0, px.Length)

            Dim stack As New Stack(Of Integer)
            ' Pixels are addressed by the flat index y*w + x. For example, with w = 100, point (3,
            ' 2) becomes 203.
            stack.Push(pt.Y * w + pt.X)
            While stack.Count > 0
                Dim i As Integer = stack.Pop()
                ' A pixel can be pushed more than once. Non-matching and already-filled pixels are
                ' discarded when popped, which ends the fill because fill never equals target.
                If (px(i) And &HFFFFFF) <> target Then Continue While
                px(i) = fill
                ' The column check stops horizontal steps from wrapping into the next row. With w
                ' = 100, index 199 has x = 99, so 200 (the next row's first pixel) is not pushed.
                Dim x As Integer = i Mod w
                If x > 0 Then stack.Push(i - 1)
                If x < w - 1 Then stack.Push(i + 1)
                ' i >= w means the pixel is not in the top row, and i < w*(h-1) means it is not in
                ' the bottom row.
                If i >= w Then stack.Push(i - w)
                If i < w * (h - 1) Then stack.Push(i + w)
            End While

            ' The array is copied back before UnlockBits, so the filled pixels land in bmp.
            Marshal.Copy(px, 0, oBmpData.Scan0, px.Length)
            bmp.UnlockBits(oBmpData)

            ' The old temp is disposed and bmp takes its place. gt is not touched here.
            If Not temp Is Nothing Then
                temp.Dispose()
                temp = Nothing
            End If
            temp = bmp
            temp.SetResolution(hx, vx)

            ' outputbits is forced to 24 when any channel of the fill is neither 0 nor 255; a fill
            ' of (255, 128, 0) sets it because G is 128. Fills made only of 0 and 255 channels
            ' leave outputbits as it was.
            If outputbits <> 24 Then
                If (fillcolor.R <> 0 And fillcolor.R <> 255) Then outputbits = 24
                If (fillcolor.G <> 0 And fillcolor.G <> 255) Then outputbits = 24
                If (fillcolor.B <> 0 And fillcolor.B <> 255) Then outputbits = 24
            End If

        Catch ex As Exception
            Return 2
        End Try
        Return 0

    End Function

End Module
