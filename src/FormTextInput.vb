' Edits the text of one markup item, chosen by the shared currentitem index, along with shared
' settings for font, color, highlight and multiline mode. Load lays out the text box from the
' multiline checkbox and restores the highlight flag. ButtonOK_Click writes the text, alignment,
' font and color back into the shared item arrays and rebuilds the item's path as a rectangle
' sized from the measured text. Closing the form checks RadioButtonOptions12 on frmMarkup, and
' caught errors beep and show a code in frmMain's status label.
Option Explicit On
Imports System
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Object

Imports System.Windows.Forms
Imports System.Windows.Forms.Timer

Imports System.Windows.Resources

Public Class FormTextInput
    Dim oldfontsize As Single
    Dim oldtext As String
    Public textrotation As Single = 0

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMarkup.RadioButtonOptions12.Checked = True
        Me.Close()
    End Sub
    Private Sub ButtonTextRecall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTextRecall.Click
        TextBox1.Text = textrecall1
        TextBox1.Focus()
    End Sub
    Private Sub FormTextInput_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmMarkup.RadioButtonOptions12.Checked = True
    End Sub
    ''' <summary>
    ''' KeyPreview is set in Load, so Insert pressed inside the text box reaches this handler. It
    ''' replaces the whole text with the last accepted text, even when that text is empty.
    ''' </summary>
    Private Sub MyInputboxSmall_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Insert Then
            TextBox1.Text = textrecall1
        End If
    End Sub
    Private Sub MyInputboxSmall_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The form sees the Insert key (recall) before the text box does.
            Me.KeyPreview = True
            If textrecall1 <> "" Then
                ButtonTextRecall.Enabled = True
            Else
                ButtonTextRecall.Enabled = False
            End If
            ' In multiline mode word wrap is off, so lines break only where newlines are typed.
            ' Only single-line mode binds Enter to ButtonOK.
            If CheckBoxMultiline.Checked = True Then
                TextBox1.Multiline = True
                TextBox1.WordWrap = False
                TextBox1.Height = 80
                multilinetext = True
            Else
                TextBox1.Multiline = False
                TextBox1.WordWrap = True
                TextBox1.Height = 30
                Me.AcceptButton = ButtonOK
                multilinetext = False
            End If
            ' Restores the checkbox from the shared HighlightText flag, which the checkbox handler
            ' keeps in step.
            If HighlightText = True Then
                CheckBoxHighlighttext.Checked = True
            Else
                CheckBoxHighlighttext.Checked = False
            End If
            ' With ButtonOK shown, the item's current font size and text are captured. Otherwise
            ' the box takes the shared MainFont and ColorText.
            If ButtonOK.Visible = True Then
                oldfontsize = mFonts(currentitem).Size
                oldtext = mText(currentitem)
            Else
                TextBox1.Font = MainFont
                TextBox1.ForeColor = ColorText
            End If
            Me.BackColor = wincolor
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E115"
        End Try
    End Sub
    Private Sub CheckBoxMultiline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMultiline.CheckedChanged
        If CheckBoxMultiline.Checked = True Then
            TextBox1.Multiline = True
            TextBox1.WordWrap = False
            TextBox1.Height = 80
            Me.AcceptButton = Nothing
            multilinetext = True
            RadioButtonAlignmentLeft.Enabled = True
            RadioButtonAlignmentCenter.Enabled = True
            RadioButtonAlignmentRight.Enabled = True
            LabelAlignment.Enabled = True
        Else
            ' A single-line box cannot show line breaks, so each CRLF becomes a space: "A", CRLF,
            ' "B" turns into "A B". The alignment controls are disabled in this mode.
            If TextBox1.Text.IndexOf(vbNewLine) <> -1 Then
                TextBox1.Text = TextBox1.Text.Replace(vbNewLine, " ")
            End If
            TextBox1.Multiline = False
            TextBox1.WordWrap = True
            TextBox1.Height = 30
            Me.AcceptButton = ButtonOK
            multilinetext = False
            RadioButtonAlignmentLeft.Enabled = False
            RadioButtonAlignmentCenter.Enabled = False
            RadioButtonAlignmentRight.Enabled = False
            LabelAlignment.Enabled = False
        End If
        TextBox1.Focus()
    End Sub
    Private Sub ButtonFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFont.Click
        ' A failed font assignment is ignored, so the dialog still opens with whatever font it
        ' last held.
        Try
            frmMain.FontDialog1.Font = MainFont
        Catch ex As Exception
        End Try
        If (frmMain.FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            TextBox1.Font = frmMain.FontDialog1.Font
            MainFont = frmMain.FontDialog1.Font
        End If
        TextBox1.Focus()
    End Sub
    Private Sub ButtonOptionsFont_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            frmMain.FontDialog1.Font = MainFont
        Catch ex As Exception
        End Try
        Try
            If (frmMain.FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' Builds a new Font from the dialog's name, size and style instead of keeping the
                ' dialog's own Font object.
                MainFont = New System.Drawing.Font(frmMain.FontDialog1.Font.Name, frmMain.FontDialog1.Font.Size, frmMain.FontDialog1.Font.Style)
                TextBox1.Font = MainFont
            End If
            TextBox1.Focus()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E116"
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try
            ' Blank text is refused and the form stays open for another try.
            If TextBox1.Text = "" Then
                MessageBox.Show("Text cannot be blank.", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            textrecall1 = TextBox1.Text
            mText(currentitem) = TextBox1.Text
            ' Column 16 of mArray holds the alignment code: 0 for left, 1 for center and 2 for
            ' right. The radio buttons are read through the frmtextinput instance, not Me.
            If (frmtextinput.RadioButtonAlignmentCenter.Checked = True) Then
                mArray(currentitem, 16) = 1
            ElseIf (frmtextinput.RadioButtonAlignmentRight.Checked = True) Then
                mArray(currentitem, 16) = 2
            Else
                mArray(currentitem, 16) = 0
            End If
            Dim newfont As System.Drawing.Font = TextBox1.Font
            ' The old bounds are read before the path is disposed, so the new rectangle keeps the
            ' item's top-left corner.
            Dim oldrectf As RectangleF = mPaths(currentitem).GetBounds
            Dim newsize As SizeF = gpb.MeasureString(mText(currentitem), newfont)

            mPaths(currentitem).Dispose()
            ' Sizes are scaled by the image's horizontal resolution over 100. At 300 dpi the ratio
            ' is 3, so text measured at 200×40 gives a 600×120 rectangle, and a 12 pt font becomes
            ' 36 pt.
            Dim ratio As Single = img.HorizontalResolution / 100
            Dim myRectangle As New Rectangle(CInt(oldrectf.X), CInt(oldrectf.Y), CInt(newsize.Width * ratio), CInt(newsize.Height * ratio))
            mPaths(currentitem) = New GraphicsPath
            mPaths(currentitem).AddRectangle(myRectangle)
            ' The old Font is disposed before the slot is overwritten. The text box keeps its own
            ' unscaled font.
            mFonts(currentitem).Dispose()
            mFonts(currentitem) = New System.Drawing.Font(newfont.Name, newfont.Size * img.HorizontalResolution / 100, newfont.Style)
            mColors(currentitem) = ColorText

            Me.Close()
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E117"
        End Try
    End Sub

    Private Sub CheckBoxHighlighttext_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxHighlighttext.CheckedChanged
        Application.DoEvents()
        ' Mirrors the checkbox into the shared HighlightText flag that Load reads on the next
        ' opening.
        If CheckBoxHighlighttext.Checked = True Then
            HighlightText = True
        Else
            HighlightText = False
        End If
        TextBox1.Focus()
    End Sub

    Private Sub ButtonColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonColor.Click
        ' The chosen color updates both the text box and the shared ColorText, which
        ' ButtonOK_Click copies into mColors.
        If (frmMain.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            TextBox1.ForeColor = frmMain.ColorDialog1.Color
            ColorText = frmMain.ColorDialog1.Color
        End If
    End Sub

End Class
