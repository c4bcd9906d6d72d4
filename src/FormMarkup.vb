''' <summary>
''' The markup window: a floating tool window with the markup tools (operationtype "markup") and
''' the option panels of the image-processing operations that FormMarkupOptions starts. Form1
''' creates the one instance at start; it is hidden rather than closed.
''' </summary>
Public Class FormMarkup

    Private Sub FormMarkup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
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

    ''' <summary>
    ''' The markup palette: only PanelOptions with the tools shows (the processing panels are
    ''' hidden), no tool is picked.
    ''' </summary>
    Private Sub markuppanel()
        For Each c As Control In Me.Controls
            c.Visible = c Is PanelOptions
        Next
        Me.Text = "Markup window"
        RadioButtonOptions12.Checked = True
        helpmessage = vbCrLf & "Select an option."
        Label1.Text = helpmessage
        PanelOptions.Invalidate()
    End Sub

    ''' <summary>
    ''' Picking a tool sets its cursor, its help message and the swatch to the tool's colour;
    ''' outline opens the shape picker, and text, image, barcode and curved text start their tool.
    ''' </summary>
    Private Sub RadioButtonOptions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOptions1.CheckedChanged, RadioButtonOptions2.CheckedChanged, RadioButtonOptions3.CheckedChanged, RadioButtonOptions4.CheckedChanged, RadioButtonOptions5.CheckedChanged, RadioButtonOptions6.CheckedChanged, RadioButtonOptions7.CheckedChanged, RadioButtonOptions8.CheckedChanged, RadioButtonOptions9.CheckedChanged, RadioButtonOptions10.CheckedChanged

        PanelOptions.Invalidate()
        If Not CType(sender, RadioButton).Checked Or operationtype <> "markup" Then Exit Sub
        Try
            Dim cur As Cursor = Cursors.Cross
            Dim col As Color = Colorlines
            Dim tool As Integer = 0
            frmresize.Hide()
            If sender Is RadioButtonOptions1 Then
                col = ColorRedact
                helpmessage = vbCrLf & "Draw a rectangle to redact."
            ElseIf sender Is RadioButtonOptions2 Then
                col = ColorHighlight
                helpmessage = vbCrLf & "Draw a rectangle to highlight."
            ElseIf sender Is RadioButtonOptions3 Then
                helpmessage = "Pick a shape," & vbCrLf & "then draw its frame."
                If frmShapes Is Nothing OrElse frmShapes.IsDisposed Then frmShapes = New FormShapes
                frmShapes.Left = Me.Left - frmShapes.Width - 8
                frmShapes.Top = Me.Top + 40
                frmShapes.Show()
            ElseIf sender Is RadioButtonOptions4 Then
                cur = cursor_pencil
                helpmessage = vbCrLf & "Draw a line."
            ElseIf sender Is RadioButtonOptions5 Then
                cur = cursor_path
                helpmessage = "Click the points of the path," & vbCrLf & "then confirm."
                linepath = New Drawing2D.GraphicsPath
                frmConfirmation.Hide()
            ElseIf sender Is RadioButtonOptions6 Then
                cur = Cursors.IBeam
                col = ColorText
                helpmessage = "Enter text, click on insert" & vbCrLf & "point, or draw angle line."
                tool = 6
            ElseIf sender Is RadioButtonOptions7 Then
                cur = cursor_pencil
                helpmessage = vbCrLf & "Draw freehand."
            ElseIf sender Is RadioButtonOptions8 Then
                helpmessage = "Draw the image's frame," & vbCrLf & "or click its place."
                tool = 8
            ElseIf sender Is RadioButtonOptions9 Then
                helpmessage = "Click where the barcode" & vbCrLf & "or stamp goes."
                tool = 9
            ElseIf sender Is RadioButtonOptions10 Then
                helpmessage = "Draw the chord line" & vbCrLf & "of the curved text."
                tool = 10
            End If
            frmMain.PictureBox2.Cursor = cur
            Label1.Text = helpmessage
            LabelOptionsColor.BackColor = col
            If col.GetBrightness >= 0.5 Then LabelOptionsColor.ForeColor = Color.Black Else LabelOptionsColor.ForeColor = Color.White
            If tool > 0 Then frmMain.starttool(tool)

        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E610"
        End Try

    End Sub

End Class
