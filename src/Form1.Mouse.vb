'The markup button and PictureBox2's mouse: drawing the markup tools, selecting and dragging items,
'panning, and the hand-over of rectangles, lines, clicks and freehand paths to the other operations
Partial Public Class Form1

    Private Sub ButtonmenuMarkup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonmenuMarkup.Click
        startmarkup()
    End Sub

    Private Sub ButtonmenuMarkup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonmenuMarkup.MouseDown
        If e.Button = MouseButtons.Right Then startmarkup()
    End Sub

    ''' <summary>
    ''' Markup mode: shows the markup window with its tools for the open image.
    ''' </summary>
    Friend Sub startmarkup()

        Try
            If img Is Nothing Then Exit Sub
            frmMarkupOptions.Hide()
            operationtype = "markup"
            If gpb IsNot Nothing Then gpb.Dispose()
            gpb = PictureBox2.CreateGraphics
            frmMarkup.initiateoptionspanel()

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E600"
        End Try

    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown

        Try
            DragAction = False
            mMove = False
            If img Is Nothing Or PictureBox2.Image Is Nothing Or e.Button <> MouseButtons.Left Then Exit Sub
            ratiox = img.Width / PictureBox2.Image.Width
            ratioy = img.Height / PictureBox2.Image.Height
            If gpb IsNot Nothing Then gpb.Dispose()
            gpb = PictureBox2.CreateGraphics
            startpoint = e.Location
            endpoint = e.Location

            If operationtype = "pathcrop" Or (operationtype = "markup" And frmMarkup.RadioButtonOptions5.Checked) Then
                addvertex(e.Location)
                Exit Sub
            End If

            If (operationtype = "markup" And frmMarkup.RadioButtonOptions12.Checked) Or operationtype = "" Then
                ' A click on an item selects it and starts dragging it; elsewhere mHit hides the item editor
                ' and the image grip goes too.
                ' The drag state is set first: mHit's DoEvents may already run the release
                ' (a quick click), which then opens the editor and ends the drag.
                Dim n As Integer = 0
                mMove = True
                DragAction = True
                mDragOffset = New Point(0, 0)
                If mCount > 0 Then n = mHit(CInt(e.X * ratiox), CInt(e.Y * ratioy))
                If n = 0 Then
                    mMove = False
                    PanelResize.Visible = False
                End If
                If n > 0 Then
                    If DragAction Then
                        currentitem = n
                        activeframe = True
                        PictureBox2.Refresh()
                    End If
                    Exit Sub
                ElseIf operationtype = "" And panning Then
                    dragstart = Control.MousePosition
                    lastdrag = New Point(-Panel1.AutoScrollPosition.X, -Panel1.AutoScrollPosition.Y)
                    PictureBox2.Cursor = Cursors.Hand
                ElseIf mCount > 0 Then
                    PictureBox2.Refresh()
                End If
                DragAction = operationtype = "" And panning
                Exit Sub
            End If

            If operationtype = "freehandcrop" Or (operationtype = "markup" And frmMarkup.RadioButtonOptions7.Checked) Then
                If freehandpath IsNot Nothing Then freehandpath.Dispose()
                freehandpath = New GraphicsPath
                freehandpoint = e.Location
            End If
            If operationtype = "markup" Then frmresize.Hide()
            DragAction = True

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E601"
        End Try

    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove

        Try
            If img Is Nothing Or PictureBox2.Image Is Nothing Then Exit Sub
            ratiox = img.Width / PictureBox2.Image.Width
            ratioy = img.Height / PictureBox2.Image.Height
            ToolStripStatusLabelxy.Text = CInt(e.X * ratiox) & ", " & CInt(e.Y * ratioy)
            If Not DragAction Or e.Button <> MouseButtons.Left Then Exit Sub
            endpoint = e.Location

            If mMove Then
                ' Moves by what the mouse went since the press, less what was already moved.
                Dim dx As Integer = CInt((e.X - startpoint.X) * ratiox) - mDragOffset.X
                Dim dy As Integer = CInt((e.Y - startpoint.Y) * ratioy) - mDragOffset.Y
                If dx <> 0 Or dy <> 0 Then
                    activeframe = True
                    movemarkups(currentitem, dx, dy, 0, 0)
                    mDragOffset.Offset(dx, dy)
                End If
            ElseIf operationtype = "" Then
                Dim mp As Point = Control.MousePosition
                Panel1.AutoScrollPosition = New Point(lastdrag.X - (mp.X - dragstart.X), lastdrag.Y - (mp.Y - dragstart.Y))
            ElseIf operationtype = "freehandcrop" Or (operationtype = "markup" And frmMarkup.RadioButtonOptions7.Checked) Then
                freehandpath.AddLine(freehandpoint, e.Location)
                gpb.DrawLine(pnLine, freehandpoint, e.Location)
                freehandpoint = e.Location
            Else
                ' Rubber band: a line for the line-like jobs, else the rectangle.
                PictureBox2.Refresh()
                Dim pn As New Pen(Color.Red, 1)
                pn.DashStyle = DashStyle.Dash
                If operationtype = "deskew" Or (operationtype = "markup" And (frmMarkup.RadioButtonOptions4.Checked Or frmMarkup.RadioButtonOptions6.Checked Or frmMarkup.RadioButtonOptions10.Checked)) Then
                    gpb.DrawLine(pn, startpoint, endpoint)
                ElseIf operationtype <> "other" And Not (operationtype = "markup" And frmMarkup.RadioButtonOptions9.Checked) Then
                    gpb.DrawRectangle(pn, displayrect())
                End If
                pn.Dispose()
            End If

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E602"
        End Try

    End Sub

    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp

        Try
            If Not DragAction Or img Is Nothing Then Exit Sub
            DragAction = False
            endpoint = e.Location

            If mMove Then
                mMove = False
                openResizeForm()
                Exit Sub
            End If
            If operationtype = "" Then
                PictureBox2.Cursor = Cursors.Default
                Exit Sub
            End If

            ' A press and release within 3 display px is a click.
            Dim click As Boolean = Math.Abs(endpoint.X - startpoint.X) < 3 And Math.Abs(endpoint.Y - startpoint.Y) < 3
            Dim p1 As New Point(CInt(startpoint.X * ratiox), CInt(startpoint.Y * ratioy))
            Dim p2 As New Point(CInt(endpoint.X * ratiox), CInt(endpoint.Y * ratioy))
            If click Then p2 = p1
            Dim r As Rectangle = displayrect()
            Dim ri As New Rectangle(CInt(r.X * ratiox), CInt(r.Y * ratioy), CInt(r.Width * ratiox), CInt(r.Height * ratioy))
            ri.Intersect(New Rectangle(0, 0, img.Width, img.Height))

            Select Case operationtype
                Case "borders1", "borders2"
                    If Not click Then cropborders(ri)
                Case "crop"
                    If Not click Then cropselection(ri)
                Case "deskew"
                    If Not click Then deskewmanual(p1, p2)
                Case "other"
                    pixelclick(p2)
                Case "freehandcrop"
                    freehandpath2 = scaledpath(freehandpath)
                    freehandpath2.CloseFigure()
                    PictureBox2.Refresh()
                    clip_freehand()
                Case "markup"
                    Dim pth As New GraphicsPath
                    If frmMarkup.RadioButtonOptions6.Checked Then
                        inserttext(p1, p2)
                    ElseIf frmMarkup.RadioButtonOptions10.Checked Then
                        insertcurvedtext(p1, p2)
                    ElseIf frmMarkup.RadioButtonOptions9.Checked Or (frmMarkup.RadioButtonOptions8.Checked And click) Then
                        insertimageat(p1)
                    ElseIf frmMarkup.RadioButtonOptions8.Checked Then
                        insertimageitem(ri)
                    ElseIf frmMarkup.RadioButtonOptions7.Checked Then
                        If freehandpath.PointCount > 1 Then newitem("freehand", scaledpath(freehandpath), Colorlines) Else PictureBox2.Refresh()
                    ElseIf click Then
                        PictureBox2.Refresh()
                    ElseIf frmMarkup.RadioButtonOptions4.Checked Then
                        pth.AddLine(p1, p2)
                        newitem("line", pth, Colorlines)
                    ElseIf frmMarkup.RadioButtonOptions1.Checked Or frmMarkup.RadioButtonOptions2.Checked Or frmMarkup.RadioButtonOptions3.Checked Then
                        pth.AddRectangle(ri)
                        If frmMarkup.RadioButtonOptions1.Checked Then
                            newitem("redact", pth, ColorRedact)
                        ElseIf frmMarkup.RadioButtonOptions2.Checked Then
                            newitem("highlight", pth, ColorHighlight)
                        Else
                            newitem("outline", pth, Colorlines)
                        End If
                    End If
            End Select

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E603"
        End Try

    End Sub

    ''' <summary>
    ''' The dragged rectangle in display px, whichever way it was drawn.
    ''' </summary>
    Private Function displayrect() As Rectangle
        Return New Rectangle(Math.Min(startpoint.X, endpoint.X), Math.Min(startpoint.Y, endpoint.Y), Math.Abs(endpoint.X - startpoint.X), Math.Abs(endpoint.Y - startpoint.Y))
    End Function

    ''' <summary>
    ''' A copy of a display-px path in image px.
    ''' </summary>
    Private Function scaledpath(ByVal pth As GraphicsPath) As GraphicsPath
        Dim p As GraphicsPath = CType(pth.Clone(), GraphicsPath)
        Dim m As New Matrix
        m.Scale(ratiox, ratioy)
        p.Transform(m)
        Return p
    End Function

    ''' <summary>
    ''' Path tool and path crop: a click adds a vertex to linepath (display px); FormConfirmation
    ''' finishes it. linepath holds the vertices from the second click on; the first waits in newlinefrom.
    ''' </summary>
    Private Sub addvertex(ByVal p As Point)
        If linepath Is Nothing Then linepath = New GraphicsPath
        If linepath.PointCount = 0 Then
            If frmConfirmation.Visible Then
                linepath.AddLine(newlinefrom, p)
            Else
                newlinefrom = p
                gpb.FillRectangle(Brushes.DarkRed, p.X - 2, p.Y - 2, 5, 5)
            End If
        Else
            Dim pts As New List(Of PointF)(linepath.PathPoints)
            pts.Add(p)
            linepath.Reset()
            linepath.AddLines(pts.ToArray())
        End If
        If linepath.PointCount > 0 Then gpb.DrawPath(pnLine, linepath)
        If Not frmConfirmation.Visible Then
            ' Out of the way of the next clicks: at the right of the window, below the markup window.
            frmConfirmation.Left = Me.Left + Me.Width - frmConfirmation.Width - 30
            frmConfirmation.Top = Me.Top + 120
            If frmMarkup.Visible Then frmConfirmation.Top = frmMarkup.Bottom + 8
            frmConfirmation.Show()
        End If
    End Sub

    ''' <summary>
    ''' Makes a markup item from a path in image px with the current line thickness, as
    ''' FormConfirmation.confirmpath does; an outline takes the shape picked in FormShapes.
    ''' </summary>
    Friend Sub newitem(ByVal kind As String, ByVal pth As GraphicsPath, ByVal col As Color)
        mCount_increase()
        mPaths(mCount) = pth
        mOptions(mCount) = kind
        mColors(mCount) = col
        mArray(mCount, 5) = LineThickness
        mvalidate(mCount) = True
        currentitem = mCount
        If kind = "outline" Then
            mRects(mCount) = Rectangle.Round(pth.GetBounds())
            mArray(mCount, 3) = shapetype
            frmresize.rendershapes()
        End If
        finishitem()
    End Sub

    ''' <summary>
    ''' A cursor from a bitmap, through an icon stream: Mono makes a cursor from a stream but not
    ''' from the handle of GetHicon (X11 BadCursor, then a crash).
    ''' </summary>
    Private Function bitmapcursor(ByVal b As Bitmap) As Cursor
        Dim ms As New MemoryStream
        Icon.FromHandle(b.GetHicon).Save(ms)
        ms.Position = 0
        Return New Cursor(ms)
    End Function

End Class
