''' <summary>
''' The markup window: a floating tool window with the markup tools (operationtype "markup") and
''' the option panels of the image-processing operations that FormMarkupOptions starts. Form1
''' creates the one instance at start; it is hidden rather than closed.
''' </summary>
Public Class FormMarkup

    Private Sub FormMarkup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Sets the window up for the current operationtype and shows it beside the image.
    ''' </summary>
    Public Sub initiateoptionspanel()

        Try
            If operationtype = "markup" Then
                markuppanel()
            Else
                processpanel()
            End If
            If Not Me.Visible Then
                Me.Left = frmMain.Left + frmMain.Width - Me.Width - 30
                Me.Top = frmMain.Top + 120
                Me.Show(frmMain)
            End If
            Me.BringToFront()

        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E150"
        End Try

    End Sub

    Private Sub markuppanel()
        Throw New NotImplementedException()
    End Sub

End Class
