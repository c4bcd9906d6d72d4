''' <summary>
''' Information form: its Load handler fills three labels with fixed text, and each of its two link
''' labels opens a web address and then closes the form.
''' </summary>
Public Class ad

    ''' <summary>
    ''' Puts the form at a fixed screen position, then builds the label texts: Label4 gets a
    ''' bulleted list, and Label3 and Label5 get plain paragraphs.
    ''' </summary>
    Private Sub ad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 30
        Me.Top = 120
        ' Each item starts with Chr(149) as its bullet, and every item but the last ends with
        ' vbCrLf, so the label gets no trailing empty line.
        Dim s As String = ""
        s &= Chr(149) & "  Infothek Scan, versatile scanning, TIFF, PDF, etc." & vbCrLf
        s &= Chr(149) & "  Obvodor Markup, Daldanor PDF Markup" & vbCrLf
        s &= Chr(149) & "  TIFFappend, TIFF page appending and manipulation" & vbCrLf
        s &= Chr(149) & "  TIFF-to-PDF, PDF-to-TIFF utilities " & vbCrLf
        s &= Chr(149) & "  TIFF and PDF printer drivers" & vbCrLf
        s &= Chr(149) & "  Graphics conversion utilities" & vbCrLf
        s &= Chr(149) & "  Optical Character Recognition (OCR) software" & vbCrLf
        s &= Chr(149) & "  Document imaging, document archival software."
        Dim r As String = "Our LorlaTra division specializes in small volume printing, duplication and packaging of CDs and DVDs.  We offer the lowest prices and outstanding quality.  "
        r &= "No setup fee.  We supply free software for your CD artwork.  Please visit our website."
        Me.Label4.Text = s
        Me.Label3.Text = r
        Me.Label5.Text = "A licensed version of this viewer is available.  The licensed version includes other features, such as Optical Character Recognition (OCR) and PDF conversions.  Please visit us on www.daldanor.example."
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' A URL given as FileName is opened by the shell's default handler. Close only
            ' releases this Process object and leaves the launched program running.
            Dim pr As System.Diagnostics.Process = New System.Diagnostics.Process
            pr.StartInfo.FileName = "http://www.daldanor.example"
            pr.Start()
            pr.Close()
            ' DoEvents handles pending window messages before the form closes.
            Application.DoEvents()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Daldanor Inc", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same launch, message and close sequence as LinkLabel1, with a different target address.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Dim pr As System.Diagnostics.Process = New System.Diagnostics.Process
            pr.StartInfo.FileName = "http://www.lorlatra.example"
            pr.Start()
            pr.Close()
            Application.DoEvents()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Daldanor Inc", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
