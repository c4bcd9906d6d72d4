' Builds the floating edit form for whichever annotation is selected, and recolours the working
' page. openResizeForm reads the selected item's kind from mOptions and a few of its mArray
' settings. It shows and stacks only the controls for that kind, sizes the form to fit, and places
' it beside the item by scaling the item's path bounds from image pixels to display pixels.
' colorize asks for a colour, draws the working page temp through a ColorMatrix into a grey-scale
' image shifted by that colour, swaps the result into temp and gt, saves the page and enables
' undo. Both work on state shared across Form1: currentitem, the item arrays, img, temp, gt and
' newbmp.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Imports BitMiracle.LibTiff.Classic


Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Every branch indexes mOptions, mArray, mPaths and, for images and barcodes, mImage with
    ''' currentitem, so it must already point at a valid item. The same frmresize instance is
    ''' reconfigured on each call, so control states left by the previous item are reset before the
    ''' per-kind layout.
    ''' </summary>
    Public Sub openResizeForm()

        Dim bounds As RectangleF
        Dim screenpoint As Integer
        Dim screenloc As Point

        ' The pending operation is cleared before the layout changes, and again at the end.
        frmresize.op = ""

        ' This default height is kept only when the kind matches none of the Case branches below.
        frmresize.Height = 502
        ' stp scales with the page resolution at 6 per 100 dpi: a 300 dpi page gives 18 and a 200
        ' dpi page gives 12.
        frmresize.stp = CType(6 * img.HorizontalResolution / 100, Integer)

        ' Reset block: the four buttons at the top start shown, every optional button and label
        ' starts hidden, and the plus/minus buttons start enabled. GroupBox1.Visible is not reset
        ' here; each Case below sets it itself.
        frmresize.Button12.Visible = True
        frmresize.Button6.Visible = True
        frmresize.Button3.Visible = True
        frmresize.Button9.Visible = True
        frmresize.Button0.Visible = False
        frmresize.ButtonOpacity.Visible = False
        frmresize.ButtonColor.Visible = False
        frmresize.ButtonThickness.Visible = False
        frmresize.ButtonText.Visible = False
        frmresize.ButtonFill.Visible = False
        frmresize.ButtonWhite.Visible = False
        frmresize.ButtonArrows.Visible = False
        frmresize.ButtonAdjustments.Visible = False
        frmresize.ButtonRotate_Dash.Visible = False
        frmresize.ButtonRotatePlus.Visible = False
        ' ButtonRotate_Dash serves both rotation and dash style, so its caption is put back to
        ' "Rotate" here; only the branches that use it for dash style change it.
        frmresize.ButtonRotate_Dash.Text = "Rotate"
        frmresize.ButtonFlip.Visible = False
        frmresize.ButtonThicknessPlus.Visible = False
        frmresize.ButtonThicknessMinus.Visible = False
        frmresize.ButtonOpacityPlus.Visible = False
        frmresize.ButtonOpacityMinus.Visible = False
        frmresize.GroupBox1.Enabled = True
        frmresize.ButtonThicknessPlus.Enabled = True
        frmresize.ButtonThicknessMinus.Enabled = True
        frmresize.ButtonOpacityPlus.Enabled = True
        frmresize.ButtonOpacityMinus.Enabled = True

        frmresize.ButtonBend.Visible = False
        frmresize.ButtonBendPlus.Visible = False
        frmresize.ButtonBendMinus.Visible = False
        frmresize.ButtonBendPlus.Enabled = True
        frmresize.ButtonBendMinus.Enabled = True
        frmresize.LabelOpacity.Visible = False
        frmresize.LabelThickness.Visible = False
        frmresize.LabelBend.Visible = False

        ' Curved text renames this label to "Angle", so the caption is restored for every other
        ' kind.
        frmresize.LabelThickness.Text = "Thickness"

        ' Layout rows are 34 px apart (14, 48, 82, 116, ...), and each label sits 6 px below its
        ' button. Kinds that show GroupBox1 start their rows at 174, below the box. Each branch
        ' also picks the form height that the shared bottom buttons are placed from after the
        ' Select.
        Select Case mOptions(currentitem)
            Case "outline"

                frmresize.GroupBox1.Visible = True
                frmresize.ButtonColor.Visible = True
                frmresize.ButtonColor.Top = 242
                frmresize.ButtonFill.Visible = True
                frmresize.ButtonFill.Top = 276
                frmresize.ButtonThickness.Visible = True
                frmresize.ButtonThicknessPlus.Visible = True
                frmresize.ButtonThicknessMinus.Visible = True
                frmresize.ButtonThickness.Top = 174
                frmresize.ButtonThicknessPlus.Top = 174
                frmresize.ButtonThicknessMinus.Top = 174
                frmresize.LabelThickness.Visible = True
                frmresize.LabelThickness.Top = 180

                ' A value of 4 gets opacity plus a narrowed Rotate button with its plus button.
                ' Values above 4 get flip and adjustments instead. Anything below 4 gets opacity
                ' and a full-width button captioned for dash style.
                If mArray(currentitem, 3) = 4 Then
                    frmresize.ButtonOpacity.Visible = True
                    frmresize.ButtonOpacityPlus.Visible = True
                    frmresize.ButtonOpacityMinus.Visible = True
                    frmresize.ButtonOpacity.Top = 208
                    frmresize.ButtonOpacityPlus.Top = 208
                    frmresize.ButtonOpacityMinus.Top = 208
                    frmresize.LabelOpacity.Visible = True
                    frmresize.LabelOpacity.Top = 214
                    frmresize.ButtonRotate_Dash.Visible = True
                    frmresize.ButtonRotate_Dash.Top = 310
                    ' Width 134 leaves room for ButtonRotatePlus on the same row; 165 is the full
                    ' width, used when the plus button is hidden.
                    frmresize.ButtonRotate_Dash.Width = 134
                    frmresize.ButtonRotatePlus.Top = 310
                    frmresize.ButtonRotatePlus.Visible = True
                ElseIf mArray(currentitem, 3) > 4 Then
                    frmresize.ButtonFlip.Visible = True
                    frmresize.ButtonFlip.Top = 208
                    frmresize.ButtonAdjustments.Visible = True
                    frmresize.ButtonAdjustments.Top = 310
                Else
                    frmresize.ButtonOpacity.Visible = True
                    frmresize.ButtonOpacityPlus.Visible = True
                    frmresize.ButtonOpacityMinus.Visible = True
                    frmresize.ButtonOpacity.Top = 208
                    frmresize.ButtonOpacityPlus.Top = 208
                    frmresize.ButtonOpacityMinus.Top = 208
                    frmresize.LabelOpacity.Visible = True
                    frmresize.LabelOpacity.Top = 214

                    frmresize.ButtonRotate_Dash.Text = "Dash style"
                    frmresize.ButtonRotate_Dash.Top = 310
                    frmresize.ButtonRotate_Dash.Visible = True
                    frmresize.ButtonRotate_Dash.Width = 165
                End If

                frmresize.Height = 510

            Case "text"

                frmresize.GroupBox1.Visible = False
                frmresize.ButtonText.Visible = True
                frmresize.ButtonText.Top = 14
                frmresize.ButtonColor.Visible = True
                frmresize.ButtonColor.Top = 48
                frmresize.ButtonRotate_Dash.Visible = True
                frmresize.ButtonRotate_Dash.Text = "Rotate"
                frmresize.ButtonRotate_Dash.Top = 48

                ' Only when mArray(currentitem, 16) is 0 is the rotate plus button shown next to a
                ' narrowed Rotate button; any other value gives the full-width button alone.
                If mArray(currentitem, 16) = 0 Then
                    frmresize.ButtonRotate_Dash.Width = 134
                    frmresize.ButtonRotatePlus.Top = 48
                    frmresize.ButtonRotatePlus.Visible = True
                    frmresize.ButtonRotatePlus.Visible = True
                Else
                    frmresize.ButtonRotate_Dash.Width = 165
                End If
                ' Text, path, line, curved text and freehand disable GroupBox1 after hiding it.
                ' Image, barcode, highlight and redact keep the Enabled = True from the reset.
                frmresize.GroupBox1.Enabled = False
                frmresize.Height = 248

            Case "path"

                ' With no group box, the path rows start at 14, and seven rows end with the
                ' dash-style button at 218.
                frmresize.GroupBox1.Visible = False

                'thickness
                frmresize.ButtonThickness.Visible = True
                frmresize.ButtonThicknessPlus.Visible = True
                frmresize.ButtonThicknessMinus.Visible = True
                frmresize.ButtonThickness.Top = 14
                frmresize.ButtonThicknessPlus.Top = 14
                frmresize.ButtonThicknessMinus.Top = 14
                frmresize.LabelThickness.Visible = True
                frmresize.LabelThickness.Top = 20
                'opacity
                frmresize.ButtonOpacity.Visible = True
                frmresize.ButtonOpacityPlus.Visible = True
                frmresize.ButtonOpacityMinus.Visible = True
                frmresize.ButtonOpacity.Top = 48
                frmresize.ButtonOpacityPlus.Top = 48
                frmresize.ButtonOpacityMinus.Top = 48
                frmresize.LabelOpacity.Visible = True
                frmresize.LabelOpacity.Top = 54

                frmresize.ButtonColor.Visible = True
                frmresize.ButtonColor.Top = 82
                frmresize.ButtonFill.Visible = True
                frmresize.ButtonFill.Top = 116

                frmresize.ButtonAdjustments.Visible = True
                frmresize.ButtonAdjustments.Top = 150

                frmresize.ButtonArrows.Visible = True
                frmresize.ButtonArrows.Top = 184
                frmresize.ButtonRotate_Dash.Text = "Dash Style"
                frmresize.ButtonRotate_Dash.Top = 218
                frmresize.ButtonRotate_Dash.Visible = True
                frmresize.ButtonRotate_Dash.Width = 165
                frmresize.GroupBox1.Enabled = False
                frmresize.Height = 418

            Case "line"

                frmresize.GroupBox1.Visible = False

                'thickness
                frmresize.ButtonThickness.Visible = True
                frmresize.ButtonThicknessPlus.Visible = True
                frmresize.ButtonThicknessMinus.Visible = True
                frmresize.ButtonThickness.Top = 14
                frmresize.ButtonThicknessPlus.Top = 14
                frmresize.ButtonThicknessMinus.Top = 14
                frmresize.LabelThickness.Visible = True
                frmresize.LabelThickness.Top = 20
                'opacity
                frmresize.ButtonOpacity.Visible = True
                frmresize.ButtonOpacityPlus.Visible = True
                frmresize.ButtonOpacityMinus.Visible = True
                frmresize.ButtonOpacity.Top = 48
                frmresize.ButtonOpacityPlus.Top = 48
                frmresize.ButtonOpacityMinus.Top = 48
                frmresize.LabelOpacity.Visible = True
                frmresize.LabelOpacity.Top = 54

                ' Lines with mArray(currentitem, 5) below 12 get a bend row plus the arrows and
                ' dash-style rows. At 12 and above, only colour and adjustments are shown, moved
                ' up into the bend row's place, and the form is shorter.
                If mArray(currentitem, 5) < 12 Then
                    frmresize.ButtonBend.Visible = True
                    frmresize.ButtonBendPlus.Visible = True
                    frmresize.ButtonBendMinus.Visible = True
                    frmresize.ButtonBendPlus.Enabled = True
                    frmresize.ButtonBendMinus.Enabled = True
                    frmresize.ButtonBend.Top = 82
                    frmresize.ButtonBendPlus.Top = 82
                    frmresize.ButtonBendMinus.Top = 82
                    frmresize.LabelBend.Visible = True
                    frmresize.LabelBend.Top = 88

                    frmresize.ButtonColor.Visible = True
                    frmresize.ButtonColor.Top = 116

                    frmresize.ButtonAdjustments.Visible = True
                    frmresize.ButtonAdjustments.Top = 150

                    frmresize.ButtonArrows.Visible = True
                    frmresize.ButtonArrows.Top = 184
                    frmresize.ButtonRotate_Dash.Text = "Dash Style"
                    frmresize.ButtonRotate_Dash.Top = 218
                    frmresize.ButtonRotate_Dash.Visible = True
                    frmresize.ButtonRotate_Dash.Width = 165

                    frmresize.Height = 422
                Else
                    frmresize.ButtonColor.Visible = True
                    frmresize.ButtonColor.Top = 82
                    frmresize.ButtonAdjustments.Visible = True
                    frmresize.ButtonAdjustments.Top = 116

                    frmresize.Height = 320
                End If

                frmresize.GroupBox1.Enabled = False

            Case "image"

                frmresize.GroupBox1.Visible = True
                ' Images and barcodes pass their bitmap size to the form.
                frmresize.imagesize = mImage(currentitem).Size

                frmresize.ButtonOpacity.Visible = True
                frmresize.ButtonOpacityPlus.Visible = True
                frmresize.ButtonOpacityMinus.Visible = True
                frmresize.ButtonOpacity.Top = 174
                frmresize.ButtonOpacityPlus.Top = 174
                frmresize.ButtonOpacityMinus.Top = 174
                frmresize.LabelOpacity.Visible = True
                frmresize.LabelOpacity.Top = 180

                frmresize.ButtonWhite.Visible = True
                frmresize.ButtonWhite.Top = 208

                frmresize.ButtonRotate_Dash.Visible = True
                frmresize.ButtonRotate_Dash.Top = 242
                frmresize.ButtonRotate_Dash.Width = 165

                frmresize.ButtonFlip.Top = 276
                frmresize.ButtonFlip.Visible = True

                ' Button9 and Button3 are hidden for images and barcodes, and Button0 is shown
                ' only for images.
                frmresize.Button9.Visible = False
                frmresize.Button3.Visible = False

                frmresize.Button0.Visible = True
                frmresize.Height = 476

            Case "barcode"
                frmresize.GroupBox1.Visible = True
                frmresize.imagesize = mImage(currentitem).Size
                frmresize.ButtonRotate_Dash.Visible = True
                frmresize.ButtonRotate_Dash.Top = 174
                frmresize.ButtonRotate_Dash.Width = 165
                frmresize.Button9.Visible = False
                frmresize.Button3.Visible = False
                frmresize.Height = 374

            Case "curved text"

                frmresize.GroupBox1.Visible = False

                frmresize.ButtonBend.Visible = True
                frmresize.ButtonBendPlus.Visible = True
                frmresize.ButtonBendMinus.Visible = True
                frmresize.ButtonBendPlus.Enabled = True
                frmresize.ButtonBendMinus.Enabled = True
                frmresize.ButtonBend.Top = 14
                frmresize.ButtonBendPlus.Top = 14
                frmresize.ButtonBendMinus.Top = 14
                frmresize.LabelBend.Visible = True
                frmresize.LabelBend.Top = 20

                ' Curved text reuses the thickness plus/minus buttons and their label as an angle
                ' control, while ButtonThickness itself stays hidden.
                frmresize.LabelThickness.Text = "Angle"
                frmresize.ButtonThicknessPlus.Visible = True
                frmresize.ButtonThicknessMinus.Visible = True
                frmresize.ButtonThicknessPlus.Top = 48
                frmresize.ButtonThicknessMinus.Top = 48
                frmresize.LabelThickness.Visible = True
                frmresize.LabelThickness.Top = 54

                frmresize.ButtonOpacity.Visible = True
                frmresize.ButtonOpacityPlus.Visible = True
                frmresize.ButtonOpacityMinus.Visible = True
                frmresize.ButtonOpacity.Top = 82
                frmresize.ButtonOpacityPlus.Top = 82
                frmresize.ButtonOpacityMinus.Top = 82
                frmresize.LabelOpacity.Visible = True
                frmresize.LabelOpacity.Top = 88

                frmresize.ButtonFlip.Visible = True
                frmresize.ButtonFlip.Top = 116

                frmresize.ButtonText.Visible = True
                frmresize.ButtonText.Top = 150

                frmresize.GroupBox1.Enabled = False
                frmresize.Height = 354

            Case "freehand"

                frmresize.GroupBox1.Visible = False

                'thickness
                frmresize.ButtonThickness.Visible = True
                frmresize.ButtonThicknessPlus.Visible = True
                frmresize.ButtonThicknessMinus.Visible = True
                frmresize.ButtonThickness.Top = 14
                frmresize.ButtonThicknessPlus.Top = 14
                frmresize.ButtonThicknessMinus.Top = 14
                frmresize.LabelThickness.Visible = True
                frmresize.LabelThickness.Top = 20
                'opacity
                frmresize.ButtonOpacity.Visible = True
                frmresize.ButtonOpacityPlus.Visible = True
                frmresize.ButtonOpacityMinus.Visible = True
                frmresize.ButtonOpacity.Top = 48
                frmresize.ButtonOpacityPlus.Top = 48
                frmresize.ButtonOpacityMinus.Top = 48
                frmresize.LabelOpacity.Visible = True
                frmresize.LabelOpacity.Top = 56

                frmresize.ButtonColor.Visible = True
                frmresize.ButtonColor.Top = 82

                frmresize.ButtonArrows.Visible = True
                frmresize.ButtonArrows.Top = 116

                frmresize.ButtonFill.Visible = True
                frmresize.ButtonFill.Top = 150

                frmresize.GroupBox1.Enabled = False
                frmresize.Height = 354

            Case "highlight"

                frmresize.GroupBox1.Visible = True
                frmresize.ButtonColor.Visible = True
                frmresize.ButtonColor.Top = 174
                frmresize.Height = 378

            Case "redact"

                ' A redact item whose mArray(currentitem, 17) is 0 gets the same group-box layout
                ' as highlight. Any other value gives a 200 px form holding only the colour
                ' button.
                If mArray(currentitem, 17) = 0 Then
                    frmresize.GroupBox1.Visible = True
                    frmresize.ButtonColor.Visible = True
                    frmresize.ButtonColor.Top = 174
                    frmresize.Height = 378
                Else
                    frmresize.GroupBox1.Visible = False
                    frmresize.ButtonColor.Visible = True
                    frmresize.ButtonColor.Top = 20
                    frmresize.Height = 200
                End If
        End Select

        ' An opacity value of 255 or 0 in mArray(currentitem, 4) disables only the plus button;
        ' the minus button keeps the Enabled = True from the reset.
        If mArray(currentitem, 4) = 255 Or mArray(currentitem, 4) = 0 Then
            frmresize.ButtonOpacityPlus.Enabled = False
        End If

        ' The bottom buttons and Label1 follow the height chosen above. For a text item (height
        ' 248), they land at 104 and 138.
        frmresize.ButtonBringtofront.Top = frmresize.Height - 144
        frmresize.ButtonDelete.Top = frmresize.Height - 144

        frmresize.Label1.Top = frmresize.Height - 110
        frmresize.Label1.BorderStyle = BorderStyle.None

        ' This gives the screen position of the displayed page's top-left corner, the origin for
        ' placing the form.
        screenloc = PictureBox2.PointToScreen(New Point(0, 0))

        ' ratiox and ratioy are image pixels per displayed pixel: a 2480 px page shown 827 px wide
        ' gives about 3. They are class fields, so they stay set after this call.
        ratiox = CType(img.Width / PictureBox2.Image.Width, Single)
        ratioy = CType(img.Height / PictureBox2.Image.Height, Single)

        ' The path bounds are in image pixels; dividing by the ratios turns them into offsets
        ' inside PictureBox2.
        bounds = mPaths(currentitem).GetBounds

        ' The form opens 50 px right of the item's right edge. Bounds X 600 and width 300 at
        ' ratiox 3, with the picture box at screen x 200, give 200 + 300 + 50 = 550.
        frmresize.Left = CType(screenloc.X + (bounds.X + bounds.Width) / ratiox + 50, Integer)
        ' Aims 100 px above the item's top on screen. For example, bounds.Y 900 with ratioy 3 and the
        ' picture box at screen y 100 gives 300.
        screenpoint = CType(screenloc.Y + bounds.Y / ratioy - 100, Integer)

        ' The form height of 510 with screenpoint 700 on a 1080 px screen moves the form up to
        ' 570. This step runs before the check below, so a form taller than the screen goes
        ' negative here and then ends at 8.
        If screenpoint + frmresize.Height > screenheight Then
            screenpoint = screenheight - frmresize.Height
        End If

        If screenpoint < 0 Then
            screenpoint = 8
        End If

        frmresize.Top = screenpoint

        ' Image kinds get the drag grip beside them.
        panelresizeplace(currentitem)
        ' PanelResize is shown only for images, barcodes and curved text, and hidden for every
        ' other kind.
        PanelResize.Visible = mOptions(currentitem) = "image" Or mOptions(currentitem) = "barcode" Or mOptions(currentitem) = "curved text"

        ' The form is shown only after its layout and position are final.
        frmresize.Show()

        PictureBox2.Refresh()

        ' op is cleared again after Show and the repaint, so no value set during them remains when
        ' the method returns.
        frmresize.op = ""
        frmresize.ButtonUtility.Focus()

    End Sub
    ''' <summary>
    ''' Does nothing when the colour dialog is cancelled. On OK, temp is replaced by a one-colour
    ''' version of itself, and the previous page and its Graphics are released.
    ''' </summary>
    Public Sub colorize()

        Dim r, g, b, tolerance As Single
        Dim tint() As Single
        Dim gr As Graphics
        Try

            If frmMain.ColorDialog1.ShowDialog() = DialogResult.OK Then

                Dim clr As System.Drawing.Color = frmMain.ColorDialog1.Color

                ' Each channel is scaled to 0–1 because ColorMatrix works in that range: 255 gives
                ' 1 and 51 gives 0.2.
                r = CType(clr.R / 255, Single)
                g = CType(clr.G / 255, Single)
                b = CType(clr.B / 255, Single)

                tolerance = 0.05
                create_temp()

                ' The fifth matrix row is the translation row, whose values are added to each
                ' output channel after the multiply. Here it adds the chosen colour to R, G and B
                ' and tolerance to alpha, and the trailing 1 is required in that position.
                tint = {r, g, b, tolerance, 1}

                Dim cmpts As Single()()
                Dim cm As ColorMatrix
                Dim ia As ImageAttributes

                ' The first three rows set every output channel to the same weighted sum 0.299R +
                ' 0.587G + 0.114B, which makes the image grey. Alpha passes through, then the tint
                ' is added and the results clamp at 1. With colour (51,102,153) the tint is 0.2,
                ' 0.4, 0.6, so black becomes (51,102,153), and mid-grey 128 (0.502) becomes 0.702,
                ' 0.902 and 1.102, which is (179,230,255).
                cmpts = New Single(4)() _
                {New Single() {0.299, 0.299, 0.299, 0, 0},
                New Single() {0.587, 0.587, 0.587, 0, 0},
                New Single() {0.114, 0.114, 0.114, 0, 0},
                New Single() {0, 0, 0, 1, 0},
                tint}

                cm = New ColorMatrix(cmpts)

                ' The target is 24 bpp with no alpha channel and is cleared to white first.
                newbmp = New Bitmap(temp.Width, temp.Height, PixelFormat.Format24bppRgb)
                gr = Graphics.FromImage(newbmp)
                gr.Clear(Color.White)
                ia = New ImageAttributes
                ia.SetColorMatrix(cm, ColorMatrixFlag.Default,
                    ColorAdjustType.Default)

                ' DrawImage with these ImageAttributes applies the matrix to each pixel as it
                ' copies temp into newbmp.
                gr.DrawImage(temp, New Rectangle(0, 0, img.Width, img.Height), _
                    0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)

                ' The dpi is copied so the recoloured page keeps the resolution of the page it
                ' replaces.
                newbmp.SetResolution(temp.HorizontalResolution, temp.VerticalResolution)

                ' temp gets a copy, because newbmp is disposed below. The old page and the
                ' Graphics bound to it are released once the copy is made.
                Dim oldtemp As Bitmap = temp
                temp = CType(newbmp.Clone, Bitmap)
                If oldtemp IsNot Nothing Then oldtemp.Dispose()
                If gt IsNot Nothing Then gt.Dispose()

                ' gt is rebound to the new temp, so later drawing through gt lands on the
                ' recoloured page.
                gt = Graphics.FromImage(temp)

                ' outputbits records the 24 bpp format of the new page.
                outputbits = 24

                ' The page is saved only after temp and gt point at the new bitmap, and only then
                ' is Undo enabled.
                savetemppage()
                ButtonMenuUndo.Enabled = True

                ' newbmp and gr can be released here because temp now holds its own clone.
                If newbmp IsNot Nothing Then
                    newbmp.Dispose()
                    gr.Dispose()
                End If
            End If
        Catch ex As Exception
            ' Any failure beeps and shows E132.
            Beep()
            ' The status strip shows the code, and whichever of newbmp and gr exist are disposed.
            ToolStripStatusLabelError.Text = "E132"
            If newbmp IsNot Nothing Then
                newbmp.Dispose()
            End If
            If gr IsNot Nothing Then gr.Dispose()
        End Try

    End Sub

End Class
