Partial Public Class Form1

    ''' <summary>
    ''' The start: the tool windows that the code uses as singletons, the pens of the paint code,
    ''' the temp and settings folders, setup1.xml, the licence state and the command line.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            frmMain = Me
            appname = "ZalbeRel Image Viewer"
            Me.Text = appname
            header = PanelMenu.Top + PanelMenu.Height

            'FormResize hides the markup window through its default instance
            frmMarkup = FormMarkup
            frmMarkupOptions = New FormMarkupOptions
            frmresize = New FormResize
            frmAdj = New FormAdjustment
            frmInput = New FormInput
            frmsetup = New FormSetup
            'FormFileOpen closes frmsetup: with its window made, Close only hides it
            Dim setuphandle As IntPtr = frmsetup.Handle
            frmBarcode = New FormBarcode
            frmConfirmation = New FormConfirmation
            frmapps = New FormApps
            AddHandler frmMarkup.LabelOptionsColor.Click, AddressOf LabelOptionsColor_Click
            AddHandler frmMarkup.RadioButtonOptions12.CheckedChanged, AddressOf RadioButtonOptions12_CheckedChanged
            AddHandler frmMarkup.PanelOptions.Paint, AddressOf PanelOptions_Paint

            Paint_Pen = New Pen(Color.Black, 1)
            Paint_Pen2 = New Pen(Color.Black, 1)
            Paint_brush = New SolidBrush(Color.Black)
            pnLine = New Pen(Color.DarkRed, 3)
            MainFont = New Font("Arial", 12)

            screenwidth = Screen.PrimaryScreen.Bounds.Width
            screenheight = Screen.PrimaryScreen.Bounds.Height
            screenworkingareawidth = Screen.PrimaryScreen.WorkingArea.Width
            screenworkingareaheight = Screen.PrimaryScreen.WorkingArea.Height
            If Me.Width > screenworkingareawidth Then Me.Width = screenworkingareawidth
            If Me.Height > screenworkingareaheight Then Me.Height = screenworkingareaheight
            win_width = Me.Width
            win_height = Me.Height
            win_left = Me.Left
            win_top = Me.Top

            tempfolder = Path.Combine(Path.GetTempPath(), "ZalbeRel" & Process.GetCurrentProcess().Id)
            tempfolderpages = Path.Combine(tempfolder, "pages")
            tempfoldertemp = Path.Combine(tempfolder, "temp")
            tempfoldermultipage = Path.Combine(tempfolder, "multipage")
            Directory.CreateDirectory(tempfolderpages)
            Directory.CreateDirectory(tempfoldertemp)
            Directory.CreateDirectory(tempfoldermultipage)
            xmlfolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ZalbeRel")
            Directory.CreateDirectory(xmlfolder)

            'The program is the trial: no licence exists here
            demoversion = True
            licensecode = ""
            ButtonDemo.Visible = True

            readsetup()
            checksyscompatibility()
            createcursors()

            Dim args() As String = Environment.GetCommandLineArgs()
            If args.Length > 1 And Reflection.Assembly.GetEntryAssembly() Is Reflection.Assembly.GetExecutingAssembly() Then switcharg = args(1)

            resizewindow(0)
            readrecentfiles()

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E001"
        End Try

    End Sub

    ''' <summary>
    ''' Applies setup1.xml as FormSetup reads it; a missing or unreadable file keeps the defaults.
    ''' </summary>
    Private Sub readsetup()

        Dim xml As String = xmlfolder & "\setup1.xml"
        ButtonMenuApps.Enabled = False
        If Not File.Exists(xml) Then Exit Sub

        Try
            Dim ds As New DataSet
            ds.ReadXml(xml)
            For Each dr As DataRow In ds.Tables(0).Select("True")
                panning = dr.Item("Panning")
                thumbsenabled = dr.Item("Thumbs")
                save2sourcefolder = dr.Item("Save2SourceFolder")
                SizeMode = dr.Item("SizeMode")
                AppA = dr.Item("ApplicationA")
                AppB = dr.Item("ApplicationB")
                AppC = dr.Item("ApplicationC")
                AppD = dr.Item("ApplicationD")
                AppE = dr.Item("ApplicationE")
            Next
            ds.Clear()

            Select Case SizeMode
                Case 2
                    displaysize = "size_fit"
                    LabelDisplaysize.Text = "Size " & vbCrLf & "fit"
                Case 3
                    displaysize = "size_width"
                    LabelDisplaysize.Text = "Size" & vbCrLf & "width"
                Case Else
                    displaysize = "size_actual"
                    LabelDisplaysize.Text = "Size" & vbCrLf & "actual"
            End Select
            ButtonMenuApps.Enabled = (AppA & AppB & AppC & AppD & AppE) <> ""

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E002"
        End Try

    End Sub

    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        mainformactive = True
    End Sub

    ''' <summary>
    ''' Opens the file named on the command line once the window shows.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If firstuse = True Then
            firstuse = False
            If switcharg <> "" Then
                OpenFileDialog1.FileName = switcharg
                openfileprelim(switcharg)
            End If
        End If

    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        winstate = Me.WindowState
        If Me.WindowState = FormWindowState.Normal Then
            win_width = Me.Width
            win_height = Me.Height
        End If
        resizewindow(0)
        If displaysize <> "size_actual" And Not iszoom Then renderpage()

    End Sub

    ''' <summary>
    ''' Keeps the floating tool windows with the image: they move by as much as the window did.
    ''' </summary>
    Private Sub Form1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move

        If Me.WindowState <> FormWindowState.Normal Then Exit Sub
        Dim dx As Integer = Me.Left - win_left
        Dim dy As Integer = Me.Top - win_top
        win_left = Me.Left
        win_top = Me.Top
        If frmMain Is Nothing Then Exit Sub

        For Each f As Form In New Form() {frmMarkup, frmMarkupOptions, frmresize, frmAdj, frmConfirmation}
            If f IsNot Nothing AndAlso f.Visible Then
                f.Left += dx
                f.Top += dy
            End If
        Next

    End Sub

    ''' <summary>
    ''' Lays the window out: Panel1 fills the client area between the menu panel and the status
    ''' strip, right of the thumbnails and the page buttons when they show.
    ''' </summary>
    Public Sub resizewindow(ByVal mode As Integer)

        Try
            Dim leftedge As Integer = 0
            Dim areaheight As Integer = Me.ClientSize.Height - header - statbar
            If areaheight < 50 Then Exit Sub

            If PanelThumbnails.Visible Then
                PanelThumbnails.SetBounds(0, header, PanelThumbnails.Width, areaheight)
                leftedge = PanelThumbnails.Right
            End If
            If Panel2.Visible Then
                Panel2.SetBounds(leftedge + 2, header, Panel2.Width, areaheight)
                leftedge = Panel2.Right
            End If
            Panel1.SetBounds(leftedge + 2, header, Me.ClientSize.Width - leftedge - 2, areaheight)

        Catch ex As Exception
            Beep()
            ToolStripStatusLabelError.Text = "E003"
        End Try

    End Sub

    ''' <summary>
    ''' True when the open image has edits that no save has kept: markups, or edited pages in the
    ''' multipage temp folder since the last save.
    ''' </summary>
    Public Function unsavedchanges() As Boolean
        If img Is Nothing Then Return False
        Return (Directory.GetFiles(tempfoldermultipage).Length > 0 And Not filesaved) Or mCount > 0
    End Function

    ''' <summary>
    ''' Asks before unsaved edits are dropped; True when there are none or the user agrees.
    ''' </summary>
    Public Function confirmclose() As Boolean
        If Not unsavedchanges() Then Return True
        Dim strmsg As String = "Are you sure you want to close the image?  Any changes you made to the image page or pages will be lost and are not recoverable."
        Return MessageBox.Show(strmsg, "Close File", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
    End Function

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            If Not confirmclose() Then e.Cancel = True
        Catch ex As Exception
            Beep()
        End Try

    End Sub

    ''' <summary>
    ''' Removes this run's temp files.
    ''' </summary>
    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        Try
            If img IsNot Nothing Then img.Dispose()
            img = Nothing
            If tempfolder <> "" AndAlso Directory.Exists(tempfolder) Then Directory.Delete(tempfolder, True)
        Catch ex As Exception
        End Try

    End Sub

End Class
