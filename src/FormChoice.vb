''' <summary>
''' A dialog that reports which of its three buttons closed it, as the string "1", "2" or "3" in
''' Tag, for the caller to read after it closes.
''' </summary>
Public Class FormChoice

    Private Sub FormChoice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Tag = "0"    ' No button click returns 0
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Tag = "3"
        ' Tag is set before Close so the value is already in place when the caller reads it.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Tag = "2"
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Tag = "1"
        Me.Close()
    End Sub


End Class
