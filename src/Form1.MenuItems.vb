' Menu, context-menu and panel handlers for the viewer form, plus three routines that edit the
' shared bitmap temp. Most handlers hand off to frmMain or store shared flags such as
' operationtype and colorpickmethod. The image edits that go through frmMain (contrast, sharpen,
' blur, darken, brighten) first disable undo and, when mCount is above zero, call savemarkup.
' despeckle copies temp into bmpdespeck and builds a dark/white map in the shared arr grid. It
' then clears the top row and left column and runs iterate up to four times on shifted block
' grids. If every pass it ran succeeded, it clones the result back into temp. redeye changes temp
' in place inside an ellipse, and the transparency handlers save the page and enable undo only
' when RenderTransparent does not return 2.
Imports System.IO
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports System.Printing
Imports System.Drawing.Printing
Imports System.Printing.PrintQueue
Imports System.Printing.PrintQueueCollection
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D


Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    Private Sub ToolStripMenuItemfaq_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemFaq.Click
        Try
            ' The URL opens through the shell in the default browser. Any failure beeps.
            Dim browser = New Process()
            browser.StartInfo.FileName = "http://www.vendor.example/faq/viewer.html"
            browser.Start()
            ' Close only frees this Process object's resources; the browser that was launched
            ' keeps running.
            browser.Close()
        Catch ex As Exception
            Beep()

        End Try
    End Sub

    Private Sub PanelMenu_Click(sender As System.Object, e As System.EventArgs) Handles PanelMenu.Click


    End Sub
    ''' <summary>
    ''' Only a right button press acts here. It sets the form back to the stored win_width (less 8
    ''' pixels) and win_height, and any exception is ignored.
    ''' </summary>
    Private Sub PanelMenu_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelMenu.MouseDown

        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                Me.Width = win_width - 8
                Me.Height = win_height

            End If

        Catch ex As Exception

        End Try
    End Sub

    
    Private Sub GetColorOfSinglePixelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GetColorOfSinglePixelToolStripMenuItem.Click
        ' Both colour-pick handlers differ only in the colorpickmethod value they store. This one
        ' clears it, the other stores "sampling", and both then hide frmMarkup.
        colorpickmethod = ""
        frmMarkup.Hide()
    End Sub

    Private Sub GetColorOfClusterOfPixelsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GetColorOfClusterOfPixelsToolStripMenuItem.Click
        colorpickmethod = "sampling"
        frmMarkup.Hide()
    End Sub

    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click

    End Sub

    Function despeckle() As Boolean


        ' Resolution is in DPI as a Single, rounded into an Integer. It is used twice: to give the
        ' working copy the same DPI, and to pick the block size below (for example 200 dpi gives
        ' origx = 200).
        Dim origx As Integer = temp.HorizontalResolution
        Dim origy As Integer = temp.VerticalResolution

        ' Any bitmap left from an earlier call is disposed before the field is replaced.
        If (bmpdespeck Is Nothing) = False Then
            bmpdespeck.Dispose()
            bmpdespeck = Nothing
        End If

        bmpdespeck = New Bitmap(temp)
        ' The copy is given temp's DPI, so the clone that goes back into temp at the end keeps
        ' that resolution.
        bmpdespeck.SetResolution(origx, origy)

        Dim startindex As Integer = 0
        Dim s As Single = 0.0F


        ' Lock the bitmap's bits.  

        Dim bmData As System.Drawing.Imaging.BitmapData

        Try

            ' If locking fails, the function returns False at once and temp is not touched.
            bmData = bmpdespeck.LockBits(New Rectangle(0, 0, bmpdespeck.Width, bmpdespeck.Height), Imaging.ImageLockMode.ReadOnly, bmpdespeck.PixelFormat)

        Catch ex As Exception

            Return False

        End Try

        ' Set the cursor to an hourglass, to indicate that we are busy.
        PictureBox2.Cursor = Cursors.WaitCursor

        Try


            Dim xx, yy As Integer
            Dim colourPixel As Color
            Dim colorInt As Integer

            'get dark color
            For yy = 0 To (bmpdespeck.Height - 1)
                For xx = 0 To (bmpdespeck.Width - 1)

                    ' The offset assumes 4 bytes per pixel. Each pixel that is not exactly opaque
                    ' white (0xFFFFFFFF) is marked 1; for example 0xFFFEFEFE counts as dark. Only
                    ' 1s are written, so cells for white pixels keep whatever value arr already
                    ' held. arr must be at least Width by Height.
                    startindex = yy * bmData.Stride + xx * 4
                    colourPixel = Color.FromArgb(ReadInt32(bmData.Scan0, startindex + 0))
                    colorInt = colourPixel.ToArgb
                    If colorInt <> Color.White.ToArgb Then arr(xx, yy) = 1
                Next
            Next

            Application.DoEvents()
            ' The bits must be unlocked before the SetPixel calls below, because SetPixel cannot
            ' work on a locked bitmap.
            bmpdespeck.UnlockBits(bmData)


            'check each pixel on each edge for black

            For yy = 0 To (temp.Height - 1)
                If arr(0, yy) = 1 Then
                    arr(0, yy) = 0
                    bmpdespeck.SetPixel(0, yy, Color.White)
                End If
            Next

            For xx = 0 To (temp.Width - 1)
                If arr(xx, 0) = 1 Then
                    arr(xx, 0) = 0
                    bmpdespeck.SetPixel(xx, 0, Color.White)
                End If

            Next


            Dim stepsx, stepsy As Integer
            stepsx = 1
            stepsy = 1

            Dim yes As Boolean = False

            ' Integer assignment rounds the quotient. 100 dpi gives 1, 200 gives 2, 300 gives 3
            ' and 400 gives 4, and 96 dpi also gives 1. 250 dpi gives 2, because 2.5 rounds to
            ' even. A value such as 500 dpi (5) matches no branch, so yes stays False, temp is
            ' left as it was, and True is still returned.
            Dim temppercent As Integer = origx / 100

            'loop through pixels
            If temppercent = 1 Then
                ' Blocks are 3% of the DPI on each side (100 dpi gives 3 by 3). The four passes
                ' shift the grid by 0 or 2 pixels on each axis, so a speck that straddles a block
                ' edge in one pass can fall inside a block in another. Each pass runs only if the
                ' one before it returned True.
                stepsx = origx * 3 / 100
                stepsy = origy * 3 / 100

                yes = iterate(stepsx, stepsy, 0, 0)
                If yes = True Then
                    yes = iterate(stepsx, stepsy, 0, 2)
                    If yes = True Then

                        yes = iterate(stepsx, stepsy, 2, 0)
                        If yes = True Then
                            yes = iterate(stepsx, stepsy, 2, 2)
                        End If

                    End If

                End If

            ElseIf temppercent = 2 Then


                ' At 200 dpi the blocks are 8 by 8 pixels, and the later passes shift the grid by
                ' 4.
                stepsx = origx * 4 / 100
                stepsy = origy * 4 / 100

                yes = iterate(stepsx, stepsy, 0, 0)
                If yes = True Then
                    yes = iterate(stepsx, stepsy, 0, 4)
                    If yes = True Then

                        yes = iterate(stepsx, stepsy, 4, 0)
                        If yes = True Then
                            yes = iterate(stepsx, stepsy, 4, 4)
                        End If

                    End If

                End If

            ElseIf temppercent = 3 Then


                ' At 300 dpi the blocks are 18 by 18 pixels, shifted by 6 in the later passes.
                stepsx = origx * 6 / 100
                stepsy = origy * 6 / 100

                yes = iterate(stepsx, stepsy, 0, 0)
                If yes = True Then
                    yes = iterate(stepsx, stepsy, 0, 6)
                    If yes = True Then

                        yes = iterate(stepsx, stepsy, 6, 0)
                        If yes = True Then
                            yes = iterate(stepsx, stepsy, 6, 6)
                        End If

                    End If

                End If

            ElseIf temppercent = 4 Then


                ' At 400 dpi the blocks are 32 by 32 pixels, shifted by 8 in the later passes.
                stepsx = origx * 8 / 100
                stepsy = origy * 8 / 100

                yes = iterate(stepsx, stepsy, 0, 0)
                If yes = True Then
                    yes = iterate(stepsx, stepsy, 0, 8)
                    If yes = True Then

                        yes = iterate(stepsx, stepsy, 8, 0)
                        If yes = True Then
                            yes = iterate(stepsx, stepsy, 8, 8)
                        End If

                    End If

                End If


            End If


            ' temp is replaced only when the last pass that ran returned True; a failed pass
            ' leaves temp unchanged. In both cases the function goes on to return True.
            If yes = True Then


                temp.Dispose()
                temp = Nothing
                temp = bmpdespeck.Clone()

            End If

            bmpdespeck.Dispose()
            bmpdespeck = Nothing

            PictureBox2.Cursor = Cursors.Default

            Return True

        Catch ex As Exception
            ' On an exception the cursor is restored and an unlock is attempted, in case the
            ' failure happened while the bits were still locked. If the bits were already
            ' unlocked, that call throws and the error is swallowed.
            PictureBox2.Cursor = Cursors.Default

            Try
                bmpdespeck.UnlockBits(bmData)
            Catch ex2 As Exception

            End Try

            Return False


        End Try


    End Function

    ''' <summary>
    ''' Erases small dark clusters on a grid of stpsx by stpsy blocks that starts at (startx,
    ''' starty). A block is cleared only when three things hold. It must hold some dark pixels,
    ''' fewer than threshold of them. Each border pair around it (rows yy or yy + 1, rows yy +
    ''' stpsy or yy + stpsy + 1, and the matching columns) must have at least one white pixel. The
    ''' four outer corners must be white. Erased pixels become white in both bmpdespeck and arr, so
    ''' later passes see them as background.
    ''' </summary>
    Function iterate(stpsx As Integer, stpsy As Integer, startx As Integer, starty As Integer) As Boolean

        Dim startindex As Integer = 0
        ' Integer assignment rounds half the block area plus one. A 3 by 3 block gives 4.5 + 1 =
        ' 5.5, which rounds to 6. An 8 by 8 block gives 33. So a block is cleared only when fewer
        ' than about half of its pixels are dark.
        Dim threshold As Integer = ((stpsx * stpsy) / 2) + 1


        Try

            Dim xx, yy As Integer
            Dim erase1, count As Integer
            Dim erase2 As Boolean


            ' Blocks advance by stpsx and stpsy, while each check reaches stpsx + 1 and stpsy + 1
            ' past the block origin, so neighbouring blocks share border cells. The loops run up
            ' to Height and Width inclusive, so arr must extend past the image on both axes. An
            ' index outside arr throws; the pass then returns False and despeckle skips the
            ' remaining passes.
            For yy = starty To (bmpdespeck.Height) Step stpsy
                For xx = startx To (bmpdespeck.Width) Step stpsx

                    ' This is a quick test on the top-left 2 by 2 corner: both column xx and
                    ' column xx + 1 need a white cell in rows yy or yy + 1. VB's Or evaluates both
                    ' sides, so every index is read.
                    If arr(xx, yy) = 0 Or arr(xx, (yy + 1)) = 0 Then

                        If arr((xx + 1), yy) = 0 Or arr((xx + 1), (yy + 1)) = 0 Then

                            erase1 = 0

                            ' Here xx2 walks x offsets up to stpsx and yy2 walks y offsets up to
                            ' stpsy. The block interior spans (xx + 1, yy + 1) to (xx + stpsx, yy
                            ' + stpsy).
                            For xx2 = 1 To stpsx
                                For yy2 = 1 To stpsy
                                    ' arr holds 0 or 1, so the sum is the number of dark pixels in
                                    ' the block interior. Zero means there is nothing to erase.
                                    erase1 = erase1 + arr((xx + xx2), (yy + yy2))
                                Next
                            Next

                            If erase1 > 0 Then

                                erase2 = True

                                ' And evaluates all four operands, so all four outer corners are
                                ' read even after one of them fails.
                                If arr(xx, yy) = 0 And arr((xx + (stpsx + 1)), yy) = 0 And arr(xx, (yy + (stpsy + 1))) = 0 And arr((xx + (stpsx + 1)), (yy + (stpsy + 1))) = 0 Then

                                    For xx2 = 1 To stpsx


                                        ' Row yy + 1 is the first interior row, so the top
                                        ' "border" pair passes when either the outer row or the
                                        ' block's first row is white in that column. Exit For
                                        ' leaves only the xx2 loop.
                                        If arr((xx + xx2), yy) = 0 Or arr((xx + xx2), (yy + 1)) = 0 Then

                                        Else
                                            erase2 = False
                                            Exit For
                                        End If

                                        ' The bottom pair is the last interior row (yy + stpsy)
                                        ' and the row just outside the block (yy + stpsy + 1).
                                        If arr((xx + xx2), (yy + (stpsy + 1))) = 0 Or arr((xx + xx2), (yy + stpsy)) = 0 Then

                                        Else
                                            erase2 = False
                                            Exit For
                                        End If

                                    Next

                                    If erase2 = True Then


                                        For yy2 = 1 To stpsy

                                            ' The left pair is column xx and the first interior
                                            ' column xx + 1, checked for each interior row.
                                            If arr(xx, (yy + yy2)) = 0 Or arr((xx + 1), (yy + yy2)) = 0 Then

                                            Else
                                                erase2 = False
                                                Exit For
                                            End If


                                            ' The right pair is the last interior column xx +
                                            ' stpsx and the column just outside the block.
                                            If arr((xx + (stpsx + 1)), (yy + yy2)) = 0 Or arr((xx + (stpsx)), (yy + yy2)) = 0 Then

                                            Else
                                                erase2 = False
                                                Exit For
                                            End If

                                        Next

                                        If erase2 = True Then

                                            count = 0
                                            For xx2 = 1 To stpsx
                                                For yy2 = 1 To stpsy

                                                    If arr((xx + xx2), (yy + yy2)) = 1 Then count = count + 1

                                                Next
                                            Next


                                            ' For example, a 3 by 3 block with 2 dark pixels (2 <
                                            ' 6) is erased, while one with 6 dark pixels is kept.
                                            If count > 0 And count < threshold Then

                                                For xx2 = 1 To stpsx
                                                    For yy2 = 1 To stpsy

                                                        ' The bitmap and the map are updated together.
                                                        ' Blocks later in this pass, and later passes, see
                                                        ' these pixels as white.
                                                        If arr((xx + xx2), (yy + yy2)) = 1 Then bmpdespeck.SetPixel((xx + xx2), (yy + yy2), Color.White) : arr((xx + xx2), (yy + yy2)) = 0

                                                    Next
                                                Next

                                            End If


                                        End If

                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Next

            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function

    Function redeye(startpoint As Point, endpoint As Point) As Boolean


        Try


            Dim xxx, yyy, red, green, blue As Integer
            Dim colorPixel2, colorinput As Color

            'Do inputs
            red = 0 : green = 0 : blue = 0

            Dim amount As Single = 0
            Dim difference As Integer = 5
            Dim redgreen As Single = 1.5

            Dim n As Integer

            n = 0

            ' The ellipse is inscribed in the rectangle from startpoint to endpoint, and endpoint
            ' is taken as the lower-right corner.
            Dim jRec As New Rectangle(startpoint.X, startpoint.Y, (endpoint.X - startpoint.X), (endpoint.Y - startpoint.Y))


            Dim jPath As New GraphicsPath

            jPath.AddEllipse(jRec)
            Dim reg_ellipse As New Region(jPath)

            ' The bounds are inclusive, so the loop covers one column and one row past the
            ' rectangle, and IsVisible keeps only pixels inside the ellipse. GetPixel outside temp
            ' throws; the function then returns False, and any pixels already changed stay
            ' changed.
            For xxx = jRec.X To jRec.X + jRec.Width

                For yyy = jRec.Y To jRec.Y + jRec.Height

                    If reg_ellipse.IsVisible(xxx, yyy) Then

                        colorinput = temp.GetPixel(xxx, yyy)
                        red = colorinput.R
                        green = colorinput.G
                        blue = colorinput.B

                        ' A pixel counts as red when red exceeds 1.5 times both green and blue.
                        ' For example, (200, 60, 50) passes, since 200 > 90 and 200 > 75.
                        If red > (green * redgreen) And red > (blue * redgreen) Then

                            Dim dif As Integer = 0

                            ' Here red is above 1.5 times green, so red > green holds and red is
                            ' pulled down to green's level. In the example, dif is 140 and the
                            ' pixel becomes (60, 60, 50). Alpha is set to 255.
                            If red > green Then
                                dif = red - green
                            ElseIf red > blue Then
                                dif = red - blue
                            End If

                            If dif > 0 Then
                                colorPixel2 = Color.FromArgb(255, red - dif, green, blue)
                                temp.SetPixel(xxx, yyy, colorPixel2)
                            End If

                        ElseIf red > 180 And (green + blue) > 150 Then

                            temp.SetPixel(xxx, yyy, Color.White)

                        End If

                    End If

                Next

            Next
            reg_ellipse.Dispose()
            jPath.Dispose()

            Return True


        Catch ex As Exception

            Return False

        End Try

    End Function


    Private Sub LabelDisplaysize_Click(sender As System.Object, e As System.EventArgs) Handles LabelDisplaysize.Click
        changedisplaymode()
    End Sub
    Private Sub LabelLimitedVersion_Click(sender As System.Object, e As System.EventArgs) Handles LabelLimitedVersion.Click
        Dim limitedmsg As String = "The limited version excludes the many markup and edit functions.  For the full version of Obvodor please visit www.vendor.example."
        Dim aButtonPressedResult = MessageBox.Show(limitedmsg, "Obvodor", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub Opacity50ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Opacity50ToolStripMenuItem.Click

        ' Cancel or an empty entry returns "". That case only hides frmMarkup, with no message.
        Dim transparencyinput As String = InputBox("Please enter an opacity value " + vbCrLf + "between 10 and 100." + vbCrLf + "10 is almost totally transparent; 100 is fully opaque.", "Transparency", "50")
        Dim transparencyValue As Integer
        If transparencyinput = "" Then


            frmMarkup.Visible = False
            Exit Sub


        Else


            ' Input that is not numeric leaves transparencyValue at 0, which fails the range test
            ' and shows the error. CInt rounds decimals, so "50.7" becomes 51. The range test
            ' accepts 2 to 100.
            If IsNumeric(transparencyinput) Then transparencyValue = CInt(transparencyinput)
            If transparencyValue > 1 And transparencyValue < 101 Then

                ' This maps percent to an alpha value from 0 to 255, rounded on assignment. 50
                ' gives 127.5, which becomes 128, and 100 gives 255.
                transparencyValue = transparencyValue * 2.55
                If transparencyValue > 252 Then
                    transparencyValue = 255
                End If
                ' A result of 2 resets operationtype and option 12 and returns without saving the
                ' page or enabling undo. Any other result falls through to save the page, enable
                ' undo and refresh.
                If RenderTransparent(frmMain.ColorDialog1.Color, transparencyValue) = 2 Then

                    operationtype = ""

                    frmMarkup.RadioButtonOptions12.Checked = True

                    Exit Sub

                End If


            Else

                frmMarkup.Visible = False


                MessageBox.Show("Incorrect value.", "Transparency", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub

            End If
            Application.DoEvents()
            frmMain.savetemppage()


            frmMain.ButtonMenuUndo.Enabled = True

            frmMain.PictureBox2.Refresh()

        End If

    End Sub
    Private Sub Transparency100ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Transparency100ToolStripMenuItem.Click


        ' Cancelling the colour dialog resets operationtype and option 12 before anything is
        ' drawn.
        If frmMain.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then


        Else
            operationtype = ""


            frmMarkup.RadioButtonOptions12.Checked = True

            Exit Sub
        End If


        ' Alpha 0 is passed here. As in the opacity handler, a result of 2 skips the save and the
        ' undo enable.
        If RenderTransparent(frmMain.ColorDialog1.Color, 0) = 2 Then
            Exit Sub
        End If

        Application.DoEvents()
        frmMain.savetemppage()

        frmMain.ButtonMenuUndo.Enabled = True

        frmMain.PictureBox2.Refresh()

    End Sub
    Private Sub ContrastToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContrastToolStripMenuItem.Click

        ' Undo is disabled before the edit runs, and pending markups (mCount above zero) are saved
        ' first so the edit applies to them. The sharpen, blur, darken and brighten handlers
        ' follow the same order.
        frmMain.ButtonMenuUndo.Enabled = False
        If mCount > 0 Then frmMain.savemarkup()

        frmMain.runcontrast()

    End Sub
    Private Sub SharpenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SharpenToolStripMenuItem.Click

        frmMain.ButtonMenuUndo.Enabled = False
        If mCount > 0 Then frmMain.savemarkup()
        frmMain.sharpen_blur("SHARPEN")


    End Sub


    Private Sub BlurToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BlurToolStripMenuItem.Click

        frmMain.ButtonMenuUndo.Enabled = False
        If mCount > 0 Then frmMain.savemarkup()
        frmMain.sharpen_blur("BLUR")

    End Sub
    Private Sub CancelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        frmMain.PictureBox2.Cursor = Cursors.Default
        helpmessage = vbCrLf

        frmMarkup.Label1.Text = ""

        frmMarkup.Hide()

    End Sub

    Private Sub DarkenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DarkenToolStripMenuItem.Click


        ' Cancel gives an empty string and non-numeric text makes CSng throw. Both are caught and
        ' exit silently.
        Dim stranswer As String = InputBox("Please enter a value between 1.1 and 2.5. The higher the number the darker the image", "Darken", "1.50")

        Dim savescaleamount As Single = 0.0


        Try
            ' The accepted range is wider than the prompt says: anything from -1.01 to 4.0 passes.
            If CSng(stranswer) > 4.0 Or CSng(stranswer) < -1.01 Then

                Exit Sub

            End If

            ' The factor becomes a percent change. 1.50 gives 150 - 100 = 50, and 1.0 gives 0.
            savescaleamount = CSng(stranswer) * 100.0
            savescaleamount = savescaleamount - 100.0

        Catch ex As Exception

            Exit Sub

        End Try


        frmMain.ButtonMenuUndo.Enabled = False
        If mCount > 0 Then frmMain.savemarkup()
        frmMain.rundarkenbrighten(savescaleamount)


    End Sub

    Private Sub BrightenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BrightenToolStripMenuItem.Click


        Dim stranswer As String = InputBox("Please enter a value between 1.1 and 6. The higher the number the lighter the image", "Brighten", "1.50")

        Dim savescaleamount As Single = 0.0

        Try
            ' Brighten accepts -1.01 to 6.0. It computes the amount the same way as darken but
            ' passes it negated, so 1.50 sends -50.
            If CSng(stranswer) > 6.0 Or CSng(stranswer) < -1.01 Then

                Exit Sub

            End If

            savescaleamount = CSng(stranswer) * 100.0
            savescaleamount = savescaleamount - 100.0

        Catch ex As Exception

            Exit Sub

        End Try

        frmMain.ButtonMenuUndo.Enabled = False
        If mCount > 0 Then frmMain.savemarkup()
        frmMain.rundarkenbrighten(-savescaleamount)


    End Sub
    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
    End Sub
    Private Sub OpenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        frmMain.openfile()
    End Sub


    Private Sub RecentFilesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RecentFilesToolStripMenuItem.Click

    End Sub

    Private Sub NextFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NextFileToolStripMenuItem.Click
        ' The direction is +1 for the next file and -1 for the prior one. The returned value is
        ' not acted on.
        If frmMain.NextPrior(1) = True Then

        End If
    End Sub

    Private Sub PriorFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PriorFileToolStripMenuItem.Click
        If frmMain.NextPrior(-1) = True Then

        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        frmMain.savefile()
    End Sub
    Private Sub PrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' The print call receives the current file path and True.
        frmMain.printimage(currentfile, True)
    End Sub

    Private Sub RestoreEditsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RestoreEditsToolStripMenuItem.Click
        Try
            ' operationtype is set first, so it is already in place when initiateoptionspanel
            ' runs. Any exception is reported only by a beep.
            operationtype = "utils"
            frmMarkup.initiateoptionspanel()
        Catch ex As Exception
            Beep()

        End Try
    End Sub

    Private Sub CopyFileNameToClipboardToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyFileNameToClipboardToolStripMenuItem.Click
        ' Clipboard.SetText raises an exception when currentfile is Nothing or empty, and there is
        ' no handler here.
        Clipboard.SetText(currentfile)
    End Sub
    Private Sub OpenBlankSheetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenBlankSheetToolStripMenuItem.Click
        frmMain.createblanksheet()
    End Sub
    Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Try
            ' A False result from confirmclose leaves the file open.
            If Not frmMain.confirmclose() Then Exit Sub

            frmMain.closefile()
        Catch ex As Exception
            Beep()
        End Try
    End Sub


    Private Sub ImageDriverToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImageDriverToolStripMenuItem.Click


        Dim msg As String
        msg = "You can use Obvodor as an image driver.  The driver allows you to convert any printable object to a Tiff or PDF, etc. file. It is a two-step process. (Use this option also to convert PDF to Tiff.)"
        msg = msg + vbCrLf + vbCrLf
        msg = msg + "1. Open the file in the file's native application."
        msg = msg + vbCrLf
        msg = msg + "2. Select the Print option and choose 'Microsoft XPS Document Writer' as the printer.  Click Print button."
        msg = msg + vbCrLf
        msg = msg + "3. In the 'File name' field select the output folder and enter a file name with the .xps extension.  The 'Save type as' option must be set to .xps (not .oxps). Press Save button."
        msg = msg + vbCrLf
        msg = msg + "4. Wait while the system completes the conversion.  If nothing happen, you may need to release a flickering icon at the bottom of the screen."
        msg = msg + vbCrLf
        msg = msg + "5. When the 'print' process is completed, open the .xps file in the Obvodor Image Viewer.  In the 'Open file' dialog Extension dropdown list, select 'XPS as Tiff - Monochrome' or 'XPS as Tiff - Color'. Press 'Open' button."
        msg = msg + vbCrLf
        msg = msg + "6. The file now opens and has already been saved as a Tiff.  The xps file is deleted.  The conversion is complete.  Optionally, do markups, or change the file to a format other than Tiff."

        MessageBox.Show(msg, "Image driver instructions", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


    Private Sub Recent1_Click(sender As System.Object, e As System.EventArgs) Handles Recent1.Click
        ' Each recent-file item uses a fixed slot, from index 0 for Recent1 to index 5 for
        ' Recent6, so arrayrecentfiles needs at least six entries. The dialog's FileName is set
        ' before the open so the two agree.
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(0)
        frmMain.openfileprelim(arrayrecentfiles(0))
    End Sub

    Private Sub Recent2_Click(sender As System.Object, e As System.EventArgs) Handles Recent2.Click
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(1)
        frmMain.openfileprelim(arrayrecentfiles(1))
    End Sub

    Private Sub Recent3_Click(sender As System.Object, e As System.EventArgs) Handles Recent3.Click
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(2)
        frmMain.openfileprelim(arrayrecentfiles(2))
    End Sub

    Private Sub Recent4_Click(sender As System.Object, e As System.EventArgs) Handles Recent4.Click
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(3)
        frmMain.openfileprelim(arrayrecentfiles(3))
    End Sub

    Private Sub Recent5_Click(sender As System.Object, e As System.EventArgs) Handles Recent5.Click
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(4)
        frmMain.openfileprelim(arrayrecentfiles(4))
    End Sub

    Private Sub Recent6_Click(sender As System.Object, e As System.EventArgs) Handles Recent6.Click
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(5)
        frmMain.openfileprelim(arrayrecentfiles(5))
    End Sub

    Private Sub ContextMenuStripFile_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripFile.Opening
        Recent1.Text = ""
        Recent2.Text = ""
        Recent3.Text = ""
        Recent4.Text = ""
        Recent5.Text = ""
        Recent6.Text = ""

        ' A slot holding Nothing or "" shows as a blank menu item, and clicking it passes that
        ' value to openfileprelim.
        Recent1.Text = arrayrecentfiles(0)
        Recent2.Text = arrayrecentfiles(1)
        Recent3.Text = arrayrecentfiles(2)
        Recent4.Text = arrayrecentfiles(3)
        Recent5.Text = arrayrecentfiles(4)
        Recent6.Text = arrayrecentfiles(5)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Try
            ' Hiding frminvisible may fail, and that is ignored.
            frminvisible.Hide()
        Catch ex As Exception

        End Try
        ' Nothing is copied here. The handler only sets a cross cursor and stores "crop" in
        ' operationtype.
        PictureBox2.Cursor = Cursors.Cross
        operationtype = "crop"
    End Sub

    Private Sub ContextMenuStripCopy_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripCopy.Opening
        Try
            ' Copy is enabled only when an image is loaded, and Paste only when the clipboard
            ' holds an image. If the clipboard check throws, Paste is disabled.
            CopyToolStripMenuItem.Enabled = img IsNot Nothing
            PasteToolStripMenuItem.Enabled = Clipboard.ContainsImage()
        Catch ex As Exception
            PasteToolStripMenuItem.Enabled = False
        End Try
    End Sub
End Class
