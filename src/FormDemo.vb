''' <summary>
''' Shows a fixed trial-terms notice in Label1 when the form loads and offers two ways out. Button1
''' simply closes the form, while the link opens the vendor web page through the system's default
''' handler and then closes it.
''' </summary>
Public Class FormDemo

    Private Sub FormDemo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Dim msg As String

        msg = "Thank you for testing the trial version of Obvodor Image Viewer. "
        msg = msg & vbCrLf & vbCrLf & "The trial version may be used for 30 days after installation. "
        msg = msg & vbCrLf & "Free for students and for personal non-business use. "
        msg = msg & vbCrLf & vbCrLf & "For license information, at your convenience, please go to www.daldanor.example."

        Label1.Text = msg

    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim p As New Process
            ' Start is given a web address as FileName, so it relies on the shell to open the
            ' default browser. Close only releases this Process object; it does not stop the
            ' browser.
            p.StartInfo.FileName = "http://www.daldanor.example"
            p.Start()
            p.Close()
            ' DoEvents lets pending window messages be handled before the form closes. If the
            ' launch throws, a warning box shows the message and the form stays open.
            System.Windows.Forms.Application.DoEvents()
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Daldanor Inc", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
