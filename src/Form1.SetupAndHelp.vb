'Setup, linked applications, help, registration, OCR
Partial Public Class Form1

    ''' <summary>
    ''' Shows the Setup window (frmsetup, which hides instead of closing) below its button.
    ''' </summary>
    Private Sub ButtonMenuSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenuSetup.Click
        showbelow(frmsetup, ButtonMenuSetup)
    End Sub

    Private Sub ButtonMenuSetup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenuSetup.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then showbelow(frmsetup, ButtonMenuSetup)
    End Sub

    Private Sub ButtonMenuApps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenuApps.Click
        showbelow(frmapps, ButtonMenuApps)
    End Sub

    ''' <summary>
    ''' Shows a tool window below the button, kept on the screen, and brings it forward.
    ''' </summary>
    Public Sub showbelow(ByVal f As Form, ByVal button As Control)
        Try
            'Placed after Show: the first Show scales the window to the font
            Dim p As Point = button.PointToScreen(New Point(0, button.Height))
            f.StartPosition = FormStartPosition.Manual
            f.Location = p
            f.Show()
            f.Left = Math.Max(0, Math.Min(p.X, Screen.PrimaryScreen.WorkingArea.Right - f.Width))
            f.Top = p.Y
            f.Activate()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E900"
        End Try
    End Sub

    Private Sub ButtonMenuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenuHelp.Click
        ContextMenuStripHelp.Show(ButtonMenuHelp, New Point(0, ButtonMenuHelp.Height))
    End Sub

    Private Sub ButtonMenuHelp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenuHelp.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then ContextMenuStripHelp.Show(ButtonMenuHelp, New Point(0, ButtonMenuHelp.Height))
    End Sub

    ''' <summary>
    ''' Registration is offered only while the program is the trial.
    ''' </summary>
    Private Sub ContextMenuStripHelp_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripHelp.Opening
        RegistrationToolStripMenuItem.Visible = demoversion
        ToolStripSeparator2.Visible = demoversion
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        openlink("http://www.vendor.example/guide/viewer.html")
    End Sub

    Private Sub UpgradeInformationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpgradeInformationToolStripMenuItem.Click
        openlink("http://daldanor.example/updates/obvodor.html")
    End Sub

    Private Sub DaldanorIncWebSiteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DaldanorIncWebSiteToolStripMenuItem.Click
        openlink("http://www.daldanor.example")
    End Sub

    Private Sub RegistrationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegistrationToolStripMenuItem.Click
        regmenu()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Try
            frmHelp = New FormHelp
            frmHelp.StartPosition = FormStartPosition.CenterParent
            frmHelp.ShowDialog(Me)
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E902"
        End Try
    End Sub

    ''' <summary>
    ''' Opens a page in the browser, as the other links do.
    ''' </summary>
    Private Sub openlink(ByVal url As String)
        Try
            Dim browser = New Process()
            browser.StartInfo.FileName = url
            browser.Start()
            browser.Close()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E901"
        End Try
    End Sub

    ''' <summary>
    ''' The trial notice (FormDemo) below the DEMO button. Nothing unlocks the program: no licence,
    ''' key or code exists, so it stays the trial.
    ''' </summary>
    Public Sub regmenu()
        showbelow(New FormDemo, ButtonDemo)
    End Sub

    Private Sub ButtonMenuOCR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenuOCR.Click
        showad()
    End Sub

    Private Sub ButtonMenuOCR_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenuOCR.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then showad()
    End Sub

    ''' <summary>
    ''' The ad window: OCR and PDF conversion belong to the licensed version.
    ''' </summary>
    Public Sub showad()
        Try
            Dim frmad As New ad
            frmad.Show()
        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E904"
        End Try
    End Sub

End Class
