''' <summary>
''' Acts as a yes/no prompt: each button stores "YES" or "NO" in the form's Tag before closing, so
''' the choice can still be read after the form closes.
''' </summary>
Public Class FormMessage
    Private Sub ButtonYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonYes.Click
        Me.Tag = "YES"
        Me.Close()
    End Sub

    Private Sub FormMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The background colour is taken from wincolor each time the form loads.
        Me.BackColor = wincolor
    End Sub

    Private Sub ButtonNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNo.Click
        Me.Tag = "NO"
        Me.Close()
    End Sub
End Class
