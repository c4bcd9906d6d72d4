''' <summary>
''' Small tool window beside FormResize for the current item. Tag "adj": ButtonFind picks the next
''' point of the line, path or bubble and the GroupBox2 arrows move that point; Tag "move": the
''' arrows move the whole item. Steps are frmresize.stp image px. It hides instead of closing.
''' </summary>
Public Class FormAdjustment

    ''' <summary>
    ''' Index into mPaths(currentitem).PathPoints of the picked point; -1 until one is picked.
    ''' </summary>
    Public pointindex As Integer = -1

    Public Sub New()
        InitializeComponent()
        ' With its handle made at start, a Close before the first Show (FormFileOpen_Load does one)
        ' goes through FormClosing and hides, instead of disposing the never-shown window.
        CreateHandle()
    End Sub

    Private Sub FormAdjustment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = wincolor
    End Sub

    Private Sub FormAdjustment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
    End Sub

    ''' <summary>
    ''' Each showing starts again with no point picked.
    ''' </summary>
    Private Sub FormAdjustment_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        pointindex = -1
        ButtonFind.Text = "Find point"
    End Sub

    ''' <summary>
    ''' Picks the next point, skipping points that sit where the picked one sits (the joints of a
    ''' path are stored twice), and marks it.
    ''' </summary>
    Private Sub ButtonFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFind.Click
        Try
            Dim pts() As PointF = mPaths(currentitem).PathPoints
            If pointindex < 0 Or pointindex >= pts.Length Then
                pointindex = 0
            Else
                Dim p0 As PointF = pts(pointindex)
                For k As Integer = 1 To pts.Length
                    pointindex = (pointindex + 1) Mod pts.Length
                    If pts(pointindex) <> p0 Then Exit For
                Next
            End If
            markpoint()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E660"
        End Try
    End Sub

    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        stepitem(0, -frmresize.stp)
    End Sub

    Private Sub ButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDown.Click
        stepitem(0, frmresize.stp)
    End Sub

    Private Sub ButtonLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLeft.Click
        stepitem(-frmresize.stp, 0)
    End Sub

    Private Sub ButtonRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRight.Click
        stepitem(frmresize.stp, 0)
    End Sub

    ''' <summary>
    ''' "move": the item moves by dx, dy through movemarkups. "adj": the picked point (the first one
    ''' if none is picked yet), and every point at the same place, moves by dx, dy.
    ''' </summary>
    Private Sub stepitem(ByVal dx As Integer, ByVal dy As Integer)
        Try
            If Me.Tag = "move" Then
                frmMain.movemarkups(currentitem, dx, dy, 0, 0)
                Exit Sub
            End If
            Dim pts() As PointF = mPaths(currentitem).PathPoints
            If pointindex < 0 Or pointindex >= pts.Length Then pointindex = 0
            Dim p0 As PointF = pts(pointindex)
            For k As Integer = 0 To pts.Length - 1
                If pts(k) = p0 Then pts(k) = New PointF(p0.X + dx, p0.Y + dy)
            Next
            mPaths(currentitem) = New Drawing2D.GraphicsPath(pts, mPaths(currentitem).PathTypes)
            filesaved = False
            markpoint()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E661"
        End Try
    End Sub

    ''' <summary>
    ''' Repaints the page and rings the picked point in red (display px); the next paint clears it.
    ''' </summary>
    Private Sub markpoint()
        Dim pts() As PointF = mPaths(currentitem).PathPoints
        ButtonFind.Text = "Next point"
        frmMain.PictureBox2.Refresh()
        Using g As Graphics = frmMain.PictureBox2.CreateGraphics()
            g.DrawEllipse(New Pen(Color.Red, 2), pts(pointindex).X / ratiox - 6, pts(pointindex).Y / ratioy - 6, 12, 12)
        End Using
        pathadjustmentframedrawn = True
    End Sub

End Class
