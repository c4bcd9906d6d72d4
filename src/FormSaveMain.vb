''' <summary>
''' A save dialog that records the user's choice in its Tag before closing: "current" for the
''' current page, "all" for every page, "specify" for a typed page list, and an empty string on
''' cancel. It starts collapsed to height 126, and the range button expands it to 284 to show the
''' page field. The two whole-document buttons refuse to close while that field holds text.
''' Keystrokes into the field are filtered to the characters a page specification uses.
''' </summary>
Public Class FormSaveMain

#Region " Completed Form "
    ''' <summary>
    ''' Closing is refused while the page field has text; focus goes back to it so the user can
    ''' clear it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSavePage.Click
        If TextBox1.Text.Trim <> "" Then
            MessageBox.Show("The page specification field must be blank.", "Page selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TextBox1.Focus()
            Exit Sub
        End If
        Me.Tag = "current"
        Me.Close()
    End Sub
    ''' <summary>
    ''' The examples are only displayed; this form does not parse or check a specification against
    ''' them.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim sTemp As String = ""
        sTemp = sTemp & "1,4,5" & vbCrLf
        sTemp = sTemp & "4-8, 10-12" & vbCrLf
        sTemp = sTemp & "4-8, 10,16,20-25" & vbCrLf
        sTemp = sTemp & "10-1" & vbCrLf
        sTemp = sTemp & "1-3,15-E" & vbCrLf & vbCrLf

        sTemp = sTemp & "EEEE-E" & vbCrLf & vbCrLf

        sTemp = sTemp & "(E stands for last page, EE is second-last page, EEE third-last page, EEEE fourth-last)"
        MessageBox.Show(sTemp, "Samples of page specifications", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub ButtonSaveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveAll.Click
        If TextBox1.Text.Trim <> "" Then
            MessageBox.Show("The page specification field must be blank.", "Page selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TextBox1.Focus()
            Exit Sub
        End If
        Me.Tag = "all"
        Me.Close()
    End Sub
    ''' <summary>
    ''' Grows the form from its load height of 126 to 284, which shows the page field.
    ''' </summary>
    Private Sub ButtonSaveRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveRange.Click
        Me.Height = 284
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Only blankness is checked here; the field's contents are limited only by the key filter
    ''' below.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If TextBox1.Text.Trim = "" Then
            MessageBox.Show("Please specify the pages.", "Page selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TextBox1.Focus()
            Exit Sub
        End If
        Me.Tag = "specify"
        Me.Close()
    End Sub
    Private Sub FormSaveMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Height = 126
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' An empty Tag is how cancellation is told apart from the three save choices.
        Me.Tag = ""
        Me.Close()
    End Sub
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Try
            ' Backspace is let through first so that the user can still edit.
            If e.KeyChar = Convert.ToChar(Windows.Forms.Keys.Back) Then Exit Sub
            Dim sTemp As String
            sTemp = e.KeyChar
            ' The empty branches accept the key by leaving Handled False. IsNumeric on one
            ' character accepts a digit, and a lowercase "e" is rejected.
            If IsNumeric(sTemp) Then
            ElseIf sTemp = "E" Or sTemp = "," Or sTemp = "-" Or sTemp = " " Then
            Else
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
#End Region

End Class
