''' <summary>
''' Collects the text, font, colour, diameter and location for a curved-text item, and finishes the
''' item when OK is pressed. On OK, the item's drawing origin comes from the bounds of the current
''' path, mPaths(currentitem), and its radius from column 9 of its mArray row. These are passed to
''' completecurvedtext. If the item was new and the entry at mCount is valid after that call, option
''' 12 on the markup form is selected and the main picture is repainted. The font and colour pickers
''' are the dialogs owned by frmMain. The diameter and location buttons step their text boxes in
''' place. Closing the form repaints the picture and resets its cursor.
''' </summary>
Public Class FormCurbedText

    Private Sub ButtonTextOK_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ButtonTextOK.Click

        ' Blank or whitespace-only text is refused with a beep, and focus goes back to the box so
        ' nothing is drawn.
        If Textbox1.Text.Trim = "" Then
            Beep()
            Textbox1.Focus()
            Exit Sub
        End If

        Dim rec As System.Drawing.RectangleF
        rec = mPaths(currentitem).GetBounds
        ' CInt rounds to the nearest integer, with halves going to the even number, so 10.5
        ' becomes 10 and 11.5 becomes 12.
        Dim x As Integer = CInt(rec.X)
        Dim y As Integer = CInt(rec.Y)
        Dim radius As Integer = CInt(mArray(currentitem, 9))
        Dim movevec As New Point(0, 0)
        ' A new item (Form1.insertcurvedtext) is the invalid placeholder until it is made
        Dim isnew As Boolean = Not mvalidate(currentitem)

        Call completecurvedtext(x, y, radius, movevec)
        If isnew And mvalidate(mCount) Then
            frmMarkup.RadioButtonOptions12.Checked = True
            frmMain.PictureBox2.Refresh()
        End If
    End Sub

    Private Sub ButtonTextRecall_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ButtonTextRecall.Click
        Textbox1.Text = textrecall3
    End Sub

    Private Sub ButtonFont_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ButtonFont.Click
        Try
            ' Any error while seeding the dialog with the current font is ignored, so the dialog
            ' still opens.
            frmMain.FontDialog1.Font = Textbox1.Font
        Catch ex As Exception

        End Try

            If (frmMain.FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then Textbox1.Font = frmMain.FontDialog1.Font
    End Sub

    Private Sub ButtonColor_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ButtonColor.Click
        If (frmMain.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then Textbox1.ForeColor = frmMain.ColorDialog1.Color
    End Sub

    Private Sub FormCurbedText_FormClosed(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.PictureBox2.Cursor = Cursors.Default 'to be safe reset the cursor to default

    End Sub

    Private Sub FormCurbedText_FormClosing(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        frmMain.PictureBox2.Refresh()

    End Sub

    Private Sub FormCurbedText_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim instructions As String = "Insert text. Draw a line at the angle of"
            instructions = instructions & vbCrLf & "the curve chord. Then drag the object "
            instructions = instructions & vbCrLf & "into place. Adjust the curvature."
            LabelInstructions.Text = instructions

            ' Defaults are filled in only when frmcurb's diameter box is empty. A cm value of 2.54
            ' selects the metric label and 12; otherwise the inch label and 5 are used.
            If frmcurb.TextBoxDiameter.Text = "" Then
                If cm = 2.54 Then
                    LabelDiameter.Text = "Diameter (cm)"
                    TextBoxDiameter.Text = 12.0
                Else
                    LabelDiameter.Text = "Diamter (Inches)"
                    TextBoxDiameter.Text = 5.0
                End If
            End If

            chordlength = 0
            Me.BackColor = wincolor
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ButtonDiameterMinus_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ButtonDiameterMinus.Click
        Try
            ' Each press divides by 1.05 and keeps two decimals, so 12.00 becomes 11.43. Text that
            ' is not a number throws, and the exception is swallowed, leaving the box unchanged.
            TextBoxDiameter.Text = Format(CDbl(TextBoxDiameter.Text) / 1.05, "0.00")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonDiameterPlus_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ButtonDiameterPlus.Click
        Try
            ' Each press multiplies by 1.05, so 12.00 becomes 12.60.
            TextBoxDiameter.Text = Format(CDbl(TextBoxDiameter.Text) * 1.05, "0.00")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim xx As Single = CSng(TextBoxLocation.Text)
            ' The angle is moved into 0–360, stepped down 5 degrees, then mapped back into -180 to
            ' 180. For example, -178 becomes 182, then 177.
            If xx < 0 Then xx = 360 + xx
            xx = xx - 5.0
            If xx > 180 Then xx = xx - 360
            TextBoxLocation.Text = Format(xx, "0.00")

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim xx As Single = CSng(TextBoxLocation.Text)
            ' This is the same wrap as the minus button, stepping up instead. For example, 178
            ' becomes 183 and then -177, and -3 becomes 357, then 362, then 2.
            If xx < 0 Then xx = 360 + xx
            xx = xx + 5.0
            If xx > 180 Then xx = xx - 360
            TextBoxLocation.Text = Format(xx, "0.00")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        Dim str As String = "1. Draw a line at the angle of the curve's chord (the imaginary line connecting straight the two ends of the curve). "
        str = str & "The curve will drawn on the left side of the drawn line;  so, draw the line clockwise or counterclockwise for the correct orientation of the curve. "
        str = str & vbCrLf + vbCrLf
        str = str & "2. Click on the drawn curve object.  The 'Make changes' window will appear. Drag the curve object into place."
        str = str & vbCrLf + vbCrLf
        str = str & "3. Adjust the curvature of the curve with 'Bend' options.  Optionally adjust the angle with the Rotation options. "
        str = str & vbCrLf + vbCrLf
        str = str & "Press on the 'Flip' button to change the orientation of the text (clockwise, counterclockwise)."
        MessageBox.Show(str, "Help", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
