''' <summary>
''' Closes itself when Cancel is pressed; no other behaviour is defined.
''' </summary>
Public Class FormSaveMenu
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
End Class
