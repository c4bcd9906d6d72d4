''' <summary>
''' Small modal prompt: callers set Label1, numeric and the buttons' visibility, call ShowDialog
''' and read TextBox1 (empty after Cancel or No) or Tag ("OK", "CANCEL", "NO").
''' </summary>
Public Class FormInput

    ''' <summary>
    ''' True: TextBox1 takes digits and the decimal point that Val reads.
    ''' </summary>
    Public numeric As Boolean = False

    Private Sub FormInput_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            TextBox1.Text = ""
            Me.Tag = ""
            Me.ActiveControl = TextBox1
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If numeric And Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "."c Then e.Handled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Tag = "OK"
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TextBox1.Text = ""
        Me.Tag = "CANCEL"
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TextBox1.Text = ""
        Me.Tag = "NO"
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The prompt is a singleton (frmInput): it hides instead of closing. Closing a modal dialog
    ''' only hides it already, and must not be cancelled or ShowDialog would not return.
    ''' </summary>
    Private Sub FormInput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me.Modal Then
            Me.Hide()
            e.Cancel = (e.CloseReason = CloseReason.UserClosing)
        End If
    End Sub

End Class
