' Handles the main form's Copy/Paste menu commands. The advanced command sets up a FormCopyPaste
' dialog from the state of PictureBox2 and the clipboard, shows it modally, then acts on the
' string left in its Tag: "copy" starts a crop by setting operationtype and preparing cursors and
' paths, while "paste" calls PastefromClipboard. The plain Paste command skips the dialog. Both
' paste routes refuse to paste while a markup or resize window is visible. widthlastcopy and
' resolutionlastcopy are shared form state used to suggest a resolution for pasting.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.TimeSpan
Imports System.Math
Imports System.Runtime.InteropServices
Imports BitMiracle.LibTiff.Classic
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copy controls depend only on whether PictureBox2 shows an image, and paste controls depend
    ''' only on whether the clipboard holds one, so each half of the dialog is enabled on its own.
    ''' </summary>
    Private Sub CopyPasteAdvancedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyPasteAdvancedToolStripMenuItem.Click
        Dim frmCopyPaste As New FormCopyPaste
        frmCopyPaste.TopMost = True
        frmCopyPaste.Left = 200
        frmCopyPaste.Top = 200

        If PictureBox2.Image Is Nothing Then
            frmCopyPaste.ButtonCopy.Enabled = False
            frmCopyPaste.ButtonCopyVisible.Enabled = False
            frmCopyPaste.ButtonCopyFull.Enabled = False
            frmCopyPaste.GroupBoxCopy.Enabled = False
            frmCopyPaste.LabelCopy.Enabled = False
        Else
            frmCopyPaste.ButtonCopy.Enabled = True
            frmCopyPaste.ButtonCopyVisible.Enabled = True
            frmCopyPaste.ButtonCopyFull.Enabled = True
            frmCopyPaste.GroupBoxCopy.Enabled = True
            frmCopyPaste.LabelCopy.Enabled = True
            frmCopyPaste.ButtonCopy.Focus()
        End If

        If Clipboard.ContainsImage() = True Then
            frmCopyPaste.GroupBoxPaste.Enabled = True
            frmCopyPaste.LabelPaste.Enabled = True
            frmCopyPaste.TextBoxResolution.Enabled = True
            frmCopyPaste.LabelResolution.Enabled = True


            ' Mono cannot read an image that another program put on the X clipboard.
            Try
            Dim bm As Bitmap = Clipboard.GetImage

            ' A clipboard bitmap as wide as the last copy is taken to be that copy, so its
            ' resolution is suggested. For example, with widthlastcopy 1200 and a 1200-pixel
            ' clipboard image, resolutionlastcopy is shown. Only the width is needed, so the
            ' bitmap is disposed at once.
            If bm.Width = widthlastcopy Then
                frmCopyPaste.TextBoxResolution.Text = CStr(resolutionlastcopy)
            Else
                frmCopyPaste.TextBoxResolution.Text = ""
            End If
            bm.Dispose()
            bm = Nothing
            Catch ex As Exception
            End Try

            ' When img is set, this replaces the suggestion made above with the open image's
            ' resolution. When img is Nothing, the exception is swallowed and the earlier text
            ' stays.
            Try
                frmCopyPaste.LabelResCurrent.Text = "Open image resolution: " & CStr(CInt(img.HorizontalResolution))
                frmCopyPaste.TextBoxResolution.Text = CStr(CInt(img.HorizontalResolution))
            Catch ex As Exception

            End Try
        Else
            ' With no clipboard image and no open image, the method returns before the dialog is
            ' shown.
            If img Is Nothing Then
                Exit Sub
            End If
            frmCopyPaste.GroupBoxPaste.Enabled = False
            frmCopyPaste.LabelPaste.Enabled = False
            frmCopyPaste.TextBoxResolution.Enabled = False
            frmCopyPaste.LabelResolution.Enabled = False
            frmCopyPaste.LabelResCurrent.Text = ""
        End If
        frmCopyPaste.ShowDialog()

        ' Tag is read only after ShowDialog returns, so the dialog has to set it before closing;
        ' any other value does nothing.
        If frmCopyPaste.Tag = "copy" Then
            Try
                PictureBox2.Refresh()
                Dim text As String = "Please outline crop area"
                Dim sf As New StringFormat()
                sf.Alignment = StringAlignment.Center
                Dim rr As New Rectangle(6, 6, 200, 25)
                Dim rrcolor As Color = Color.FromArgb(128, Color.Green)
                ' CreateGraphics paints straight onto the control, and the Refresh above clears
                ' any earlier prompt. The text is centred on x = 6 + 100 = 106, the middle of the
                ' 200-pixel box.
                Dim g As Graphics = PictureBox2.CreateGraphics()
                Dim rrbrush As New SolidBrush(rrcolor)
                g.FillRectangle(rrbrush, rr)
                Dim rrfont As New Font("Arial", 10, FontStyle.Bold)
                g.DrawString(text, rrfont, Brushes.White, rr.X + 100, rr.Y + 4, sf)
                rrfont.Dispose()
                rrbrush.Dispose()
                g.Dispose()
            Catch ex As Exception
            End Try
            If frmCopyPaste.RadioButtonCropFreehand.Checked = True Then
                PictureBox2.Cursor = Cursors.Cross
                operationtype = "freehandcrop"
                ' The old paths are disposed and replaced so that each freehand crop starts from
                ' empty paths.
                If Not freehandpath Is Nothing Then
                    freehandpath.Dispose()
                End If
                If Not freehandpath2 Is Nothing Then
                    freehandpath2.Dispose()
                End If
                freehandpath = New System.Drawing.Drawing2D.GraphicsPath
                freehandpath2 = New System.Drawing.Drawing2D.GraphicsPath
            Else  '@---do polygon
                ' Polygon crop needs the custom cursors built before cursor_path is assigned, plus
                ' a fresh confirmation form and an empty linepath. Any other radio choice falls
                ' through to a rectangular "crop".
                If frmCopyPaste.RadioButtonCropPolygon.Checked = True Then
                    createcursors()
                    frmConfirmation = New FormConfirmation
                    frmConfirmation.TopMost = True
                    PictureBox2.Cursor = cursor_path

                    operationtype = "pathcrop"
                    If Not linepath Is Nothing Then
                        linepath.Dispose()
                        linepath = Nothing
                    End If

                    linepath = New System.Drawing.Drawing2D.GraphicsPath
                Else
                    PictureBox2.Cursor = Cursors.Cross
                    operationtype = "crop"
                End If
            End If
        Else '@----end crop operation
            If frmCopyPaste.Tag = "paste" Then
                If frmMarkup.Visible = True Or frmMarkupOptions.Visible = True _
                    Or frmresize.Visible = True Then
                    MessageBox.Show("For markups you must use the 'Copy + Move' option in the Markup window.", "Copy", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    PastefromClipboard()
                End If
            End If 'paste
        End If
        ' ShowDialog does not dispose the form, and its Tag and radio states have already been
        ' read, so it is released here.
        frmCopyPaste.Dispose()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        If frmMarkup.Visible = True Or frmMarkupOptions.Visible = True _
       Or frmresize.Visible = True Then
            MessageBox.Show("For markups you must use the 'Copy + Move' option in the Markup window.", "Copy", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A resolution below 1, including an unset 0, is replaced with 96 so that the paste has a
        ' usable value.
        If resolutionlastcopy < 1 Then
            resolutionlastcopy = 96
        End If

        PastefromClipboard()
    End Sub
End Class
