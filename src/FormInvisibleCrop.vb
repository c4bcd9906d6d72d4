''' <summary>
''' The crop frame of the crop by specification: a borderless, see-through, always-on-top window
''' of the given physical size (Tag "w:h:res") that the user drags over the image. FormCrop,
''' shown beside it, nudges its edges and crops what lies under it.
''' </summary>
Public Class FormInvisibleCrop

    Private dragstart As Point

    Private Sub FormInvisibleCrop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then dragstart = e.Location
    End Sub

    Private Sub FormInvisibleCrop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Left = Me.Left + e.X - dragstart.X
            Me.Top = Me.Top + e.Y - dragstart.Y
        End If
    End Sub

    Private Sub FormInvisibleCrop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.DrawRectangle(New Pen(Color.Red, 2), New Rectangle(1, 1, Me.ClientSize.Width - 2, Me.ClientSize.Height - 2))
    End Sub

    Private Sub FormInvisibleCrop_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub

    Private Sub FormInvisibleCrop_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' FormCrop with its adjustment pad (right of its designed client area) beside the frame.
            frmCrop = New FormCrop
            frmCrop.ClientSize = New Size(frmCrop.PictureBox1.Right + 10, frmCrop.ClientSize.Height)
            frmCrop.TopMost = True
            Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
            frmCrop.Left = Math.Max(0, Math.Min(Me.Right + 10, area.Right - frmCrop.Width))
            frmCrop.Top = Math.Max(0, Math.Min(Me.Top, area.Bottom - frmCrop.Height))
            frmCrop.Show()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

End Class
