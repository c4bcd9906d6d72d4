Public Class FormUndo
    ''' <summary>
    ''' Cancelling a user's close keeps this form alive, so closing only hides it and it can be shown
    ''' again; an application exit or shutdown is not cancelled.
    ''' </summary>
    Private Sub FormUndo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
    End Sub

    Private Sub FormUndo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Buttonundo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonundo.Click
        Try
        Catch ex As Exception
        End Try
    End Sub

End Class
