'Markup items: moving, resizing and deleting the selected item, and the image items' drag grip
Partial Public Class Form1

    ''' <summary>
    ''' Shifts item index by dx, dy and grows it by dw, dh (image px) about its top-left corner.
    ''' Outline shapes change their rectangle and are rebuilt by frmresize.rendershapes (which works on
    ''' currentitem); every other kind has its path transformed: rectangles stay rectangles, lines,
    ''' paths and freehand scale their points, text and images move with their bounds.
    ''' </summary>
    Public Sub movemarkups(ByVal index As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal dw As Integer, ByVal dh As Integer)
        Try
            If mOptions(index) = "outline" Then
                Dim r As Rectangle = mRects(index)
                If r.Width + dw < 1 Or r.Height + dh < 1 Then Beep() : Exit Sub
                mRects(index) = New Rectangle(r.X + dx, r.Y + dy, r.Width + dw, r.Height + dh)
                frmresize.rendershapes()
            Else
                Dim rf As RectangleF = mPaths(index).GetBounds()
                If (dw <> 0 And rf.Width + dw < 1) Or (dh <> 0 And rf.Height + dh < 1) Then Beep() : Exit Sub
                ' A flat side (a level line) keeps its size; scaling it would divide by zero.
                Dim m As New Matrix
                m.Translate(rf.X + dx, rf.Y + dy)
                m.Scale(If(rf.Width > 0, (rf.Width + dw) / rf.Width, 1), If(rf.Height > 0, (rf.Height + dh) / rf.Height, 1))
                m.Translate(-rf.X, -rf.Y)
                mPaths(index).Transform(m)
                If PanelResize.Visible Then panelresizeplace(index)
            End If
            filesaved = False
            PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E650"
        End Try
    End Sub

    ''' <summary>
    ''' Removes item index: its slot is cleared (the arrays ButtonBringtofront moves) and marked
    ''' invalid, and the windows that edit it are hidden. ask (the bare Delete key) asks first.
    ''' </summary>
    Public Sub deletecurrentitem(ByVal index As Integer, ByVal ask As Boolean)
        Try
            If index < 1 Or mvalidate(index) = False Then Exit Sub
            If ask Then
                If MessageBox.Show("Delete the current object?" & vbCrLf & "You cannot undo the action.", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            End If
            For i = 0 To mArray.GetUpperBound(1)
                mArray(index, i) = Nothing
            Next
            mPaths(index) = Nothing
            mImage(index) = Nothing
            mRects(index) = Nothing
            mColors(index) = Nothing
            mOptions(index) = Nothing
            mText(index) = Nothing
            mRegions(index) = Nothing
            mBubble(index) = Nothing
            mFonts(index) = Nothing
            mImagebackup(index) = Nothing
            mvalidate(index) = False
            filesaved = False
            frmresize.Hide()
            frmAdj.Hide()
            PanelResize.Visible = False
            PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E651"
        End Try
    End Sub

    ''' <summary>
    ''' Puts the grip 2 px right of item index, at its middle height (as FormResize's rotate does).
    ''' </summary>
    Private Sub panelresizeplace(ByVal index As Integer)
        Dim r As RectangleF = mPaths(index).GetBounds()
        PanelResize.Left = PictureBox2.Left + CInt((r.X + r.Width + 2) / ratiox)
        PanelResize.Top = PictureBox2.Top + CInt((r.Y + r.Height / 2) / ratioy - 10)
    End Sub

    ''' <summary>
    ''' The grip starts a width drag of the current image item; drag_startx is the last mouse x on screen.
    ''' </summary>
    Private Sub PanelResize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelResize.MouseDown
        If e.Button = MouseButtons.Left Then
            drag_startx = PanelResize.PointToScreen(e.Location).X
            drag_starty = PanelResize.PointToScreen(e.Location).Y
        End If
    End Sub

    ''' <summary>
    ''' While the left button is down the item's width follows the mouse and its height keeps the
    ''' image's aspect; the rectangle stays anchored at its top-left corner.
    ''' </summary>
    Private Sub PanelResize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelResize.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        Try
            Dim x As Integer = PanelResize.PointToScreen(e.Location).X
            Dim r As RectangleF = mPaths(currentitem).GetBounds()
            Dim w As Single = r.Width + (x - drag_startx) * ratiox
            If w < 4 * ratiox Then Exit Sub
            drag_startx = x
            r.Width = w
            r.Height = w * mImage(currentitem).Height / mImage(currentitem).Width
            mPaths(currentitem) = New GraphicsPath
            mPaths(currentitem).AddRectangle(r)
            filesaved = False
            panelresizeplace(currentitem)
            PictureBox2.Refresh()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E652"
        End Try
    End Sub

    ''' <summary>
    ''' The drag ends as an item drag does: FormResize and the grip are placed beside the new size.
    ''' </summary>
    Private Sub PanelResize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelResize.MouseUp
        Try
            If e.Button = MouseButtons.Left Then openResizeForm()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E653"
        End Try
    End Sub

    ''' <summary>
    ''' The grip: a grey frame with a double arrow across it.
    ''' </summary>
    Private Sub PanelResize_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelResize.Paint
        Using pn As New Pen(Color.Gray, 2)
            e.Graphics.DrawRectangle(pn, 1, 1, PanelResize.Width - 2, PanelResize.Height - 2)
            pn.CustomStartCap = New AdjustableArrowCap(3, 3)
            pn.CustomEndCap = New AdjustableArrowCap(3, 3)
            e.Graphics.DrawLine(pn, 8, PanelResize.Height \ 2, PanelResize.Width - 8, PanelResize.Height \ 2)
        End Using
    End Sub

End Class
