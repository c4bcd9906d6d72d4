Imports System.Drawing.Imaging

'********************************************************************************************************
' Experimental Skew and Rotation Correction  Demo
' Uses Hough Transform to find the angel of scanned image and rotates image
' to correct skew or artificial rotation.
' Errors:
'       1001           Skew Angle is too small
'       1002           Skew Angle is too large
'       1003           Undefined error
'
' Notice! The algorithm works the best when image contains mostly straight lines
' like a page of text or a blueprint. It does not always produce good results for
' photographs or images that do not have any strong lines. However, you will discover that
' in many cases, even though the coorect skew angle is not detected in a photograph
' the rotation correction or adjustment is pretty good.

Module ModuleDeskew

    Public Fast As Boolean = False
    Public MinSkewAngle As Double = 0.1
    Public MaxSkewAngle As Single = 20
    Public bmpout As Bitmap

    Private cAlphaStart As Double = -20
    Private cAlphaStep As Double = 0.2
    Private cSteps As Integer = 200
    Private cDStep As Double = 1
    Public SkewAngle As Double 'the computed angle of skew
    Private cBmp As Bitmap
    Private cSinA() As Double
    Private cCosA() As Double
    Private cDMin As Double
    Private cDCount As Integer
    Private cHMatrix() As Integer
    Private tmp As Bitmap

    ''' <summary>
    ''' Returns the skew angle in degrees, or 1001, 1002 or 1003. Detected angles lie between -20
    ''' and 19.8, so a code cannot be mistaken for an angle.
    ''' </summary>
    Public Function deskew_auto() As Double

        Dim tempresx As Integer
        Dim tempresy As Integer

        Try
            If mCount > 0 Then frmMain.savemarkup()

            Application.DoEvents()

            'Record the original resolution
            tempresx = CInt(temp.HorizontalResolution)
            tempresy = CInt(temp.VerticalResolution)

            'Create new Object
            Dim toDeskew As New gmseDeskew(temp)

            SkewAngle = toDeskew.GetSkewAngle(Fast)

            Dim tAngle As Single
            tAngle = Math.Abs(SkewAngle)

            ' Angles below MinSkewAngle leave the image unchanged.
            If tAngle < MinSkewAngle Then
                Return 1001
            End If

            If tAngle > MaxSkewAngle Then
                Return 1002
            End If

            'Here we go, we got the long awaited skew-corrected bitmap!
            bmpout = RotateImage(temp, -SkewAngle)

            temp.Dispose()
            temp = Nothing
            temp = DirectCast(bmpout.Clone, Bitmap)
            ' Restores the resolution recorded before rotating, rounded to whole dpi.
            temp.SetResolution(tempresx, tempresy)

            bmpout.Dispose()
            bmpout = Nothing
            tmp.Dispose()
            tmp = Nothing

            Return SkewAngle

        Catch ex As Exception
            Return 1003
        End Try

    End Function

    Private Function RotateImage(ByVal bmp As Bitmap, ByVal angle As Double) As Bitmap

        Dim gr As Graphics
        ' RotateImage returns tmp itself, so bmpout and tmp then refer to the same bitmap.
        tmp = New Bitmap(bmp.Width, bmp.Height, Imaging.PixelFormat.Format24bppRgb)
        tmp.SetResolution(bmp.HorizontalResolution, bmp.VerticalResolution)
        gr = Graphics.FromImage(tmp)

        Try

            gr.Clear(Color.White)
            ' Rotates about the top-left corner into a bitmap of the source size. Parts turned
            ' outside are cut off, and uncovered areas stay white.
            gr.RotateTransform(CSng(angle))
            gr.DrawImage(bmp, 0, 0)

        Finally
            gr.Dispose()
        End Try

        Return tmp

    End Function

    Public Class gmseDeskew

        '*****************************************************************************
        'Experimental Skew and Rotation Angle Detection Class Demo
        '
        'Uses Hough Transform to find the angel of scanned image
        '*****************************************************************************

        Private cAlphaStart As Double = -20
        Private cAlphaStep As Double = 0.2
        Private cSteps As Integer = 200
        Private cDStep As Double = 1
        Private cBmp As Bitmap
        Private cSinA() As Double
        Private cCosA() As Double
        Private cDMin As Double
        Private cDCount As Integer
        Private cHMatrix() As Integer

        Public Function GetSkewAngle(ByVal Fast As Boolean) As Double

            Calc(Fast)
            Dim top() As HougLine = GetTop(20)

            Dim d As Double
            Dim i As Integer
            Dim k As Integer

            For i = 0 To 19
                d = d + top(i).Alpha
                k = k + 1
            Next i

            ' Average of the 20 strongest cells. Unfilled entries keep Index 0 and so add -20
            ' degrees.
            Return d / k

        End Function

        Private Function GetTop(ByVal Count As Integer) As HougLine()

            Dim i As Integer
            Dim htl As HougLine
            Dim result(Count) As HougLine
            Dim m As Integer
            Dim n As Integer

            For i = 0 To Count - 1
                result(i) = New HougLine
            Next i

            For i = 0 To cHMatrix.Length - 1
                ' Keeps result sorted largest first. A larger cell replaces the last entry and is
                ' swapped upward; equal counts do not displace an entry.
                If (cHMatrix(i) > result(Count - 1).Count) Then
                    result(Count - 1).Count = cHMatrix(i)
                    result(Count - 1).Index = i
                    n = Count - 1
                    Do While (n > 0) AndAlso (result(n).Count > result(n - 1).Count)
                        htl = result(n)
                        result(n) = result(n - 1)
                        result(n - 1) = htl
                        n = n - 1
                    Loop
                End If
            Next i

            For i = 0 To Count - 1
                ' Cells are stored as distance row times cSteps plus angle column. Index 4203
                ' gives row 21 and column 3, which is -19.4 degrees.
                m = result(i).Index \ cSteps
                n = result(i).Index - (m) * cSteps
                result(i).Alpha = GetAlpha(n)
                result(i).d = m + cDMin
            Next i

            Return result

        End Function

        'Init class
        Public Sub New(ByVal bmp As Bitmap)
            cBmp = bmp
        End Sub

        'Calculate
        Private Sub Calc(ByVal Fast As System.Boolean)

            Dim i As Integer
            Dim j As Integer
            Dim st As Integer
            Dim ed As Integer
            ' Only the middle half of the rows is scanned.
            st = CInt(cBmp.Height / 4)
            ed = CInt(cBmp.Height * 3 / 4)
            Init()

            ' Sampling steps follow the resolution. At 300 dpi step_H is 6 and step_V is 2; at 96
            ' dpi step_V rounds to 0 and is raised to 1.
            Dim step_H As Integer = CInt(cBmp.HorizontalResolution / 100 * 2) 'step_H had been a specified value, now it's determined by current resolution
            Dim step_V As Integer = CInt(cBmp.VerticalResolution / 100 - 1)

            If step_H = 0 Then step_H = 1
            If step_V = 0 Then step_V = 1


            If Fast Then

                For j = st To ed Step step_V * 2
                    ' Fast mode doubles both steps and skips half an inch at the left and one inch
                    ' at the right.
                    For i = CInt(cBmp.HorizontalResolution / 2) To CInt(cBmp.Width - cBmp.HorizontalResolution) Step step_H * 2
                        If (IsBlack(i, j)) Then
                            ' Only dark pixels with a light pixel below them vote, that is, bottom
                            ' edges of strokes such as text baselines.
                            If Not IsBlack(i, j + 1) Then 'Big Improvement
                                Calc(i, j)
                            End If
                        End If
                    Next i
                Next j

            Else

                For j = st To ed Step step_V
                    For i = 1 To cBmp.Width - 2 Step step_H
                        If (IsBlack(i, j)) Then
                            If Not IsBlack(i, j + 1) Then 'Big Improvement
                                Calc(i, j)
                            End If
                        End If
                    Next i
                Next j

            End If
        End Sub

        Private Sub Calc(ByVal x As Integer, ByVal y As Integer)

            'Calculates Tetas and Ros and increases houg matrix value

            Dim i As Integer
            Dim di As Double
            Dim dindex As Integer
            Dim hmindex As Integer

            For i = 0 To cSteps - 1
                di = y * cCosA(i) - x * cSinA(i)
                dindex = CalcDIndex(di)
                hmindex = dindex * cSteps + i
                ' Cells outside the matrix are written to debug output and skipped.
                Try
                    cHMatrix(hmindex) += 1
                Catch ex1 As System.Exception
                    System.Diagnostics.Debug.WriteLine(ex1.ToString)
                End Try
            Next i

        End Sub

        Private Function CalcDIndex(ByVal d As Double) As Double
            ' Offsets by cDMin, minus the width, so distances index from 0. Convert.ToInt32 rounds
            ' halves to even.
            Return Convert.ToInt32(d - cDMin)
        End Function

        Private Function IsBlack(ByVal x As Integer, ByVal y As Integer) As Boolean
            Dim c As Color = cBmp.GetPixel(x, y)
            Dim LumR As Double = c.R
            Dim LumG As Double = c.G
            Dim LumB As Double = c.B
            ' Weighted luminance; anything below 140 of 255 counts as black.
            Dim Luminance1 As Double = (LumR * 0.299 + LumG * 0.587 + LumB * 0.114)

            Return (Luminance1 < 140)
        End Function

        Private Sub Init()

            'Initialize matrix

            Dim i As Integer
            Dim omega As Double
            ReDim cSinA(cSteps - 1)
            ReDim cCosA(cSteps - 1)
            For i = 0 To cSteps - 1
                omega = GetAlpha(i) * Math.PI / 180
                cSinA(i) = Math.Sin(omega)
                cCosA(i) = Math.Cos(omega)
            Next i
            cDMin = -cBmp.Width
            cDCount = CInt(2 * (cBmp.Width + cBmp.Height) / cDStep)
            ' One row per distance step across 2 * (width + height). A 1000 by 1400 image gives
            ' 4800 rows of 200 angles.
            ReDim cHMatrix(cDCount * cSteps)

        End Sub

        Public Function GetAlpha(ByVal Index As Integer) As Double
            Return cAlphaStart + Index * cAlphaStep
        End Function

        Public Class HougLine
            Public Count As Integer
            Public Index As Integer
            Public Alpha As Double
            Public d As Double
        End Class

    End Class

End Module
