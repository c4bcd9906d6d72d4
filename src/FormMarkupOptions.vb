''' <summary>
''' Floating menu of image-markup operations: each button sets the shared operationtype mode string,
''' then either arms a mouse-drawn rectangle on frmMain.PictureBox2 (crop, border cleanup) or calls
''' frmMarkup.initiateoptionspanel, and finally hides the form. Hovering a button sets the single
''' bdr flag, repaints that button so its Paint handler frames it with the brighter pen, and writes
''' a multi-line hint into Label1; leaving clears both. Key presses are forwarded to frmMain for
''' deleting the current item, zooming and resetting the cursor. A user's close only hides the form,
''' so the same instance and its state are reused on every later show.
''' </summary>
Public Class FormMarkupOptions

    Dim clr As Color = Color.FromArgb(255, 130, 130, 130)
    Dim pn As New System.Drawing.Pen(clr, 5)
    Dim br As Brush = New SolidBrush(clr)
    Dim br2 As Brush = New SolidBrush(Color.White)
    Dim fnt As New Font("Arial", 9)
    ''' <summary>
    ''' Scratch string that each MouseEnter handler rebuilds line by line with vbCrLf separators
    ''' before copying it into Label1.
    ''' </summary>
    Dim help As String
    ''' <summary>
    ''' One hover flag shared by every button rather than one per button; the Paint handlers read it
    ''' to choose pn2 while the pointer is over a button and pn1 otherwise.
    ''' </summary>
    Dim bdr As Boolean
    ''' <summary>
    ''' Hover frame pen, 3 px wide, a brighter blue than pn1.
    ''' </summary>
    Dim pn2 As New Drawing.Pen(Color.FromArgb(255, 15, 125, 210), 3)
    ''' <summary>
    ''' Resting frame pen, 3 px wide, a darker blue than pn2.
    ''' </summary>
    Dim pn1 As New Drawing.Pen(Color.FromArgb(255, 12, 95, 161), 3)

    ''' <summary>
    ''' A user's close only hides the window. Setting Cancel keeps the form from being disposed, so
    ''' later Show calls still find the same buttons and state; an application exit goes through.
    ''' </summary>
    Private Sub FormMarkupOptions_FormClosing(ByVal sender As System.Object,
                                              ByVal e As System.Windows.Forms.FormClosingEventArgs
                                              ) Handles Me.FormClosing
        Me.Hide()
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
    End Sub

    Private Sub ButtonMarkupCrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs
                                  ) Handles ButtonMarkupCrop.Click

        ' The cross cursor shows that the next drag on the main picture box draws the crop
        ' rectangle; pressing Escape on this form resets it to the default cursor.
        frmMain.PictureBox2.Cursor = Cursors.Cross
        ' Crop and border cleanup share this mode family and differ only in the value set here:
        ' borders1 for crop, which keeps the inside of the rectangle, and borders2 for cleanup,
        ' which whitens the outside.
        operationtype = "borders1"

        ' When mCount is above zero, frmMain.savemarkup runs before the new mode takes effect;
        ' when it is zero, nothing is saved.
        If mCount > 0 Then frmMain.savemarkup()
        ' Lets queued window messages, such as the cursor change and any repaint from the save, be
        ' handled before the menu hides.
        Application.DoEvents()
        Me.Hide()

    End Sub

    Private Sub ButtonMarkupWatermark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The mode string is assigned before frmMarkup.initiateoptionspanel is called, so any read
        ' of operationtype during that call already sees the new value; the same order is kept in
        ' every options button below.
        operationtype = "watermark"
        frmMarkup.initiateoptionspanel()

        Me.Hide()

    End Sub

    Private Sub ButtonMarkupRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs
                                           ) Handles ButtonMarkupRotation.Click

        operationtype = "rotation"
        frmMarkup.initiateoptionspanel()

        Me.Hide()

    End Sub

    Private Sub ButtonMarkupDeskew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs
                                         ) Handles ButtonMarkupDeskew.Click

        operationtype = "deskew"
        frmMarkup.initiateoptionspanel()

        Me.Hide()

    End Sub

    Private Sub ButtonMarkupResolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs
                                             ) Handles ButtonMarkupResolution.Click

        operationtype = "resolution"
        frmMarkup.initiateoptionspanel()

        Me.Hide()


    End Sub

    Private Sub ButtonMarkupOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs
                                        ) Handles ButtonMarkupOther.Click

        operationtype = "other"
        frmMarkup.initiateoptionspanel()
        Me.Hide()


    End Sub

    Private Sub ButtonMarkupBorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs
                                         ) Handles ButtonMarkupBorder.Click

        frmMain.PictureBox2.Cursor = Cursors.Cross
        operationtype = "borders2"

        ' Same steps as the crop button, but with the borders2 mode.
        If mCount > 0 Then frmMain.savemarkup()
        Application.DoEvents()
        Me.Hide()

    End Sub

    Private Sub ButtonUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Undo and redo act directly on the main form and leave this menu visible.
        frmMain.undo()

    End Sub

    Private Sub ButtonMarkupMono_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            ' Saves pending markup first, then copies the page (create_temp), converts it
            ' (convert2mono) and stores the result (savetemppage). The Undo button is enabled only
            ' after all of these succeed.
            If mCount > 0 Then frmMain.savemarkup()
            operationtype = "other"
            frmMain.create_temp()
            System.Windows.Forms.Application.DoEvents()
            frmMain.convert2mono()
            Application.DoEvents()
            frmMain.savetemppage()
            frmMain.ButtonMenuUndo.Enabled = True

            ' Hide runs only on success; on any exception the catch block beeps, writes the code
            ' E122 to the main status bar, and leaves the menu open.
            Me.Hide()

        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E122"
        End Try

    End Sub

    Private Sub ButtonRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmMain.redo()

    End Sub

    '======= MOUSE ENTER
    Private Sub ButtonMarkupCrop_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs
                                              ) Handles ButtonMarkupCrop.MouseEnter

        ' Sets the hover flag before Refresh so the immediate repaint draws the frame with pn2.
        bdr = True
        Me.ButtonMarkupCrop.Refresh()
        help = "Crop: "
        help += vbCrLf
        help += "Draw a rectangle. "
        help += vbCrLf
        help += "Crop the area inside "
        help += vbCrLf
        help += "the rectangle."

        Me.Label1.Text = help

    End Sub

    Private Sub ButtonMarkupDeskew_MarginChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles ButtonMarkupDeskew.MarginChanged


    End Sub


    Private Sub ButtonMarkupDeskew_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs
                                              ) Handles ButtonMarkupDeskew.MouseEnter

        bdr = True
        Me.ButtonMarkupDeskew.Refresh()
        help = "Deskew: "
        help += vbCrLf
        help += "Automatic deskew "
        help += vbCrLf
        help += "Manually deskew; "
        help += vbCrLf
        help += "draw a line along"
        help += vbCrLf
        help += "skew angle."

        ' The hint text goes straight into Label1; the matching MouseLeave empties it again.
        Me.Label1.Text = help


    End Sub

    Private Sub ButtonMarkupRotation_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs
                                                ) Handles ButtonMarkupRotation.MouseEnter

        bdr = True
        Me.ButtonMarkupRotation.Refresh()
        help = "Rotation: "
        help += vbCrLf
        help += "Clockwise, "
        help += vbCrLf
        help += "counterclockwise, "
        help += vbCrLf
        help += "upside-down. "

        Me.Label1.Text = help

    End Sub

    Private Sub ButtonMarkupResolution_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMarkupResolution.MouseEnter

        bdr = True
        Me.ButtonMarkupResolution.Refresh()
        help = "Resolution: "
        help += vbCrLf
        help += "Horizontal and/or "
        help += vbCrLf
        help += "vertical  resolutions; "
        help += vbCrLf
        help += "optional resampling. "

        Me.Label1.Text = help

    End Sub

    Private Sub ButtonMarkupBorder_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs
                                              ) Handles ButtonMarkupBorder.MouseEnter

        bdr = True
        Me.ButtonMarkupBorder.Refresh()
        help = "Border cleanup: "
        help += vbCrLf
        help += "Draw a rectangle."
        help += vbCrLf
        help += "White-wash the area"
        help += vbCrLf
        help += "outside the rectangle.   "

        Me.Label1.Text = help

    End Sub

    Private Sub ButtonMarkupOther_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs
                                             ) Handles ButtonMarkupOther.MouseEnter

        bdr = True
        Me.ButtonMarkupOther.Refresh()
        help = "Other Options: "
        help += vbCrLf
        help += "Inversions, "
        help += vbCrLf
        help += "monochrome,"
        help += vbCrLf
        help += "color pick."
        help += vbCrLf
        help += "color flooding."

        Me.Label1.Text = help

    End Sub

    Private Sub ButtonMarkupSetup_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Unlike the other hover handlers, this one leaves bdr and the button frames alone and
        ' only sets the hint text.
        help = "Setup: "
        help += vbCrLf
        help += "Change the default "
        help += vbCrLf
        help += "settings"

        Me.Label1.Text = help

    End Sub


    '================ MOUSE LEAVE ===========
    Private Sub ButtonMarkupMono_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Label1.Text = ""

    End Sub

    Private Sub ButtonMarkupCrop_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs
                                              ) Handles ButtonMarkupCrop.MouseLeave

        ' Clears the shared flag and repaints, so this button falls back to the darker pn1 frame.
        bdr = False
        Me.ButtonMarkupCrop.Refresh()

        help = ""

        Me.Label1.Text = help

    End Sub

    Private Sub ButtonMarkupDeskew_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs
                                              ) Handles ButtonMarkupDeskew.MouseLeave

        bdr = False
        Me.ButtonMarkupDeskew.Refresh()
        Me.Label1.Text = ""

    End Sub

    Private Sub ButtonMarkupRotation_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs
                                                ) Handles ButtonMarkupRotation.MouseLeave

        bdr = False
        Me.ButtonMarkupRotation.Refresh()
        Me.Label1.Text = ""

    End Sub

    Private Sub ButtonMarkupResolution_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMarkupResolution.MouseLeave

        bdr = False
        Me.ButtonMarkupResolution.Refresh()
        Me.Label1.Text = ""

    End Sub

    Private Sub ButtonMarkupBorder_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles ButtonMarkupBorder.MouseLeave

        bdr = False
        Me.ButtonMarkupBorder.Refresh()
        Me.Label1.Text = ""

    End Sub

    Private Sub ButtonMarkupOther_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
       Handles ButtonMarkupOther.MouseLeave

        bdr = False
        Me.ButtonMarkupOther.Refresh()
        Me.Label1.Text = ""

    End Sub


    Private Sub ButtonMarkupUtils_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs
                                             ) Handles ButtonMarkupUtils.MouseLeave

        ' No Refresh here, so the Utils frame keeps its hover color until the button is next
        ' repainted for another reason.
        bdr = False
        Me.Label1.Text = ""


    End Sub

    Private Sub FormMarkupOptions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown

        ' Only Delete, Add, Subtract and Escape have effects; every other key falls through the
        ' empty Case Else.
        Select Case e.KeyCode

            Case Keys.Delete
                ' Ctrl+Delete passes False as the second argument and plain Delete passes True;
                ' both act on the shared currentitem.
                If e.Control Then
                    frmMain.deletecurrentitem(currentitem, False)
                Else
                    frmMain.deletecurrentitem(currentitem, True)
                End If


            Case Keys.Add
                ' Plus and minus zoom only together with Ctrl: zoom(1) for plus and zoom(0) for
                ' minus. Without Ctrl they do nothing.
                If e.Control Then
                    frmMain.zoom(1)
                End If

            Case Keys.Subtract
                If e.Control Then
                    frmMain.zoom(0)
                End If

            Case Keys.Escape
                ' Restores the default cursor that the crop and border buttons replaced with a
                ' cross; the mode string is left unchanged.
                frmMain.PictureBox2.Cursor = Cursors.Default

            Case Else

        End Select


    End Sub

    Private Sub ButtonMarkupUtils_Click(ByVal sender As System.Object, ByVal e As System.EventArgs
                                        ) Handles ButtonMarkupUtils.Click

        operationtype = "utils"
        frmMarkup.initiateoptionspanel()
        Me.Hide()


    End Sub

    Private Sub ButtonMarkupUtils_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs
                                             ) Handles ButtonMarkupUtils.MouseEnter

        bdr = True
        ' No Refresh follows, so the new frame color only appears on the next repaint of the Utils
        ' button.
        help = "File utilities: "
        help += vbCrLf
        help += "Restore page"
        help += vbCrLf
        help += "Restore file"
        help += vbCrLf
        help += "Retrieve inserts."

        Me.Label1.Text = help

    End Sub


    Private Sub ButtonMarkupDeskew_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
                                         ) Handles ButtonMarkupDeskew.Paint

        ' Drawing is skipped while ButtonMarkupCrop is disabled, and the button then shows no
        ' frame of its own.
        If Not Me.ButtonMarkupCrop.Enabled Then Exit Sub

        If bdr Then
            ' Inset frame: for a 100 x 40 button the rectangle starts at (1,1) and is 97 x 37, so
            ' its right and bottom edges lie at x=98 and y=38. The 3 px pen centred on those edges
            ' then covers x 97 to 99, just inside the 0 to 99 client area.
            e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Me.ButtonMarkupDeskew.Width - 3, Me.ButtonMarkupDeskew.Height - 3))
        Else
            e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Me.ButtonMarkupDeskew.Width - 3, Me.ButtonMarkupDeskew.Height - 3))
        End If

    End Sub

    Private Sub ButtonMarkupresolution_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
    Handles ButtonMarkupResolution.Paint

        If Not Me.ButtonMarkupCrop.Enabled Then Exit Sub

        If bdr Then
            e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Me.ButtonMarkupResolution.Width - 3, Me.ButtonMarkupResolution.Height - 3))
        Else
            e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Me.ButtonMarkupResolution.Width - 3, Me.ButtonMarkupResolution.Height - 3))
        End If

    End Sub

    Private Sub ButtonMarkupborder_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
                                         ) Handles ButtonMarkupBorder.Paint

        If Not Me.ButtonMarkupCrop.Enabled Then Exit Sub

        If bdr Then
            e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Me.ButtonMarkupBorder.Width - 3, Me.ButtonMarkupBorder.Height - 3))
        Else
            e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Me.ButtonMarkupBorder.Width - 3, Me.ButtonMarkupBorder.Height - 3))
        End If


    End Sub

    Private Sub ButtonMarkuprotation_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
                                           ) Handles ButtonMarkupRotation.Paint

        ' Unlike the deskew, resolution and border handlers, this one checks its own button's
        ' Enabled state.
        If Not Me.ButtonMarkupRotation.Enabled Then Exit Sub

        If bdr Then
            e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Me.ButtonMarkupRotation.Width - 3, Me.ButtonMarkupRotation.Height - 3))
        Else
            e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Me.ButtonMarkupRotation.Width - 3, Me.ButtonMarkupRotation.Height - 3))
        End If


    End Sub

    Private Sub ButtonMarkupother_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
                                        ) Handles ButtonMarkupOther.Paint

        If Not Me.ButtonMarkupOther.Enabled Then Exit Sub

        If bdr Then
            e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Me.ButtonMarkupOther.Width - 3, Me.ButtonMarkupOther.Height - 3))
        Else
            e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Me.ButtonMarkupOther.Width - 3, Me.ButtonMarkupOther.Height - 3))
        End If


    End Sub

    Private Sub ButtonMarkupCrop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
                                         ) Handles ButtonMarkupCrop.Paint

        ' This handler's guard checks ButtonMarkupOther, not the crop button it draws on.
        If Not Me.ButtonMarkupOther.Enabled Then Exit Sub

        If bdr Then
            e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, Me.ButtonMarkupCrop.Width - 3, Me.ButtonMarkupCrop.Height - 3))
        Else
            e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, Me.ButtonMarkupCrop.Width - 3, Me.ButtonMarkupCrop.Height - 3))
        End If

    End Sub

    Private Sub FormMarkupOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Removes the label's border at load, so the hint text shows without a frame however the
        ' designer set it.
        Me.Label1.BorderStyle = BorderStyle.None

    End Sub


    Private Sub ButtonMarkupUtils_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs
                                        ) Handles ButtonMarkupUtils.Paint

        If Not Me.ButtonMarkupUtils.Enabled Then Exit Sub

        If bdr Then
            ' Unlike the other handlers, this one makes its brown-toned pens per paint and
            ' disposes them through Using, instead of reusing the pn1 and pn2 fields.
            Using pnx As New System.Drawing.Pen(Color.FromArgb(255, 203, 127, 84), 3)
                e.Graphics.DrawRectangle(pnx, New Rectangle(1, 1, Me.ButtonMarkupUtils.Width - 3, Me.ButtonMarkupUtils.Height - 3))
            End Using
        Else
            Using pn1x As New System.Drawing.Pen(Color.FromArgb(255, 156, 97, 65), 3)
                e.Graphics.DrawRectangle(pn1x, New Rectangle(1, 1, Me.ButtonMarkupUtils.Width - 3, Me.ButtonMarkupUtils.Height - 3))
            End Using
        End If

    End Sub

End Class
