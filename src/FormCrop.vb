''' <summary>
''' A dialog that adjusts a crop frame, the form frminvisible, one pixel per click on a control-pad
''' picture. When the dialog closes, it hands the chosen destination to frmMain.cropframe. Save
''' records the centered option in centeredcrop and puts "clipboard" or "file" in Tag. Cancel
''' empties Tag. The closing handler reads Tag to decide whether to crop, then closes the frame.
''' </summary>
Public Class FormCrop

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty Tag tells FormClosing to skip the crop call.
        Me.Tag = ""
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If CheckBoxCentered.Checked = True Then
            centeredcrop = True
        Else
            centeredcrop = False
        End If
        ' Tag carries the destination string to FormClosing, which passes it on unchanged.
        If RadioButtonClipboard.Checked = True Then Me.Tag = "clipboard" Else Me.Tag = "file"
        Me.Close()
    End Sub
    Private Sub FormCrop_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any exception from cropping or closing the frame is swallowed, so the dialog still
        ' closes.
        Try
            ' OK on the crop frame's companion crops what lies under the frame.
            If CStr(Me.Tag) <> "" And frminvisible.Visible Then frmMain.cropframe(CStr(Me.Tag))
            ' This runs after the crop call whatever Tag holds, so cancelling also removes the
            ' frame.
            If frminvisible.Visible Then frminvisible.Close()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FormCrop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = wincolor
    End Sub
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' The pad is split into bands. The top band moves the top edge, the bottom band the bottom
        ' edge, and the middle bands the left or right edge. Clicks exactly on 22, 46 or 68 change
        ' nothing.
        If e.X > 1 And e.Y > 1 Then
            If e.Y < 23 Then
                ' A click at (30,10) makes Top +1 and Height -1, so the top edge moves down while
                ' the bottom stays put.
                If e.X > 22 And e.X < 46 Then
                    PictureBox1.Top = PictureBox1.Top + 1
                    frminvisible.Top = frminvisible.Top + 1
                    frminvisible.Height = frminvisible.Height - 1
                ElseIf e.X > 46 And e.X < 68 Then
                    PictureBox1.Top = PictureBox1.Top + 1
                    frminvisible.Top = frminvisible.Top - 1
                    frminvisible.Height = frminvisible.Height + 1
                End If
            ElseIf e.Y < 46 Then
                If e.X < 22 Then
                    PictureBox1.Left = PictureBox1.Left + 1
                    frminvisible.Left = frminvisible.Left + 1
                    frminvisible.Width = frminvisible.Width - 1
                ElseIf e.X > 68 Then
                    PictureBox1.Left = PictureBox1.Left + 1
                    frminvisible.Width = frminvisible.Width + 1
                End If
            ElseIf e.Y < 68 Then
                If e.X < 22 Then
                    PictureBox1.Left = PictureBox1.Left + 1
                    frminvisible.Left = frminvisible.Left - 1
                    frminvisible.Width = frminvisible.Width + 1
                ElseIf e.X > 68 Then
                    PictureBox1.Left = PictureBox1.Left + 1
                    frminvisible.Width = frminvisible.Width - 1
                End If
            ElseIf e.Y > 68 Then
                ' Only Height changes here, so just the bottom edge moves.
                If e.X > 22 And e.X < 46 Then
                    PictureBox1.Top = PictureBox1.Top + 1
                    frminvisible.Height = frminvisible.Height + 1
                ElseIf e.X > 46 And e.X < 68 Then
                    PictureBox1.Top = PictureBox1.Top + 1
                    frminvisible.Height = frminvisible.Height - 1
                End If

            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        ' Snaps the pad back to its resting spot, undoing the one-pixel offset from MouseDown so
        ' the press looks like a button.
        PictureBox1.Left = 345
        PictureBox1.Top = 25
    End Sub
End Class
