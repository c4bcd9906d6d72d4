''' <summary>
''' Edits the markup item selected in the main picture. Each handler reads and changes the shared
''' per-item arrays at index currentitem: mOptions gives the kind, mArray holds numeric settings by
''' column, and mPaths, mFonts, mImage and mColors hold the rest. Changes are made directly or
''' through frmMain.movemarkups, and then frmMain.PictureBox2.Refresh repaints the canvas from those
''' arrays, so a change shows only after that refresh. The four resize buttons share the step size
''' stp, and the bdr flag lets their MouseEnter and Paint handlers highlight the border of one
''' button at a time. Hovering a control writes help text to Label1, and closing by the user only
''' hides the window so the same instance is reused.
''' </summary>
Public Class FormResize
    ''' <summary>
    ''' Step in pixels for the resize buttons. Each resize click recomputes it from the image
    ''' resolution, so 8 applies only until the first click. Because it is an Integer, 96 dpi / 25 =
    ''' 3.84 is stored as 4.
    ''' </summary>
    Public stp As Integer = 8
    ''' <summary>
    ''' Its Height/Width ratio sets the new height whenever an image, barcode or curved-text item is
    ''' grown or shrunk, so it must hold that item's proportions before those buttons are used.
    ''' </summary>
    Public imagesize As Size
    Public iteration As Integer = 0
    Dim clr As Color = Color.FromArgb(255, 128, 128, 128)
    Dim pn As New Pen(clr, 5)
    Dim br As Brush = New SolidBrush(clr)
    Dim br2 As Brush = New SolidBrush(Color.White)
    Dim fnt As New Font("Arial", 9)
    ''' <summary>
    ''' Text for Label1, rebuilt from scratch by each MouseEnter handler.
    ''' </summary>
    Dim help As String = ""
    ''' <summary>
    ''' Records the last kind of edit ("text", "color", "fill", "rotate", "white", "arrow",
    ''' "opacity", "width", "adj"). The resize, move, delete and bend handlers and rendershapes set
    ''' it back to an empty string.
    ''' </summary>
    Public op As String = ""
    ''' <summary>
    ''' One-shot flag read by the Button0/3/6/9/12 Paint handlers: the first button painted while it
    ''' is True gets the highlight border and clears it, so every button painted after that gets the
    ''' plain border.
    ''' </summary>
    Dim bdr As Boolean = False
    ''' <summary>
    ''' Pen for the plain border of the resize buttons; pn1 below draws the highlighted one.
    ''' </summary>
    Dim pn2 As New Pen(Color.FromArgb(255, 144, 144, 144), 3)
    Dim pn1 As New Pen(Color.FromArgb(255, 51, 153, 255), 3)
    ''' <summary>
    ''' These four handlers pass stp, positive or negative, in the second or third argument of
    ''' frmMain.movemarkups with zeros elsewhere. They use whatever stp the last resize click left.
    ''' </summary>
    Private Sub Button12x_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMain.movemarkups(currentitem, 0, -stp, 0, 0)
    End Sub
    Private Sub Button6x_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMain.movemarkups(currentitem, 0, stp, 0, 0)
    End Sub
    Private Sub Button9x_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMain.movemarkups(currentitem, -stp, 0, 0, 0)
    End Sub
    Private Sub Button3x_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMain.movemarkups(currentitem, stp, 0, 0, 0)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim font As String
        Dim emSize As Single
        Dim style As String
        Dim myRect As RectangleF
        ' Setting bdr and then refreshing Button12 makes its own Paint handler draw the highlight
        ' border, so the clicked button keeps it.
        op = ""
        bdr = True
        Button12.Refresh()

        ' Holding Ctrl gives a step four times finer. At 300 dpi the step is 300/100 = 3 pixels
        ' with Ctrl and 300/25 = 12 without.
        If Control.ModifierKeys = Keys.Control Then
            stp = img.HorizontalResolution / 100
        Else
            stp = img.HorizontalResolution / 25
        End If
        Try
            ' Text grows by one point. The font name and style are kept, and the style passes
            ' through a String and back on its way into the new Font.
            If mOptions(currentitem) = "text" Then
                font = mFonts(currentitem).Name
                emSize = mFonts(currentitem).Size + 1
                style = CInt(mFonts(currentitem).Style)
                mFonts(currentitem) = New Font(font, emSize, style, GraphicsUnit.Point)
            Else
                ' The new width is the old width plus stp * resolution / 100, and the height is
                ' derived from imagesize so the aspect ratio holds. Example: 300 dpi and stp 12
                ' add 36 pixels, and with imagesize 400x200 the height becomes half the new width.
                ' The path is replaced by a plain rectangle at the same top-left corner.
                If mOptions(currentitem) = "image" Or mOptions(currentitem) = "barcode" Or mOptions(currentitem) = "curved text" Then
                    frmMain.PanelResize.Visible = False
                    myRect = mPaths(currentitem).GetBounds()
                    myRect.Width += (stp * img.HorizontalResolution / 100)
                    myRect.Height = myRect.Width * (imagesize.Height / imagesize.Width)
                    mPaths(currentitem) = Nothing
                    mPaths(currentitem) = New Drawing2D.GraphicsPath
                    mPaths(currentitem).AddRectangle(myRect)
                Else
                    ' Column 3 equal to 3 is the triangle that rendershapes case 3 draws. It grows
                    ' by twice the step in the fourth offset only, while every other shape also
                    ' gets -stp in the second offset.
                    If mOptions(currentitem) = "outline" And mArray(currentitem, 3) = 3 Then
                        frmMain.movemarkups(currentitem, 0, 0, 0, stp * 2)
                    Else
                        frmMain.movemarkups(currentitem, 0, -stp, 0, stp)
                    End If
                End If
            End If
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E101"
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        op = ""
        bdr = True
        Button9.Refresh()
        ' Same step rule as Button12: at 300 dpi, 3 pixels with Ctrl held and 12 without.
        If Control.ModifierKeys = Keys.Control Then
            stp = img.HorizontalResolution / 100
        Else
            stp = img.HorizontalResolution / 25
        End If
        ' The triangle moves by twice the step in the third offset. The other shapes take one step
        ' there and then trigger a canvas repaint.
        If mOptions(currentitem) = "outline" And mArray(currentitem, 3) = 3 Then
            frmMain.movemarkups(currentitem, 0, 0, -stp * 2, 0)
        Else
            frmMain.movemarkups(currentitem, 0, 0, -stp, 0)
            frmMain.PictureBox2.Refresh()
        End If
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim font As String
        Dim emSize As Single
        Dim style As String
        Dim myRect As RectangleF
        op = ""
        bdr = True
        Button6.Refresh()

        If Control.ModifierKeys = Keys.Control Then
            stp = img.HorizontalResolution / 100
        Else
            stp = img.HorizontalResolution / 25
        End If
        ' Text shrinks by one point; the check below stops at 1 point, so a 1-point font beeps and
        ' shows E119 instead.
        If mOptions(currentitem) = "text" Then
            font = mFonts(currentitem).Name
            emSize = mFonts(currentitem).Size - 1
            ' A font needs a size above 0: the last point is not taken away.
            If emSize <= 0 Then
                Beep()
                frmMain.ToolStripStatusLabelError.Text = "E119"
                Exit Sub
            End If
            style = CInt(mFonts(currentitem).Style)
            mFonts(currentitem) = New Font(font, emSize, style, GraphicsUnit.Point)
            frmMain.PictureBox2.Refresh()
        Else
            ' Mirror of the grow branch in Button12_Click: the width loses stp * resolution / 100
            ' and the height follows imagesize. Nothing here keeps the width above zero.
            If mOptions(currentitem) = "image" Or mOptions(currentitem) = "barcode" Or mOptions(currentitem) = "curved text" Then
                frmMain.PanelResize.Visible = False
                myRect = mPaths(currentitem).GetBounds()
                myRect.Width -= (stp * img.HorizontalResolution / 100)
                myRect.Height = myRect.Width * (imagesize.Height / imagesize.Width)
                mPaths(currentitem) = Nothing
                mPaths(currentitem) = New Drawing2D.GraphicsPath
                mPaths(currentitem).AddRectangle(myRect)
                frmMain.PictureBox2.Refresh()
            Else
                ' The triangle shrinks by twice the step in the fourth offset. Other shapes get
                ' +stp in the second offset and -stp in the fourth, the reverse of Button12's
                ' grow.
                If mOptions(currentitem) = "outline" And mArray(currentitem, 3) = 3 Then
                    frmMain.movemarkups(currentitem, 0, 0, 0, -stp * 2)
                Else
                    frmMain.movemarkups(currentitem, 0, stp, 0, -stp)
                End If
                frmMain.PictureBox2.Refresh()
            End If
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        op = ""
        bdr = True
        Button3.Refresh()
        If Control.ModifierKeys = Keys.Control Then
            stp = img.HorizontalResolution / 100
        Else
            stp = img.HorizontalResolution / 25
        End If
        ' Opposite of Button9: a positive step in the third offset, doubled for the triangle.
        If mOptions(currentitem) = "outline" And mArray(currentitem, 3) = 3 Then
            frmMain.movemarkups(currentitem, 0, 0, stp * 2, 0)
        Else
            frmMain.movemarkups(currentitem, 0, 0, stp, 0)
            frmMain.PictureBox2.Refresh()
        End If
    End Sub
    Private Sub ButtonCancel_BackgroundImageLayoutChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub FormResize_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Whenever this window becomes active it hides frmAdj, the window that ButtonMove and
        ' ButtonAdjustments open beside it.
        frmAdj.Hide()
    End Sub

    ''' <summary>
    ''' A user's close is cancelled and the window hidden, so the same instance and its fields
    ''' survive for the next selection; an application exit or shutdown goes through. The cursor
    ''' and PanelResize are reset as if it had closed.
    ''' </summary>
    Private Sub FormResize_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmMain.PictureBox2.Cursor = Cursors.Default
        frmMain.PanelResize.Visible = False
        Me.Hide()
        frmMain.PictureBox2.Refresh()
        ' e.Cancel is set last, so the cursor, panel and hide cleanup above runs for every close
        ' reason, including the ones that are allowed to go through.
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
    End Sub

    Private Sub FormResize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TopMost keeps this tool window above the main form. Moving ButtonUtility to -100 places
        ' it outside the visible client area.
        Me.TopMost = True
        ButtonUtility.Left = -100
        Me.BackColor = wincolor
    End Sub

    Private Sub ButtonText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonText.Click
        Dim intleft As Integer
        Dim intltop As Integer
        Try
            op = "text"
            ' A text item opens a new FormTextInput filled from the item's text, color and font. A
            ' curved-text item opens a new FormCurbedText instead. Any other kind opens nothing
            ' and only refreshes.
            If mOptions(currentitem) = "text" Then
                frmtextinput = New FormTextInput
                frmtextinput.TextBox1.Text = mText(currentitem)
                ' Multiline mode is chosen when the stored text contains CRLF. The AcceptButton is
                ' cleared so that Enter is not taken by a default button.
                If mText(currentitem).IndexOf(vbCrLf) > -1 Then
                    frmtextinput.CheckBoxMultiline.Checked = True
                    frmtextinput.TextBox1.Multiline = True
                    frmtextinput.TextBox1.WordWrap = False
                    frmtextinput.AcceptButton = Nothing
                    frmtextinput.TextBox1.Height = 80
                    ' Column 16 maps 0, 1 and 2 to left, center and right alignment. Any other
                    ' value leaves the radio buttons as the form created them.
                    If mArray(currentitem, 16) = 0 Then
                        frmtextinput.RadioButtonAlignmentLeft.Checked = True
                    ElseIf mArray(currentitem, 16) = 1 Then
                        frmtextinput.RadioButtonAlignmentCenter.Checked = True
                    ElseIf mArray(currentitem, 16) = 2 Then
                        frmtextinput.RadioButtonAlignmentRight.Checked = True
                    End If
                Else
                    frmtextinput.CheckBoxMultiline.Checked = False
                    frmtextinput.TextBox1.Multiline = False
                    frmtextinput.TextBox1.WordWrap = True
                    frmtextinput.TextBox1.Height = 30
                End If
                frmtextinput.Text = "Text Annotation (EDIT)"
                frmtextinput.ButtonOK.Text = "OK"
                frmtextinput.ButtonOK.Left = 439
                frmtextinput.ButtonOK.Visible = True
                frmtextinput.LabelInstructions.Visible = False
                frmtextinput.TextBox1.ForeColor = mColors(currentitem)
                ' The stored font size is scaled by resolution / 100 for display. At 300 dpi, a
                ' stored size of 36 shows as 12 in the edit box.
                frmtextinput.TextBox1.Font = New Font(mFonts(currentitem).Name, mFonts(currentitem).Size / img.HorizontalResolution * 100, mFonts(currentitem).Style)
                ' The dialog opens 16 pixels to the right of frmMarkup and 100 pixels below its
                ' top.
                intleft = frmMarkup.Left + frmMarkup.Width + 16
                intltop = frmMarkup.Top + 100
                frmtextinput.Location = New Point(intleft, intltop)
                frmtextinput.TopMost = True
                ' ShowDialog blocks, so the refreshes after the If only run once the dialog has
                ' closed.
                frmtextinput.ShowDialog()
            Else
                If mOptions(currentitem) = "curved text" Then
                    ' The new instance is kept in frmcurb. The curved-text branches of
                    ' ButtonThicknessMinus/Plus, ButtonFlip and the Bend buttons read and write
                    ' this form's text boxes, so it has to exist before those are used.
                    frmcurb = New FormCurbedText
                    frmcurb.Textbox1.ForeColor = mColors(currentitem)
                    frmcurb.Textbox1.Text = mText(currentitem)
                    frmcurb.Textbox1.Font = mFonts(currentitem)
                    ' Columns 10, 11 and 12 fill the diameter, location and direction fields. Any
                    ' nonzero value in column 12 checks the counterclockwise box.
                    frmcurb.TextBoxDiameter.Text = mArray(currentitem, 10)
                    frmcurb.TextBoxLocation.Text = mArray(currentitem, 11)
                    frmcurb.CheckBoxCounterclock.Checked = mArray(currentitem, 12) <> 0
                    frmcurb.Text = "Curved Text (EDIT)"
                    frmcurb.LabelInstructions.Visible = False
                    frmcurb.ButtonTextOK.Visible = True
                    intleft = frmMarkup.Left + frmMarkup.Width + 16
                    intltop = frmMarkup.Top + 100
                    frmcurb.Location = New Point(intleft, intltop)
                    frmcurb.TopMost = True
                    frmcurb.TopMost = True
                    frmcurb.ShowDialog()
                End If
            End If
            Me.Refresh()
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            ' Failures show status code E102, for example when the item has no stored text or
            ' font.
            frmMain.ToolStripStatusLabelError.Text = "E102"
        End Try
    End Sub

    Private Sub ButtonColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonColor.Click
        Try
            op = "color"
            ' Only OK applies the color, and the empty Then branch covers every other result. The
            ' dialog belongs to frmMain, and a ColorDialog keeps its Color between openings, so it
            ' opens with the last color chosen.
            If frmMain.ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Else
                mColors(currentitem) = frmMain.ColorDialog1.Color
                frmMain.PictureBox2.Refresh()
            End If
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E103"
        End Try
    End Sub

    Private Sub ButtonFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFill.Click
        Try
            op = "fill"
            ' Only outline, path and freehand items react, but the canvas is refreshed for every
            ' kind.
            If mOptions(currentitem) = "outline" Or mOptions(currentitem) = "path" Or mOptions(currentitem) = "freehand" Then
                ' Shape codes above 4, the bubbles from rendershapes cases 5 to 8, toggle column 6
                ' between 0 and 1. The thickness button is disabled while the bubble is filled. A
                ' column 6 value other than 0 or 1 is left as it is.
                If mArray(currentitem, 3) > 4 Then
                    If mArray(currentitem, 6) = 0 Then
                        mArray(currentitem, 6) = 1
                        ButtonThickness.Enabled = False
                    ElseIf mArray(currentitem, 6) = 1 Then
                        mArray(currentitem, 6) = 0
                        ButtonThickness.Enabled = True
                    End If
                Else
                    ' Every other shape cycles column 6 through 0 to 7 and then wraps. For
                    ' example, 6 goes to 7 and 7 goes back to 0.
                    If mArray(currentitem, 6) < 7 Then
                        mArray(currentitem, 6) += 1
                    Else
                        mArray(currentitem, 6) = 0
                    End If
                End If
            End If
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E104"
        End Try
    End Sub
    Private Sub ButtonRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRotate_Dash.Click
        Try
            Dim myRect As RectangleF
            Dim tx As Integer
            op = "rotate"
            frmMain.PanelResize.Visible = False
            ' Images and barcodes turn 90 degrees clockwise. mImagebackup turns with them, so a
            ' later restore by ButtonWhite has the same orientation.
            If mOptions(currentitem) = "image" Or mOptions(currentitem) = "barcode" Then
                mImage(currentitem).RotateFlip(RotateFlipType.Rotate90FlipNone)
                If mImagebackup(currentitem) IsNot Nothing Then mImagebackup(currentitem).RotateFlip(RotateFlipType.Rotate90FlipNone)
                ' The bounds swap width and height around the same top-left corner. tx is an
                ' Integer, so the new width is the old height rounded to a whole number.
                myRect = mPaths(currentitem).GetBounds()
                tx = myRect.Height
                myRect.Height = myRect.Width
                myRect.Width = tx
                mPaths(currentitem) = Nothing
                mPaths(currentitem) = New Drawing2D.GraphicsPath
                mPaths(currentitem).AddRectangle(myRect)
                ' PanelResize is placed 2 pixels right of the rectangle and 10 above its vertical
                ' middle, with image coordinates divided by ratiox/ratioy. Example: X 100, width
                ' 200 and ratiox 2 give Left = 302 / 2 = 151.
                frmMain.PanelResize.Left = (myRect.X + myRect.Width + 2) / ratiox
                frmMain.PanelResize.Top = ((myRect.Y + myRect.Height / 2) - 10) / ratioy
                If mOptions(currentitem) = "image" Then
                End If
            Else
                If mOptions(currentitem) = "outline" Then
                    ' The outline arrow, shape 4, steps its angle in column 2 through 0, 90, 180
                    ' and 270. Any other angle resets to 0. Other outline shapes cycle column 14
                    ' through 0, 1 and 2, which the hover text calls solid, dotted and dash.
                    If mArray(currentitem, 3) = 4 Then
                        If mArray(currentitem, 2) = 0 Then
                            mArray(currentitem, 2) = 90
                        ElseIf mArray(currentitem, 2) = 90 Then
                            mArray(currentitem, 2) = 180
                        ElseIf mArray(currentitem, 2) = 180 Then
                            mArray(currentitem, 2) = 270
                        ElseIf mArray(currentitem, 2) = 270 Then
                            mArray(currentitem, 2) = 0
                        Else
                            mArray(currentitem, 2) = 0
                        End If
                    Else
                        If mArray(currentitem, 14) = 0 Then
                            mArray(currentitem, 14) = 1
                        ElseIf mArray(currentitem, 14) = 1 Then
                            mArray(currentitem, 14) = 2
                        Else
                            mArray(currentitem, 14) = 0
                        End If
                    End If
                Else
                    ' Text uses the same 0/90/180/270 angle cycle in column 2. Path and line items
                    ' cycle column 14 like the non-arrow outlines. Freehand and curved text are
                    ' left unchanged.
                    If mOptions(currentitem) = "text" Then
                        If mArray(currentitem, 2) = 0 Then
                            mArray(currentitem, 2) = 90
                        ElseIf mArray(currentitem, 2) = 90 Then
                            mArray(currentitem, 2) = 180
                        ElseIf mArray(currentitem, 2) = 180 Then
                            mArray(currentitem, 2) = 270
                        ElseIf mArray(currentitem, 2) = 270 Then
                            mArray(currentitem, 2) = 0
                        Else
                            mArray(currentitem, 2) = 0
                        End If
                    Else
                        If mOptions(currentitem) = "path" Then
                            If mArray(currentitem, 14) = 0 Then
                                mArray(currentitem, 14) = 1
                            ElseIf mArray(currentitem, 14) = 1 Then
                                mArray(currentitem, 14) = 2
                            Else
                                mArray(currentitem, 14) = 0
                            End If
                        Else
                            If mOptions(currentitem) = "line" Then
                                If mArray(currentitem, 14) = 0 Then
                                    mArray(currentitem, 14) = 1
                                ElseIf mArray(currentitem, 14) = 1 Then
                                    mArray(currentitem, 14) = 2
                                Else
                                    mArray(currentitem, 14) = 0
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E105"
        End Try
    End Sub
    Private Sub ButtonWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWhite.Click
        Try
            op = "white"
            ' MakeTransparent alters the bitmap in place, so a clone is kept in mImagebackup the
            ' first time only, and later toggles restore from that copy (turned and flipped with
            ' the image, but never made transparent).
            If mArray(currentitem, 8) = 0 Then
                If mImagebackup(currentitem) Is Nothing Then
                    mImagebackup(currentitem) = mImage(currentitem).Clone()
                End If
                mImage(currentitem).MakeTransparent(Color.White)
                mArray(currentitem, 8) = 1
            Else
                If mArray(currentitem, 8) = 1 Then
                    ' The restore uses a clone, so the backup stays untouched and can serve again
                    ' on the next toggle.
                    mImage(currentitem) = mImagebackup(currentitem).Clone()
                    mArray(currentitem, 8) = 0
                End If
            End If
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E106"
        End Try
    End Sub
    Private Sub ButtonDelete_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        op = ""
        ' This is the same call that Ctrl+Delete makes in FormResize_KeyDown. Plain Delete there
        ' passes True instead.
        frmMain.deletecurrentitem(currentitem, False)
        FormMarkup.Hide()
    End Sub
    Private Sub ButtonArrows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonArrows.Click
        op = "arrow"
        ' Column 7 cycles 1, 2, 3, 4 and back to 1. A starting 0 becomes 1 on the first click.
        mArray(currentitem, 7) += 1
        If mArray(currentitem, 7) > 4 Then
            mArray(currentitem, 7) = 1
        End If
        frmMain.PictureBox2.Refresh()
    End Sub
    Private Sub ButtonOpacity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpacity.Click
        op = "opacity"
        Try
            ' ButtonOpacityMinus handles 0 as 255, so this alternates between that value and 128.
            ' Any value from 1 to 254, including 128, becomes 0, and 255 becomes 128.
            If mArray(currentitem, 4) = 0 Then
                mArray(currentitem, 4) = 128
            ElseIf mArray(currentitem, 4) < 255 Then
                mArray(currentitem, 4) = 0
            Else
                mArray(currentitem, 4) = 128
            End If
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E107"
        End Try
    End Sub
    Private Sub ButtonThickness_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThickness.Click
        Try
            op = "width"
            ' This resets column 5 to the default LineThickness, or to 18 when it is 12 or more.
            ' Example: 5 becomes LineThickness and 14 becomes 18. If the value already equals the
            ' default, the click only beeps.
            If mArray(currentitem, 5) = LineThickness Then
                Beep()
                Exit Sub
            End If
            If mArray(currentitem, 5) < 12 Then
                mArray(currentitem, 5) = LineThickness
            Else
                mArray(currentitem, 5) = 18
            End If
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
        End Try
    End Sub
    Private Sub ButtonOpacityMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpacityMinus.Click
        Try
            op = "opacity"
            ' 0 is first turned into 255 so it can be stepped down.
            If mArray(currentitem, 4) = 0 Then
                mArray(currentitem, 4) = 255
            End If
            ButtonOpacityPlus.Enabled = True
            ' Steps of 30 down from 255 run 225, 195, 165, 135, 105, 75, 45, 15. At 15 the next
            ' click wraps back to 255 and disables Plus.
            If mArray(currentitem, 4) > 39 Then
                mArray(currentitem, 4) -= 30
                frmMain.PictureBox2.Refresh()
            Else
                mArray(currentitem, 4) = 255
                frmMain.PictureBox2.Refresh()
                ButtonOpacityPlus.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ButtonOpacityPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpacityPlus.Click
        Try
            op = "opacity"
            ButtonOpacityMinus.Enabled = True
            ' 255, or 0 which Minus handles as 255, means Plus has nothing left to do, so it
            ' disables itself.
            If mArray(currentitem, 4) = 255 Or mArray(currentitem, 4) = 0 Then
                ButtonOpacityPlus.Enabled = False
                Exit Sub
            End If
            ' Below 241 the value gains 30, and the check below clamps the result. Example: 240
            ' becomes 270, is clamped to 255 and Plus is disabled. 15 becomes 45.
            If mArray(currentitem, 4) < 241 Then
                mArray(currentitem, 4) += 30
                frmMain.PictureBox2.Refresh()
            Else
                mArray(currentitem, 4) = 255
                frmMain.PictureBox2.Refresh()
                ButtonOpacityPlus.Enabled = False
            End If
            If mArray(currentitem, 4) >= 255 Then
                mArray(currentitem, 4) = 255
                ButtonOpacityPlus.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ButtonThicknessMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThicknessMinus.Click
        Try
            ' For curved text the thickness buttons move the text's location angle by 3 degrees
            ' instead. The help text of LabelThickness_MouseEnter explains that choice to the
            ' user.
            If mOptions(currentitem) = "curved text" Then
                op = ""
                ' The text box text is converted to Single, so a non-numeric entry, or frmcurb
                ' being Nothing, throws into the silent Catch below.
                Dim myLocation As Single = frmcurb.TextBoxLocation.Text
                ' The angle is kept in (-180, 180]. Negatives are first moved into 0 to 360, 3 is
                ' subtracted, and anything above 180 wraps back. Example: -2 becomes 358, then
                ' 355, then -5.
                If myLocation < 0 Then myLocation += 360
                myLocation -= 3
                If myLocation > 180 Then myLocation -= 360
                frmcurb.TextBoxLocation.Text = Format(myLocation, "0.00")
                Dim rctn As RectangleF = mPaths(currentitem).GetBounds
                ' completecurvedtext is called with the item's current top-left corner and column
                ' 9 after the text box holds the new angle.
                completecurvedtext(rctn.X, rctn.Y, mArray(currentitem, 9), New Point(0, 0))
            Else
                op = "width"
                ButtonThicknessPlus.Enabled = True
                ' Width in column 5 never drops below 1, and Minus is disabled once it reaches 1.
                ' Plus is re-enabled on every click.
                If mArray(currentitem, 5) > 1 Then
                    mArray(currentitem, 5) -= 1
                End If
                If mArray(currentitem, 5) = 1 Then
                    ButtonThicknessMinus.Enabled = False
                End If
            End If
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonThicknessPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThicknessPlus.Click
        Try
            If mOptions(currentitem) = "curved text" Then
                op = ""
                Dim myLocation As Single = frmcurb.TextBoxLocation.Text
                ' Same wrapping as the Minus handler but adding 3. Example: 179 becomes 182, which
                ' wraps to -178.
                If myLocation < 0 Then myLocation += 360
                myLocation += 3
                If myLocation > 180 Then myLocation -= 360
                frmcurb.TextBoxLocation.Text = Format(myLocation, "0.00")
                Dim rctn As RectangleF = mPaths(currentitem).GetBounds
                completecurvedtext(rctn.X, rctn.Y, mArray(currentitem, 9), New Point(0, 0))
            Else
                op = "width"
                ' Line items have no upper limit. The other kinds stop at 10: a click at 10 or
                ' more disables Plus and returns without refreshing.
                If mOptions(currentitem) = "line" Then
                Else
                    If mArray(currentitem, 5) >= 10 Then
                        ButtonThicknessPlus.Enabled = False
                        Exit Sub
                    End If
                End If
                mArray(currentitem, 5) += 1
                ButtonThicknessMinus.Enabled = True
            End If
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
        End Try
    End Sub
    Private Sub GroupBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.MouseEnter
        ' Image items get the image-resize wording. For other kinds the second line depends on
        ' whether Button9 is visible.
        If mOptions(currentitem) = "image" Then
            help = vbCrLf
            help &= "Use these options to"
            help &= vbCrLf
            help &= "resize the image."
        Else
            help = "Use these options to "
            help &= vbCrLf
            help &= "resize the object"
            If Button9.Visible Then
                help &= vbCrLf
                help &= "horizontally or vertically."
            Else
                help &= "."
            End If
        End If
        Label1.Text = help
    End Sub
    Private Sub GroupBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        help = "Use these options for small"
        help &= vbCrLf
        help &= "size adjustments.  You can"
        help &= vbCrLf
        help &= "also drag the objects."
        Label1.Text = help
    End Sub

    Private Sub ButtonText_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonText.MouseEnter
        help = "Make changes to the text,"
        help &= vbCrLf
        help &= "fonts and color."
        help &= vbCrLf
        Label1.Text = help
    End Sub
    Private Sub ButtonStyle_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        help = "Change default rectangle to"
        help &= vbCrLf
        help &= "another style: ellipse, arrow, "
        help &= vbCrLf
        help &= "rounded rectangle, bubble."
        help &= vbCrLf
        help &= "Iterate through the options."
        Label1.Text = help
    End Sub
    Private Sub ButtonRotate_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRotate_Dash.MouseEnter
        ' This mirrors ButtonRotate_Click: for line, path and outline items, shape code 4 gets the
        ' rotation text and the others get the line-style text.
        If mOptions(currentitem) = "line" Or mOptions(currentitem) = "path" Or mOptions(currentitem) = "outline" Then
            If mArray(currentitem, 3) = 4 Then
                help = "Rotate the objects: clockwise,"
                help &= vbCrLf
                help &= "counter-clockwise, upside. "
                help &= vbCrLf
                help &= "Iterate through the options."
                Label1.Text = help
            Else
                help = "Select a line style:"
                help &= vbCrLf
                help &= "Solid, dotted, dash. "
                help &= vbCrLf
                help &= "Iterate through the options."
                Label1.Text = help
            End If
        Else
            help = "Rotate the object: clockwise,"
            help &= vbCrLf
            help &= "counter-clockwise, upside. "
            help &= vbCrLf
            help &= "Iterate through the options."
            Label1.Text = help
        End If
    End Sub
    Private Sub ButtonFill_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFill.MouseEnter
        help = "Fill the shape with default"
        help &= vbCrLf
        help &= "color.  The fill can be solid "
        help &= vbCrLf
        help &= "or with a matching border."
        help &= vbCrLf
        help &= "Iterate through the options."
        Label1.Text = help
    End Sub
    Private Sub ButtonArrows_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonArrows.MouseEnter
        help = "Add arrows heads to the line"
        help &= vbCrLf
        help &= "or path.  Arrows can be  "
        help &= vbCrLf
        help &= "at one or both ends."
        help &= vbCrLf
        help &= "Iterate through the options."
        Label1.Text = help
    End Sub
    Private Sub ButtonColor_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonColor.MouseEnter
        help = "Change the color of the "
        help &= vbCrLf
        help &= "objects."
        Label1.Text = help
    End Sub
    Private Sub ButtonMove_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMove.MouseEnter
        help = "Move the insert object by"
        help &= vbCrLf
        help &= "clicking.  You can"
        help &= vbCrLf
        help &= "also drag the object."
        help &= vbCrLf
        Label1.Text = help
    End Sub
    Private Sub ButtonAdjustments_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdjustments.MouseEnter
        help = "Make point adjustments to"
        help &= vbCrLf
        help &= "the path lines and  "
        help &= vbCrLf
        help &= "bubble box."
        help &= vbCrLf
        Label1.Text = help
    End Sub
    Private Sub ButtonDelete_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDelete.MouseEnter
        help = "Delete the current object. "
        help &= vbCrLf
        help &= "You cannot undo the action."
        Label1.Text = help
    End Sub
    Private Sub ButtonOpacity_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpacity.MouseEnter
    End Sub
    Private Sub ButtonThickness_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonThickness.MouseEnter
    End Sub
    Private Sub ButtonWhite_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonWhite.MouseEnter
        help = "Make the white background "
        help &= vbCrLf
        help &= "of the image transparent."
        Label1.Text = help
    End Sub
    Private Sub labelOpacity_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelOpacity.MouseEnter
        help = "Change the opacity. Press "
        help &= vbCrLf
        help &= "Plus or Minus button. Press"
        help &= vbCrLf
        help &= "the recycle button to toggle."
        help &= vbCrLf
        help &= "between 50% and 100%."
        Label1.Text = help
    End Sub
    Private Sub LabelThickness_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelThickness.MouseEnter
        ' Curved text relabels the thickness controls as the curve angle, matching
        ' ButtonThicknessMinus/Plus.
        If mOptions(currentitem) = "curved text" Then
            help = "Change the angle of the curve"
            help &= vbCrLf
            help &= "Press the Plus or Minus "
            help &= vbCrLf
            help &= "button to adjust  Press"
            help &= vbCrLf
            help &= "recycle button for the default."
        Else
            help = "Change the thickness of the"
            help &= vbCrLf
            help &= "lines or shapes. Press the "
            help &= vbCrLf
            help &= "Plus or Minus button. Press"
            help &= vbCrLf
            help &= "recycle button for the default."
        End If
        Label1.Text = help
    End Sub
    Private Sub ButtonFlip_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFlip.MouseEnter
        ' The three texts follow the three branches of ButtonFlip_Click: direction for curved
        ' text, mirroring for images, and the bubble type for everything else.
        If mOptions(currentitem) = "curved text" Then
            help = "Direction of text."
            help &= vbCrLf
            help &= "Toggle between clockwise"
            help &= vbCrLf
            help &= "and counter-clockwise."
        ElseIf mOptions(currentitem) = "image" Then
            help = "Horizontal flip."
            help &= vbCrLf
            help &= "For vertical flip"
            help &= vbCrLf
            help &= "combine Rotate and Flip."
        Else
            help = "Select one of the four types"
            help &= vbCrLf
            help &= "of text bubbles."
        End If
        Label1.Text = help
    End Sub
    Private Sub ButtonBringtofront_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBringtofront.MouseEnter
        help = "Bring current object. "
        help &= vbCrLf
        help &= "to the front."
        Label1.Text = help
    End Sub
    Private Sub labelBend_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelBend.MouseEnter
        help = "Bend the line."
        help &= vbCrLf
        help &= "Plus or Minus button. Press"
        help &= vbCrLf
        help &= "recycle button to reset."
        Label1.Text = help
    End Sub
    Private Sub FormResize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Moving onto the bare form clears the help label.
        help = ""
        Label1.Text = help
    End Sub
    Private Sub ButtonAdjustments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdjustments.Click
        Try
            ' Tag "adj" and ButtonFind set frmAdj to adjustment mode; ButtonMove_Click uses the
            ' same window with Tag "move".
            op = "adj"
            frmAdj.Text = "Adjustments"
            frmAdj.ButtonFind.Visible = True
            frmAdj.GroupBox2.Top = 10
            ' GroupBox2.Top is assigned twice, and the second value, 37, is the one kept.
            frmAdj.GroupBox2.Top = 37
            frmAdj.Height = 230
            frmAdj.Tag = "adj"
            ' frmAdj opens 20 pixels to the right of frmresize when it fits within the screen
            ' width with a 30-pixel margin, and 20 pixels to the left otherwise. Example: screen
            ' 1920, frmAdj 300 wide, frmresize 250 wide at Left 1500. 1500 is not below 1340, so
            ' Left becomes 1500 - 300 - 20 = 1180.
            If frmresize.Left < frmMain.screenwidth - frmAdj.Width - frmresize.Width - 30 Then
                frmAdj.Left = frmresize.Left + frmresize.Width + 20
            Else
                frmAdj.Left = frmresize.Left - frmAdj.Width - 20
            End If
            frmAdj.Top = frmresize.Top
            frmAdj.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the item's path from mRects and the shape code in column 3, then repaints.
    ''' ButtonFlip_Click calls it after changing the bubble type.
    ''' </summary>
    Public Sub rendershapes()
        Dim radius As Integer
        Dim rct As Rectangle
        Dim cornersize As Integer
        Dim arrowsize As Integer
        Dim myx As Integer
        Dim myy As Integer
        Dim pnt1 As Point
        Dim pnt2 As Point
        Dim arrowlength As Integer
        Try
            ' The old path is disposed before it is replaced. If the item has no path yet, this
            ' call throws and the E108 branch runs without building anything.
            mPaths(currentitem).Dispose()
            mPaths(currentitem) = Nothing
            mPaths(currentitem) = New Drawing2D.GraphicsPath
            rct = mRects(currentitem)
            ' Bubble corners and tails scale with the width. Example: a 240-pixel-wide rectangle
            ' gives cornersize 5 and arrowsize 48.
            cornersize = rct.Width / 48
            arrowsize = rct.Width / 5
            Select Case mArray(currentitem, 3)
                Case 1
                    mPaths(currentitem).AddEllipse(rct)
                Case 2
                    ' Rounded-rectangle corner arcs sit in squares of 20 * resolution / 100
                    ' pixels: 60 at 300 dpi.
                    radius = 20 * img.HorizontalResolution / 100
                    mPaths(currentitem).AddArc(New Rectangle(rct.X, rct.Y, radius, radius), 180, 90)
                    mPaths(currentitem).AddArc(New Rectangle(rct.X + rct.Width - radius, rct.Y, radius, radius), 270, 90)
                    mPaths(currentitem).AddArc(New Rectangle(rct.X + rct.Width - radius, rct.Y + rct.Height - radius, radius, radius), 0, 90)
                    mPaths(currentitem).AddArc(New Rectangle(rct.X, rct.Y + rct.Height - radius, radius, radius), 90, 90)
                    mPaths(currentitem).CloseFigure()
                    Application.DoEvents()
                Case 3
                    ' The base runs along the bottom edge. The apex sits width * 0.866025 (about
                    ' the square root of 3 over 2) above it, which makes an equilateral triangle;
                    ' the rectangle height only places the base.
                    mPaths(currentitem).AddLine(rct.X, rct.Y + rct.Height, rct.X + rct.Width, rct.Y + rct.Height)
                    myx = rct.X + rct.Width / 2
                    myy = rct.Y + rct.Height - rct.Width * 0.866025
                    mPaths(currentitem).AddLine(rct.X + rct.Width, rct.Y + rct.Height, myx, myy)
                    mPaths(currentitem).CloseFigure()
                    Application.DoEvents()
                Case 4
                    ' The arrow has a fixed depth of 40 pixels. Its length is the larger side of
                    ' the rectangle. The shaft spans depth 0.5 to 1.5 below the top, and the head
                    ' spans 0 to 2 depths, with its tip at the far end at depth 1.
                    arrowlength = Math.Max(rct.Width, rct.Height)
                    Dim depth As Integer = 40
                    pnt1 = New Point(rct.X, rct.Y + depth * 0.5)
                    pnt2 = New Point(rct.X + arrowlength - depth, rct.Y + depth / 2)
                    mPaths(currentitem).AddLine(pnt1, pnt2)
                    pnt1.X = rct.X + arrowlength - depth : pnt1.Y = rct.Y
                    mPaths(currentitem).AddLine(pnt2, pnt1)
                    pnt2.X = rct.X + arrowlength : pnt2.Y = rct.Y + depth
                    mPaths(currentitem).AddLine(pnt1, pnt2)
                    pnt1.X = rct.X + arrowlength - depth : pnt1.Y = rct.Y + depth + depth
                    mPaths(currentitem).AddLine(pnt2, pnt1)
                    pnt2.X = rct.X + arrowlength - depth : pnt2.Y = rct.Y + depth * 1.5
                    mPaths(currentitem).AddLine(pnt1, pnt2)
                    pnt1.X = rct.X : pnt1.Y = rct.Y + depth * 1.5
                    mPaths(currentitem).AddLine(pnt2, pnt1)
                    mPaths(currentitem).CloseFigure()
                    Application.DoEvents()
                Case 5
                    ' Each AddLine in one figure is joined to the previous point, so these
                    ' segments give a box with clipped corners. A tail with height arrowsize
                    ' sticks up from the top edge near the left.
                    mPaths(currentitem).AddLine(rct.X, rct.Y + cornersize, rct.X + cornersize, rct.Y)
                    mPaths(currentitem).AddLine(rct.X + arrowsize, rct.Y, rct.X + arrowsize, rct.Y - arrowsize)
                    mPaths(currentitem).AddLine(rct.X + arrowsize, rct.Y - arrowsize, rct.X + arrowsize + arrowsize, rct.Y)
                    mPaths(currentitem).AddLine(rct.X + rct.Width - cornersize, rct.Y, rct.X + rct.Width, rct.Y + cornersize)
                    mPaths(currentitem).AddLine(rct.X + rct.Width, rct.Y + rct.Height - cornersize, rct.X + rct.Width - cornersize, rct.Y + rct.Height)
                    mPaths(currentitem).AddLine(rct.X + cornersize, rct.Y + rct.Height, rct.X, rct.Y + rct.Height - cornersize)
                    mPaths(currentitem).CloseFigure()
                    ' Besides the shape code, cases 5 to 8 also set column 15 to 1.
                    mArray(currentitem, 3) = 5
                    mArray(currentitem, 15) = 1
                    Application.DoEvents()
                Case 6
                    mPaths(currentitem).AddLine(rct.X, rct.Y + cornersize, rct.X + cornersize, rct.Y)
                    ' Same clipped box as case 5, with the tail on the top edge near the right.
                    mPaths(currentitem).AddLine(rct.X + rct.Width - (arrowsize + arrowsize), rct.Y, rct.X + rct.Width - arrowsize, rct.Y - arrowsize)
                    mPaths(currentitem).AddLine(rct.X + rct.Width - arrowsize, rct.Y - arrowsize, rct.X + rct.Width - arrowsize, rct.Y)
                    mPaths(currentitem).AddLine(rct.X + rct.Width - cornersize, rct.Y, rct.X + rct.Width, rct.Y + cornersize)
                    mPaths(currentitem).AddLine(rct.X + rct.Width, rct.Y + rct.Height - cornersize, rct.X + rct.Width - cornersize, rct.Y + rct.Height)
                    mPaths(currentitem).AddLine(rct.X + cornersize, rct.Y + rct.Height, rct.X, rct.Y + rct.Height - cornersize)
                    mPaths(currentitem).CloseFigure()
                    mArray(currentitem, 3) = 6
                    mArray(currentitem, 15) = 1
                    Application.DoEvents()
                Case 7
                    mPaths(currentitem).AddLine(rct.X, rct.Y + cornersize, rct.X + cornersize, rct.Y)
                    mPaths(currentitem).AddLine(rct.X + rct.Width - cornersize, rct.Y, rct.X + rct.Width, rct.Y + cornersize)
                    mPaths(currentitem).AddLine(rct.X + rct.Width, rct.Y + rct.Height - cornersize, rct.X + rct.Width - cornersize, rct.Y + rct.Height)
                    ' The tail points down from the bottom edge near the right.
                    mPaths(currentitem).AddLine(rct.X + rct.Width - arrowsize, rct.Y + rct.Height, rct.X + rct.Width - arrowsize, rct.Y + rct.Height + arrowsize)
                    mPaths(currentitem).AddLine(rct.X + rct.Width - arrowsize, rct.Y + rct.Height + arrowsize, rct.X + rct.Width - arrowsize - arrowsize, rct.Y + rct.Height)
                    mPaths(currentitem).AddLine(rct.X + cornersize, rct.Y + rct.Height, rct.X, rct.Y + rct.Height - cornersize)
                    mPaths(currentitem).CloseFigure()
                    mArray(currentitem, 3) = 7
                    mArray(currentitem, 15) = 1
                    Application.DoEvents()
                Case 8
                    mPaths(currentitem).AddLine(rct.X, rct.Y + cornersize, rct.X + cornersize, rct.Y)
                    mPaths(currentitem).AddLine(rct.X + rct.Width - cornersize, rct.Y, rct.X + rct.Width, rct.Y + cornersize)
                    mPaths(currentitem).AddLine(rct.X + rct.Width, rct.Y + rct.Height - cornersize, rct.X + rct.Width - cornersize, rct.Y + rct.Height)
                    ' The tail points down from the bottom edge near the left.
                    mPaths(currentitem).AddLine(rct.X + arrowsize + arrowsize, rct.Y + rct.Height, rct.X + arrowsize, rct.Y + rct.Height + arrowsize)
                    mPaths(currentitem).AddLine(rct.X + arrowsize, rct.Y + rct.Height + arrowsize, rct.X + arrowsize, rct.Y + rct.Height)
                    mPaths(currentitem).AddLine(rct.X + cornersize, rct.Y + rct.Height, rct.X, rct.Y + rct.Height - cornersize)
                    mPaths(currentitem).CloseFigure()
                    mArray(currentitem, 3) = 8
                    mArray(currentitem, 15) = 1
                    Application.DoEvents()
                Case Else
                    ' Any other code draws a plain rectangle and is stored as 0, so unknown values
                    ' normalise to a rectangle.
                    mPaths(currentitem).AddRectangle(rct)
                    mArray(currentitem, 3) = 0
            End Select
            Me.Refresh()
            op = ""
            frmMain.PanelResize.Visible = False
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E108"
        End Try
    End Sub

    Private Sub ButtonFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFlip.Click
        Try
            If mOptions(currentitem) = "curved text" Then
                ' Curved text flips its direction by toggling the form's counterclockwise box and
                ' then rebuilding through completecurvedtext.
                If frmcurb.CheckBoxCounterclock.Checked Then
                    frmcurb.CheckBoxCounterclock.Checked = False
                Else
                    frmcurb.CheckBoxCounterclock.Checked = True
                End If
                Dim rctn As RectangleF = mPaths(currentitem).GetBounds
                completecurvedtext(rctn.X, rctn.Y, mArray(currentitem, 9), New Point(0, 0))
                frmMain.PictureBox2.Refresh()
            ElseIf mOptions(currentitem) = "image" Then
                ' Column 18 is toggled between 0 and 1 on each horizontal mirror. The backup is
                ' mirrored too, so ButtonWhite's restore keeps the flip.
                If mArray(currentitem, 18) = 0 Then
                    mArray(currentitem, 18) = 1
                Else
                    mArray(currentitem, 18) = 0
                End If
                mImage(currentitem).RotateFlip(RotateFlipType.RotateNoneFlipX)
                If mImagebackup(currentitem) IsNot Nothing Then mImagebackup(currentitem).RotateFlip(RotateFlipType.RotateNoneFlipX)
                frmMain.PictureBox2.Refresh()
            Else
                ' Other kinds reset the bubble tail position to one fifth of the width, then step
                ' the bubble type 5, 6, 7, 8 and back to 5. Any other code stays as it is but is
                ' still rebuilt by rendershapes.
                mBubble(currentitem).X = mRects(currentitem).Width / 5
                mBubble(currentitem).Y = mRects(currentitem).Width / 5
                Select Case mArray(currentitem, 3)
                    Case 5
                        mArray(currentitem, 3) = 6
                    Case 6
                        mArray(currentitem, 3) = 7
                    Case 7
                        mArray(currentitem, 3) = 8
                    Case 8
                        mArray(currentitem, 3) = 5
                End Select
                rendershapes()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonOpacityMinus_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpacityMinus.Click

    End Sub

    Private Sub FormResize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Ctrl+Delete passes False to deletecurrentitem, the same as the Delete button, while
            ' plain Delete passes True.
            Case Keys.Delete
                If e.Control = True Then
                    frmMain.deletecurrentitem(currentitem, False)
                Else
                    frmMain.deletecurrentitem(currentitem, True)
                End If
            ' Keys.Add and Keys.Subtract are the numeric keypad plus and minus keys. With Ctrl
            ' held they call frmMain.zoom with 1 or 0.
            Case Keys.Add
                If e.Control = True Then
                    frmMain.zoom(1)
                End If
            Case Keys.Subtract
                If e.Control = True Then
                    frmMain.zoom(0)
                End If
            Case Keys.Escape
                frmMain.PictureBox2.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub ButtonMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMove.Click
        Try
            op = ""
            ' Tag "move" puts the shared frmAdj in move mode, without the Find button and with a
            ' shorter height than adjustment mode.
            frmAdj.Tag = "move"
            frmAdj.ButtonFind.Visible = False
            frmAdj.Text = "Move"
            frmAdj.GroupBox2.Top = 10
            ' In VB the second = is a comparison, so Top receives the converted Boolean. 10 = -30
            ' is False, so Top becomes 0.
            frmAdj.GroupBox2.Top = frmAdj.GroupBox2.Top = -30
            frmAdj.Height = 194
            ' Same placement rule as ButtonAdjustments_Click: to the right of frmresize if there
            ' is room, otherwise to its left.
            If frmresize.Left < frmMain.screenwidth - frmAdj.Width - frmresize.Width - 30 Then
                frmAdj.Left = frmresize.Left + frmresize.Width + 20
            Else
                frmAdj.Left = frmresize.Left - frmAdj.Width - 20
            End If
            frmAdj.Top = frmresize.Top
            frmAdj.Show()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        Try
            op = ""
            bdr = True
            Button0.Refresh()
            Dim txt As String = ""
            Dim imgwidth As Single = 0
            frmMain.PanelResize.Visible = False
            Dim rectimage As RectangleF = mPaths(currentitem).GetBounds()
            ' The current width in the chosen unit is the path width divided by the resolution,
            ' multiplied by 2.54 when cm equals 2.54. Example: 600 pixels at 300 dpi is 2 inches.
            If cm = 2.54 Then
                txt = "Please enter the desired display" & vbCrLf & "width of the image in centimeter."
                imgwidth = rectimage.Width / img.HorizontalResolution * 2.54
            Else
                txt = "Please enter the desired display" & vbCrLf & "width of the image in Inches."
                imgwidth = rectimage.Width / img.HorizontalResolution
            End If
            frmInput.Text = "Image Size"
            frmInput.Label1.Text = txt
            frmInput.Label1.ForeColor = Color.Black
            frmInput.numeric = True
            frmInput.TextBox1.Visible = True
            frmInput.Button2.Visible = False
            frmInput.Button3.Visible = False
            frmInput.Left = 200
            frmInput.Top = 0
            frmInput.TopMost = True
            frmInput.TextBox1.Focus()
            ' The dialog blocks, and its text box is read only after it closes.
            frmInput.ShowDialog()
            Dim text As String = frmInput.TextBox1.Text
            ' Val gives 0 for non-numeric text, so such an entry, a negative one or an empty one
            ' changes nothing. Both sides are scaled by the same ratio around the top-left corner.
            ' Example: 2 inches with 3 entered gives a ratio of 1.5, so 600 pixels become 900.
            If Val(text) > 0 Then
                Dim ratio As Single = Val(text) / imgwidth
                rectimage.Width *= ratio
                rectimage.Height *= ratio
                mPaths(currentitem) = Nothing
                mPaths(currentitem) = New Drawing2D.GraphicsPath
                mPaths(currentitem).AddRectangle(rectimage)
                frmMain.PictureBox2.Refresh()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonRotatePlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRotatePlus.Click
        Try
            frmrotation = New FormRotation
            ' lastangle is set to 0 before the dialog opens, so the dialog starts from 0 each
            ' time. Its text box is prefilled with the angle in column 2.
            lastangle = 0
            frmrotation.Location = frmresize.Location
            frmrotation.TopMost = True
            frmrotation.TextBox1.Text = mArray(currentitem, 2)
            frmrotation.TextBox1.Focus()
            frmrotation.ShowDialog()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E109"
        End Try
    End Sub

    Private Sub ButtonBend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBend.Click
        Dim myRect As RectangleF
        Try
            op = ""
            ' For curved text the bend reset puts cm * 5 into the diameter box and rebuilds. For
            ' other kinds it zeroes the bend in column 13 and re-enables both bend buttons.
            If mOptions(currentitem) = "curved text" Then
                frmcurb.TextBoxDiameter.Text = cm * 5
                myRect = mPaths(currentitem).GetBounds
                completecurvedtext(myRect.X, myRect.Y, mArray(currentitem, 9), New Point(0, 0))
            Else
                ButtonBendMinus.Enabled = True
                ButtonBendPlus.Enabled = True
                mArray(currentitem, 13) = 0
            End If
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub ButtonBend_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBend.MouseEnter

    End Sub

    Private Sub ButtonBendPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBendPlus.Click
        Dim myRect As RectangleF
        Dim pt1 As System.Drawing.PointF
        Dim pt2 As System.Drawing.PointF
        Try
            op = ""
            Try
                If mOptions(currentitem) = "curved text" Then
                    ' The diameter is never divided once it is at or below cm. Each click divides
                    ' it by 1.05, so 10 becomes about 9.52.
                    If frmcurb.TextBoxDiameter.Text <= cm Then
                        Exit Sub
                    End If
                    frmcurb.TextBoxDiameter.Text /= 1.05
                    myRect = mPaths(currentitem).GetBounds
                    completecurvedtext(myRect.X, myRect.Y, mArray(currentitem, 9), New Point(0, 0))
                    ButtonBendPlus.Enabled = True
                    ButtonBendMinus.Enabled = True
                Else
                    ' The bend limit depends on the straight distance from the path's first point
                    ' to its last, rounded to an Int32. The bend in column 13 grows by 4 per
                    ' click, and Plus is disabled once it reaches a tenth of that distance.
                    ' Example: a 300-pixel line gives a limit of 30, so a bend of 28 becomes 32
                    ' and disables Plus.
                    pt1 = mPaths(currentitem).PathPoints(0)
                    pt2 = mPaths(currentitem).GetLastPoint()
                    Dim d1 As Int32 = Math.Sqrt((pt2.X - pt1.X) * (pt2.X - pt1.X) + (pt2.Y - pt1.Y) * (pt2.Y - pt1.Y))
                    mArray(currentitem, 13) += 4
                    If mArray(currentitem, 13) >= d1 / 10 Then
                        ButtonBendPlus.Enabled = False
                        ButtonBendMinus.Enabled = True
                    Else
                        ButtonBendPlus.Enabled = True
                        ButtonBendMinus.Enabled = True
                    End If
                End If
            Catch ex As Exception
                Beep()
                ButtonBendPlus.Enabled = False
            End Try
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub ButtonBendMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBendMinus.Click
        Dim myRect As RectangleF
        Dim pt1 As System.Drawing.PointF
        Dim pt2 As System.Drawing.PointF
        Try
            op = ""
            Try
                If mOptions(currentitem) = "curved text" Then
                    ' Each click multiplies the diameter by 1.05, and there is no upper limit.
                    frmcurb.TextBoxDiameter.Text *= 1.05
                    myRect = mPaths(currentitem).GetBounds
                    completecurvedtext(myRect.X, myRect.Y, mArray(currentitem, 9), New Point(0, 0))
                Else
                    pt1 = mPaths(currentitem).PathPoints(0)
                    pt2 = mPaths(currentitem).GetLastPoint()
                    Dim d1 As Int32 = Math.Sqrt((pt2.X - pt1.X) * (pt2.X - pt1.X) + (pt2.Y - pt1.Y) * (pt2.Y - pt1.Y))
                    ' This mirrors BendPlus with a bend of -4 per click, but Minus is disabled
                    ' only once the negative bend is strictly beyond a tenth of the length. For a
                    ' 300-pixel line, -32 disables Minus while -28 does not.
                    mArray(currentitem, 13) -= 4
                    If -mArray(currentitem, 13) > d1 / 10 Then
                        ButtonBendMinus.Enabled = False
                        ButtonBendPlus.Enabled = True
                    Else
                        ButtonBendPlus.Enabled = True
                        ButtonBendMinus.Enabled = True
                    End If
                End If
            Catch ex As Exception
                Beep()
            End Try
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub ButtonBringtofront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBringtofront.Click
        Try
            ' Every piece of the item moves from currentitem to index mCount after
            ' frmMain.mCount_increase runs, and the old slot is cleared. mCount must differ from
            ' currentitem, because each source slot is wiped right after it is copied.
            frmMain.mCount_increase()
            ' GetUpperBound(1) covers every column of mArray, so no setting is left behind.
            For i = 0 To mArray.GetUpperBound(1)
                mArray(mCount, i) = mArray(currentitem, i)
                mArray(currentitem, i) = Nothing
            Next
            mPaths(mCount) = mPaths(currentitem)
            mPaths(currentitem) = Nothing
            mImage(mCount) = mImage(currentitem)
            mImage(currentitem) = Nothing
            mRects(mCount) = mRects(currentitem)
            mRects(currentitem) = Nothing
            mColors(mCount) = mColors(currentitem)
            mColors(currentitem) = Nothing
            mOptions(mCount) = mOptions(currentitem)
            mOptions(currentitem) = Nothing
            mText(mCount) = mText(currentitem)
            mText(currentitem) = Nothing
            mRegions(mCount) = mRegions(currentitem)
            mRegions(currentitem) = Nothing
            mBubble(mCount) = mBubble(currentitem)
            mBubble(currentitem) = Nothing
            mFonts(mCount) = mFonts(currentitem)
            mFonts(currentitem) = Nothing
            mImagebackup(mCount) = mImagebackup(currentitem)
            mImagebackup(currentitem) = Nothing
            ' The emptied slot is marked False in mvalidate and the new one True. currentitem then
            ' follows the item so later edits reach it.
            mvalidate(currentitem) = False
            mvalidate(mCount) = True
            currentitem = mCount
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonBringtofront_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ButtonBringtofront.DragEnter
    End Sub

    Private Sub Button0_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.MouseEnter
        ' The other four buttons are refreshed while bdr is False so they paint plain borders.
        ' Then bdr is set and only the hovered button is refreshed. Refresh paints at once, so the
        ' order of these steps decides which button gets the highlight.
        bdr = False
        Button12.Refresh()
        Button3.Refresh()
        Button6.Refresh()
        Button9.Refresh()
        bdr = True
        Button0.Refresh()
    End Sub
    Private Sub Button12_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.MouseEnter
        bdr = False
        Button0.Refresh()
        Button3.Refresh()
        Button6.Refresh()
        Button9.Refresh()
        bdr = True
        Button12.Refresh()
    End Sub
    Private Sub Button9_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.MouseEnter
        bdr = False
        Button0.Refresh()
        Button3.Refresh()
        Button6.Refresh()
        Button12.Refresh()
        bdr = True
        Button9.Refresh()
    End Sub
    Private Sub Button6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.MouseEnter
        bdr = False
        Button0.Refresh()
        Button3.Refresh()
        Button9.Refresh()
        Button12.Refresh()
        bdr = True
        Button6.Refresh()
    End Sub
    Private Sub Button3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.MouseEnter
        bdr = False
        Button0.Refresh()
        Button6.Refresh()
        Button9.Refresh()
        Button12.Refresh()
        bdr = True
        Button3.Refresh()
    End Sub

    Private Sub Button0_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Button0.Paint
        ' Button0 draws a border only while Visible. The other four check Enabled instead, so a
        ' disabled resize button gets no drawn border at all.
        If Button0.Visible Then
            If bdr Then
                ' The flag is cleared as soon as it is used, so a later repaint of this button, or
                ' of another one, draws the plain pen.
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Button0.Width - 3, Button0.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Button0.Width - 3, Button0.Height - 3))
            End If
        End If
    End Sub

    Private Sub Button12_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Button12.Paint
        ' Same one-shot highlight as Button0, shown only while the button is enabled.
        If Button12.Enabled Then
            If bdr Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Button12.Width - 3, Button12.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Button12.Width - 3, Button12.Height - 3))
            End If
        End If
    End Sub
    Private Sub Button6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Button6.Paint
        If Button6.Enabled Then
            If bdr Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Button6.Width - 3, Button6.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Button6.Width - 3, Button6.Height - 3))
            End If
        End If
    End Sub
    Private Sub Button9_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Button9.Paint
        If Button9.Enabled Then
            If bdr Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Button9.Width - 3, Button9.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Button9.Width - 3, Button9.Height - 3))
            End If
        End If
    End Sub
    Private Sub Button3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Button3.Paint
        If Button3.Enabled Then
            If bdr Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Button3.Width - 3, Button3.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Button3.Width - 3, Button3.Height - 3))
            End If
        End If
    End Sub


    Private Sub Button12_QueryAccessibilityHelp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.QueryAccessibilityHelpEventArgs) Handles Button12.QueryAccessibilityHelp

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub ButtonRotatePlus_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRotatePlus.MouseEnter
        ' The help text starts with a blank line, so the hint appears on the label's second line.
        help = ""
        help &= vbCrLf
        help &= "Specify a rotation angle. "
        Label1.Text = help
    End Sub
End Class
