''' <summary>
''' Asks whether to append or overwrite: each button stores its choice as a string in Tag and closes
''' the form, so the caller reads Tag afterwards, and Cancel leaves it empty.
''' </summary>
Public Class FormSave

    Private Sub ButtonAppend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAppend.Click
        Me.Tag = "Append"
        Me.Close()
    End Sub

    Private Sub ButtonOverwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOverwrite.Click
        Me.Tag = "Overwrite"
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' Only Cancel puts the cursor on frmMain's PictureBox2 back to default; Append and
        ' Overwrite leave it as it is.
        frmMain.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Tag = ""
        Me.Close()
    End Sub

    Private Sub FormSave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackColor = wincolor
    End Sub

End Class
