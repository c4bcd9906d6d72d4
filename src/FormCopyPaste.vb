''' <summary>
''' A dialog that sets its Tag to "paste", "copy" or "cancel" before closing, so the choice can be
''' read from the form afterwards. Paste also stores the typed resolution in resolutionlastcopy,
''' with 96 used when the value is not above 1. The copy-visible and copy-full buttons call frmMain
''' directly instead of setting Tag. The crop radio buttons only relabel the copy button, and the
''' Copy handler reads which one is checked when it is clicked.
''' </summary>
Public Class FormCopyPaste
    Private Sub ButtonPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPaste.Click
        ' Val reads leading digits, so empty or non-numeric text gives 0 and falls to 96, and "1"
        ' also gives 96, while "150" is stored as typed.
        If Val(TextBoxResolution.Text) > 1 Then
            resolutionlastcopy = Me.TextBoxResolution.Text
        Else
            resolutionlastcopy = 96
        End If
        Me.Tag = "paste"
        Me.Close()
    End Sub

    Private Sub ButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click
        Try
            ' Hide is wrapped in Try, so any exception it throws is swallowed and the copy carries
            ' on.
            frminvisible.Hide()
        Catch ex As Exception
        End Try
        If RadioButtonCropRectangle.Checked Then
        Else
            ' Every mode except rectangle gets a fresh Graphics for PictureBox2 in gpb, while
            ' rectangle leaves gpb as it was.
            gpb = frmMain.PictureBox2.CreateGraphics
        End If
        If RadioButtonCropSpecs.Checked Then
            ' Specs mode is refused when mCount > 0 or backup_current > 1, and the form then
            ' closes without setting Tag.
            If mCount > 0 Or backup_current > 1 Then
                MessageBox.Show("This option is not available while you have current markup items.", "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
                Exit Sub
            End If
            ' The size dialog opens modally at this form's position, and Tag is not set on this
            ' path either.
            frmWindowSize = New FormWindowSize
            frmWindowSize.Location = Me.Location
            frmWindowSize.ShowDialog()
        Else
            Me.Tag = "copy"
        End If
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Tag = "cancel"
        Me.Close()
    End Sub

    Private Sub ButtonCopyVisible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopyVisible.Click
        frmMain.copyvisible()
        Application.DoEvents()
        Me.Close()
    End Sub
    Private Sub ButtonCopyFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopyFull.Click
        ' savefinalizepage is called before copywholeimage.
        frmMain.savefinalizepage()
        frmMain.copywholeimage()
        Application.DoEvents()
        Me.Close()
    End Sub
    Private Sub TextBoxResolution_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxResolution.KeyPress
        Try
            ' Backspace (char 8) returns early so it still edits the box, and any other key
            ' IsNumeric rejects is marked handled and never reaches the text.
            If e.KeyChar = Convert.ToChar(8) Then
                Exit Sub
            End If
            Dim stringtoconv As String = e.KeyChar
            If IsNumeric(stringtoconv) Then
            Else
                e.Handled = True
            End If


        Catch ex As Exception
        End Try
    End Sub
    Private Sub RadioButtonCropSpecs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCropSpecs.CheckedChanged
        Me.ButtonCopy.Text = "Specify and copy"
    End Sub

    Private Sub RadioButtonCropRectangle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCropRectangle.CheckedChanged
        Me.ButtonCopy.Text = "Outline and copy"
    End Sub

    Private Sub RadioButtonCropFreehand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCropFreehand.CheckedChanged
        Me.ButtonCopy.Text = "Outline and copy"
    End Sub

    Private Sub RadioButtonCropPolygon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCropPolygon.CheckedChanged
        Me.ButtonCopy.Text = "Outline and copy"
    End Sub

    Private Sub FormCopyPaste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        frmMain.PictureBox2.Cursor = Cursors.Default

    End Sub
End Class
