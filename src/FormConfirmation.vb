''' <summary>
''' Finishes, cancels or steps back the polyline the user is drawing in linepath on frmMain's
''' PictureBox2. OK and Close both call confirmpath and differ only in whether the figure is closed;
''' Cancel and the close box go through abort. confirmpath scales each point from the displayed
''' image to img, then either hands the path to frmMain.clip_freehand for a crop or stores it as a
''' new markup item in the shared m arrays. The form is hidden rather than disposed, so one instance
''' is reused.
''' </summary>
Public Class FormConfirmation

    Private Sub ButtonConfirmOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles ButtonConfirmOK.Click
        confirmpath(False)
    End Sub

    Private Sub ButtonConfirmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles ButtonConfirmClose.Click
        confirmpath(True)
    End Sub

    Private Sub ButtonConfirmCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles ButtonConfirmCancel.Click
        abort()
    End Sub

    Sub confirmpath(ByVal close As Boolean)
        Try
            If operationtype = "pathcrop" Then
                ' Scales display coordinates to the full image: with img 2000 wide and a 500-wide
                ' displayed image, ratiox is 4 and a point at X 120 becomes 480.
                ratiox = img.Width / frmMain.PictureBox2.Image.Width
                ratioy = img.Height / frmMain.PictureBox2.Image.Height
                Dim count2 As Integer = 0
                Dim pt1 As Point
                Dim pt2 As Point
                freehandpath2 = New Drawing2D.GraphicsPath
                ' With two or fewer points freehandpath2 stays empty and is still passed to
                ' clip_freehand.
                If linepath.PointCount > 2 Then
                    ' The loop joins each point to the next, so 5 points give count 0 to 3 and
                    ' four segments.
                    count2 = linepath.PointCount - 2
                    For count = 0 To count2 Step 1
                        pt1.X = linepath.PathPoints(count).X * ratiox
                        pt1.Y = linepath.PathPoints(count).Y * ratioy
                        pt2.X = linepath.PathPoints(count + 1).X * ratiox
                        pt2.Y = linepath.PathPoints(count + 1).Y * ratioy
                        freehandpath2.AddLine(pt1.X, pt1.Y, pt2.X, pt2.Y)
                    Next
                    ' CloseFigure adds the segment from the last point back to the first.
                    If close Then
                        freehandpath2.CloseFigure()
                    End If
                End If
                ' Clearing operationtype first means the next confirmation takes the markup
                ' branch.
                operationtype = ""
                frmMain.PictureBox2.Cursor = Cursors.Default
                frmMain.PictureBox2.Refresh()
                Me.Hide()
                frmMain.clip_freehand()
                Application.DoEvents()
                ' freehandpath2 is disposed only after clip_freehand returns, and is replaced so
                ' later references still find a valid empty path.
                freehandpath2.Dispose()
                freehandpath2 = New Drawing2D.GraphicsPath
                linepath.Dispose()
                linepath = New Drawing2D.GraphicsPath
            Else
                ' Outside tracking mode nothing is stored; the form only resets the message and
                ' hides.
                If frmMarkup.RadioButtonOptions5.Checked Then 'tracking
                    ratiox = img.Width / (frmMain.PictureBox2.Image.Width)
                    ratioy = img.Height / (frmMain.PictureBox2.Image.Height)
                    ' The shared index is advanced first so the new item fills a fresh slot in
                    ' mPaths, mOptions, mColors, mArray and mvalidate.
                    frmMain.mCount_increase()
                    Dim pt1 As Point
                    Dim pt2 As Point
                    Dim count2 As Integer = 0
                    mPaths(mCount) = New Drawing2D.GraphicsPath
                    ' Exactly two points are stored as a "line". Any other count is a "path"; 0 or
                    ' 1 points give a negative count2, so the loop is skipped and an empty path is
                    ' stored.
                    If linepath.PointCount = 2 Then
                        Dim zx As Integer = linepath.PathPoints(0).X * ratiox
                        Dim zy As Integer = linepath.PathPoints(0).Y * ratioy
                        Dim zx2 As Integer = linepath.PathPoints(1).X * ratiox
                        Dim zy2 As Integer = linepath.PathPoints(1).Y * ratioy
                        mPaths(mCount).AddLine(zx, zy, zx2, zy2)
                        mOptions(mCount) = "line"
                    Else 'path
                        count2 = linepath.PointCount - 2
                        For count = 0 To count2 Step 1
                            pt1.X = linepath.PathPoints(count).X * ratiox
                            pt1.Y = linepath.PathPoints(count).Y * ratioy
                            pt2.X = linepath.PathPoints(count + 1).X * ratiox
                            pt2.Y = linepath.PathPoints(count + 1).Y * ratioy
                            mPaths(mCount).AddLine(pt1.X, pt1.Y, pt2.X, pt2.Y)
                        Next
                        If close Then
                            mPaths(mCount).CloseFigure()
                            ' Column 15 is set only for a closed path.
                            mArray(mCount, 15) = 1.0
                        End If
                        mOptions(mCount) = "path"
                    End If
                    mColors(mCount) = Colorlines
                    mArray(mCount, 5) = LineThickness
                    currentitem = mCount
                    ' Together with disabling Redo, this makes the new item the latest undo state.
                    backup_max = backup_current
                    frmMain.ButtonMenuUndo.Enabled = True
                    frmMain.ButtonMenuRedo.Enabled = False
                    mvalidate(mCount) = True
                    linepath.Dispose()
                    linepath = New Drawing2D.GraphicsPath
                    ' Selecting option 12 leaves tracking mode so further clicks do not extend the
                    ' line.
                    frmMarkup.RadioButtonOptions12.Checked = True
                    frmMain.PictureBox2.Cursor = Cursors.Default
                    frmMain.PictureBox2.Refresh()
                End If
            End If
            helpmessage = vbCrLf + "Select an option"
            frmMarkup.Label1.Text = helpmessage
            Me.Hide()
        Catch ex As Exception
            ' On any failure the mode, cursor and form are still reset, but linepath is left as it
            ' was.
            frmMarkup.RadioButtonOptions12.Checked = True
            frmMain.PictureBox2.Cursor = Cursors.Default
            Me.Hide()
        End Try
    End Sub

    Sub abort()
        Try
            ' In other modes abort does nothing, so the FormClosing handler's own Hide is still
            ' needed.
            If frmMarkup.RadioButtonOptions5.Checked Or operationtype = "pathcrop" Then
                frmMain.PictureBox2.Cursor = Cursors.Default
                frmMarkup.RadioButtonOptions12.Checked = True
                helpmessage = vbCrLf + "Select an option"
                frmMarkup.Label1.Text = helpmessage
                If linepath IsNot Nothing Then
                    linepath.Dispose()
                    linepath = New Drawing2D.GraphicsPath
                    frmMain.PictureBox2.Refresh()
                End If
                Me.Hide()
            End If
        Catch ex As Exception
            frmMarkup.RadioButtonOptions12.Checked = True
            Me.Hide()
        End Try
    End Sub

    Private Sub FormConfirmation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Hide the form so that it is not removed from memory.
        abort()
        Me.Hide()
        ' Cancelling a user's close keeps this instance alive so it can be shown again; an
        ' application exit or shutdown is not cancelled.
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
    End Sub

    Private Sub FormConfirmation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackColor = wincolor
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUndo.Click
        Try
            Dim pt1 As Point
            Dim pt2 As Point
            Dim grpath As New Drawing2D.GraphicsPath
            ' Rebuilds the path from every point except the last: 5 points give count 0 to 2 and
            ' keep points 0 to 3. With 2 points the new path is empty.
            Dim count2 As Integer = (linepath.PointCount) - 3
            For count = 0 To count2 Step 1
                ' Point fields are Integer, so coordinates are rounded when the path is rebuilt.
                pt1.X = linepath.PathPoints(count).X
                pt1.Y = linepath.PathPoints(count).Y
                pt2.X = linepath.PathPoints(count + 1).X
                pt2.Y = linepath.PathPoints(count + 1).Y
                grpath.AddLine(pt1.X, pt1.Y, pt2.X, pt2.Y)
            Next
            linepath.Dispose()
            ' The clone becomes linepath, so grpath can be disposed at once.
            linepath = CType(grpath.Clone(), Drawing2D.GraphicsPath)
            grpath.Dispose()
            ' Refresh clears the old drawing before the shortened path is drawn again on gpb.
            frmMain.PictureBox2.Refresh()
            Using pn As New Pen(Color.DarkRed, 3)
                gpb.DrawPath(pn, linepath)
            End Using
        Catch ex As Exception
            ' A failure, such as linepath being Nothing, only beeps and leaves the path unchanged.
            Beep()
        End Try
    End Sub
End Class
