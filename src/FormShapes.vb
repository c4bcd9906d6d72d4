''' <summary>
''' Releasing the mouse over the picture records a shape choice in shapetype, chosen from the
''' pointer's height, and then closes the form.
''' </summary>
Public Class FormShapes
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        Dim y As Integer
        y = e.Y
        ' Each band runs from the previous bound up to this one: y=100 gives 2, and y of 235 or
        ' more leaves shapetype unchanged.
        If (y < 40) Then
            shapetype = 0
        ElseIf (y < 70) Then
            shapetype = 1
        ElseIf (y < 115) Then
            shapetype = 2
        ElseIf (y < 150) Then
            shapetype = 3
        ElseIf (y < 195) Then
            shapetype = 4
        ElseIf (y < 235) Then
            shapetype = 5
        End If
        ' The form closes even when no band matched.
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
End Class
