''' <summary>
''' Linked applications: lists the programs set in Setup (AppA..AppE) and opens the current file
''' with the chosen one. The single instance frmapps hides instead of closing and refills its
''' list each time it shows.
''' </summary>
Public Class FormApps

    ''' <summary>
    ''' The application paths set in Setup, empty ones left out.
    ''' </summary>
    Public Function applist() As List(Of String)
        Dim apps As New List(Of String)
        For Each app As String In New String() {AppA, AppB, AppC, AppD, AppE}
            If app <> "" Then apps.Add(app)
        Next
        Return apps
    End Function

    ''' <summary>
    ''' The command line of the chosen application: its path, and the current file quoted as the
    ''' argument (none when no file is open).
    ''' </summary>
    Public Function commandline(ByVal app As String) As ProcessStartInfo
        Dim psi As New ProcessStartInfo(app)
        If currentfile <> "" Then psi.Arguments = """" & currentfile & """"
        Return psi
    End Function

    ''' <summary>
    ''' Starts the application with the current file; a path that does not exist is reported in
    ''' the window. True when it started.
    ''' </summary>
    Public Function startapp(ByVal app As String) As Boolean
        Try
            If Not File.Exists(app) Then
                Beep()
                LabelInfo.Text = "Application not found: " & app
                Return False
            End If
            Process.Start(commandline(app))
            Return True
        Catch ex As Exception
            Beep()
            LabelInfo.Text = ex.Message
            frmMain.ToolStripStatusLabelError.Text = "E910"
            Return False
        End Try
    End Function

    Private Sub FormApps_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        LabelInfo.Text = ""
        ListBoxApps.Items.Clear()
        ListBoxApps.Items.AddRange(applist().ToArray())
        If ListBoxApps.Items.Count > 0 Then ListBoxApps.SelectedIndex = 0 Else LabelInfo.Text = "No linked applications: set them in Setup."
    End Sub

    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click, ListBoxApps.DoubleClick
        If ListBoxApps.SelectedItem Is Nothing Then Exit Sub
        If startapp(ListBoxApps.SelectedItem) Then Me.Close()
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub FormApps_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
    End Sub

End Class
