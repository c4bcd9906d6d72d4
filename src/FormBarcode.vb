''' <summary>
''' Gathers text in TextBox1 and hands it to routines on frmMain that insert a barcode or create a
''' stamp or watermark. Each button first checks that the text box on frmBarcode is not blank. Load
''' refills the text from textrecall2 and ties the watermark checkbox to syscompatible. When the
''' user closes the form it is only hidden, so its state stays for the next showing.
''' </summary>
Public Class FormBarcode  ' V. 8.12.05.0006

    'Botones y controles en el formulario

    Private Sub ButtonBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBarcode.Click
        ' Whitespace-only input counts as empty, since "   " trims to "". The user gets a beep and
        ' the focus, and nothing is created.
        If (frmBarcode.TextBox1.Text.Trim = "") Then
            frmBarcode.TextBox1.Focus()
            Beep()
            Exit Sub
        End If
        frmMain.insert_barcode()

    End Sub

    Private Sub FormBarcode_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Restores the text last held in textrecall2.
        Me.TextBox1.Text = textrecall2
        If (syscompatible) Then
            ' Compatible, así que poner el checkbox "con marca" en TRUE, forzado
            Me.CheckBoxWatermark.Checked = True
            Me.CheckBoxWatermark.Enabled = True
        Else
            ' Incompatible, así que poner el checkbox "con marca" en FALSE, forzado 
            Me.CheckBoxWatermark.Checked = False
            Me.CheckBoxWatermark.Enabled = False
        End If
    End Sub

    Private Sub FormBarcode_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        ' Only a user close is cancelled, leaving the form hidden; other close reasons still close
        ' it.
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
    End Sub

    Private Sub ButtonStamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStamp.Click
        If (frmBarcode.TextBox1.Text.Trim = "") Then
            frmBarcode.TextBox1.Focus()
            Beep()
            Exit Sub
        End If
        frmMain.createstamp("stamp")
    End Sub

    Private Sub ButtonWatermark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWatermark.Click
        If (frmBarcode.TextBox1.Text.Trim = "") Then
            frmBarcode.TextBox1.Focus()
            Beep()
            Exit Sub
        End If
        ' A solid watermark needs both flags. When syscompatible is false, Load leaves the box
        ' unchecked and disabled, so "watermarkoutline" is always used.
        If (CheckBoxWatermark.Checked And CheckBoxWatermark.Enabled) Then
            ' Solid watermark
            frmMain.createstamp("watermark")
        Else
            ' Transparent watermark
            frmMain.createstamp("watermarkoutline")
        End If
    End Sub

End Class
