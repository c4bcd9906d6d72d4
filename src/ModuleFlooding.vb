Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging


Module ModuleFlooding

    Declare Function GetDC Lib "user32" (ByVal hWnd As Integer) As Integer
    Declare Function CreateCompatibleDC Lib "gdi32" (ByVal hdc As Integer) As Integer
    Declare Function SelectObject Lib "gdi32" (ByVal hdc As Integer, ByVal hObject As Integer) As Integer
    Declare Function DeleteDC Lib "gdi32" (ByVal hdc As Integer) As Integer
    Declare Function DeleteObject Lib "GDI32.DLL" (ByVal hpal As Integer) As Integer 'DeleteObject
    Declare Function ReleaseDC Lib "user32" (ByVal hWnd As Integer, ByVal hdc As Integer) As Integer
    Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Integer) As IntPtr
    Declare Function ExtFloodFill Lib "gdi32" (ByVal hDC As Integer, ByVal x As Integer, ByVal y As Integer, ByVal crColor As Integer, ByVal wFillType As Integer) As Integer

    ''' <summary>
    ''' Copies img into temp as 32bpp ARGB. With op = 0, only pixels whose RGB exactly equals
    ''' origcolor get alpha 0. Any other op sets every pixel's alpha to op. Returns 0, or 2 on
    ''' error.
    ''' </summary>
    Public Function RenderTransparent(ByVal origcolor As Color, ByVal op As Byte) As Integer

        Dim b As Byte, g As Byte, r As Byte, a As Byte
        Dim h As Integer, g1 As Integer, y As Integer
        Dim oBmpData As System.Drawing.Imaging.BitmapData
        Dim i2 As Integer, j2 As Integer
        Dim scan0 As IntPtr
        Dim g2 As Integer
        Dim oRect As Rectangle

        'recreate temp image
        Try
            If Not temp Is Nothing Then
                Try
                    temp.Dispose()
                    gt.Dispose()
                Catch ex As Exception
                End Try
            End If
            temp = New Bitmap(img.Width, img.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            gt = Graphics.FromImage(temp)
            Dim RecDest As New Rectangle(0, 0, img.Width, img.Height)
            ' Pixel rectangles copy 1:1 regardless of the two images' DPI.
            gt.DrawImage(img, RecDest, RecDest, GraphicsUnit.Pixel)
            temp.SetResolution(img.HorizontalResolution, img.VerticalResolution)
            gt.Dispose()
            gt = Nothing
        Catch ex As Exception
            Return 2
        End Try

        h = origcolor.R
        g1 = origcolor.G
        y = origcolor.B

        Try
            oRect = New Rectangle(0, 0, temp.Width, temp.Height)
            oBmpData = temp.LockBits(oRect, System.Drawing.Imaging.ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
            scan0 = oBmpData.Scan0
            g2 = 0
            For i2 = 0 To temp.Height - 1
                For j2 = 0 To temp.Width - 1

                    b = Marshal.ReadByte(scan0, g2)
                    g = Marshal.ReadByte(scan0, g2 + 1)
                    r = Marshal.ReadByte(scan0, g2 + 2)
                    a = Marshal.ReadByte(scan0, g2 + 3)

                    'do the processing here
                    If (op = 0) Then
                        If (r = h) And (g = g1) And (b = y) Then
                            Marshal.WriteByte(scan0, g2 + 3, op)
                        End If
                    Else
                        Marshal.WriteByte(scan0, g2 + 3, op)
                    End If

                    ' Stepping 4 bytes per pixel with no row padding relies on a 32bpp stride
                    ' being exactly Width * 4. The memory order of each pixel is B, G, R, A.
                    g2 = g2 + 4
                Next

            Next

            temp.UnlockBits(oBmpData)

            System.Windows.Forms.MessageBox.Show("The file must now be saved as a PNG, TIFF or BMP file (not GIF or JPEG). You may repeat the procedure for another color, but do not make other edits to the image.",
                                                 "Make transparent", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)

        Catch ex As Exception
            Return 2
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Fills the connected area around pt that matches the colour at pt. A pt outside temp makes
    ''' GetPixel throw, and the function returns 2.
    ''' </summary>
    Public Function Flooding(ByVal pt As Point, ByVal fillcolor As Color) As Integer

        Dim BB As Integer, t As Integer
        Dim hDC As Integer, New_hDC As Integer
        Dim hNewBitmap As IntPtr, hBrush As IntPtr, hLastBitmap As IntPtr, hLastBrush As IntPtr
        Dim newversion As Integer
        Dim mhdc As Integer
        Dim tempcolor As Color
        Dim hx, vx As Integer
        Dim WinPixel As Integer

        Try

            ' Saved before temp is replaced, since the rebuilt bitmap does not keep the DPI.
            hx = CInt(temp.HorizontalResolution)
            vx = CInt(temp.VerticalResolution)

            hDC = GetDC(mhdc)
            New_hDC = CreateCompatibleDC(hDC)
            hNewBitmap = temp.GetHbitmap()
            hLastBitmap = SelectObject(New_hDC, hNewBitmap)
            newversion = fillcolor.ToArgb

            hBrush = CreateSolidBrush(ColorTranslator.ToWin32(fillcolor))
            hLastBrush = SelectObject(New_hDC, hBrush)

            tempcolor = temp.GetPixel(pt.X, pt.Y)

            WinPixel = ColorTranslator.ToWin32(tempcolor)

            ' Fill type 1 (FLOODFILLSURFACE) spreads over pixels equal to WinPixel and paints them
            ' with the brush selected into New_hDC.
            t = ExtFloodFill(New_hDC, pt.X, pt.Y, WinPixel, 1)

            BB = ReleaseDC(mhdc, hDC)
            ' Deleting the DC first unselects the bitmap before it is read back and deleted.
            DeleteDC(New_hDC)

            If Not temp Is Nothing Then
                temp.Dispose()
                temp = Nothing
            End If
            temp = Bitmap.FromHbitmap(CType(hNewBitmap, IntPtr))
            temp.SetResolution(hx, vx)
            BB = DeleteObject(hNewBitmap)

            ' Any channel other than 0 or 255 sets outputbits to 24. For example, (255,128,0) does
            ' and (255,255,0) does not.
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
