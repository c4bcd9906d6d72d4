''' <summary>
''' Sets the rotation angle of the current item, kept in column 2 of the shared mArray row
''' currentitem. OK turns the typed text into an angle from 0 up to but not including 360. Plus and
''' minus shift the stored angle by one degree. Each change repaints frmMain.PictureBox2 so the new
''' angle shows. Closing the form stores valid typed text in lastAngle, and a key filter limits what
''' can be typed.
''' </summary>
Public Class FormRotation
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        Dim test As String
        Try
            ' Backspace (char 8) must pass unfiltered, or typed characters could not be deleted.
            If e.KeyChar = Convert.ToChar(8) Then
                Exit Sub
            End If
            test = e.KeyChar
            ' Only digits, decimal separators and signs get through; Handled swallows any other
            ' key.
            If IsNumeric(test) = True Then
            ElseIf test = "." Or test = "," Or test = "-" Or test = "+" Then
            Else
                e.Handled = True
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        Dim s As String
        s = frmrotation.TextBox1.Text.Trim
        ' Empty text leaves the stored angle unchanged.
        If s = "" Then
            Me.Close()
        ElseIf Val(s) = 0 Or Val(s) = 360 Then
            mArray(currentitem, 2) = 0
        ElseIf Val(s) > 0 And Val(s) < 360 Then
            mArray(currentitem, 2) = Val(s)
        ElseIf Val(s) < 0 And Val(s) > -360 Then
            ' Negative input is wrapped up by one turn, so -90 gives 270.
            mArray(currentitem, 2) = 360 + Val(s)
        Else
            ' Input at or beyond a full turn either way, such as 450 or -360, resets the angle to
            ' 0.
            mArray(currentitem, 2) = 0
        End If
        frmMain.PictureBox2.Refresh()
        Me.Close()
    End Sub

    Private Sub ButtonPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlus.Click
        Try
            ' A nonzero column 16 blocks nudging. The angle is not wrapped here.
            If mArray(currentitem, 16) <> 0 Then
                Exit Sub
            End If
            mArray(currentitem, 2) = mArray(currentitem, 2) + 1
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMinus.Click
        Try
            ' Uses the same column 16 guard as ButtonPlus. The angle can fall below 0 here because
            ' it is not wrapped.
            If mArray(currentitem, 16) <> 0 Then
                Exit Sub
            End If
            mArray(currentitem, 2) = mArray(currentitem, 2) - 1
            frmMain.PictureBox2.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FormRotation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Empty or non-numeric text keeps the previous lastAngle.
        If TextBox1.Text <> "" AndAlso IsNumeric(TextBox1.Text) Then
            lastAngle = TextBox1.Text
        End If
    End Sub

    Private Sub FormRotation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The shared wincolor sets the form's background.
        BackColor = wincolor
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
