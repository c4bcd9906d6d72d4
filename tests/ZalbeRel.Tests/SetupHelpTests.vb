''' <summary>
''' Setup, linked applications, the Help menu, registration and the OCR button.
''' </summary>
Public Class SetupHelpTests

    ''' <summary>
    ''' Setup's OK writes setup1.xml; the start's readsetup applies it; FormApps lists the
    ''' applications and builds the command line for the current file.
    ''' </summary>
    <Fact>
    Public Sub SetupWritesTheAppsThatTheStartReadsAndFormAppsListsAndStarts()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               ' Every global this test can change is saved here and restored in Finally, since
               ' all tests share the one window and its settings.
               Dim oldxml As String = xmlfolder, oldfile As String = currentfile
               Dim oldapps() As String = {AppA, AppB, AppC, AppD, AppE}
               Dim olddisplay As String = displaysize, oldlabel As String = f.LabelDisplaysize.Text
               Dim oldpan As Boolean = panning, oldthumbs As Boolean = thumbsenabled, oldsave As Boolean = save2sourcefolder
               Try
                   ' setup1.xml is written to a fresh folder.
                   xmlfolder = TestFolder()
                   Dim app As String = Path.Combine(xmlfolder, "viewer.exe")
                   ' An empty file is enough for viewer.exe to exist; none.exe is never created.
                   File.WriteAllText(app, "")
                   Dim setup As New FormSetup
                   setup.Show()
                   setup.TextBox1.Text = app
                   ' The spaces around the second path must be trimmed, since applist later lists
                   ' it without them.
                   setup.TextBox3.Text = "  " & Path.Combine(xmlfolder, "none.exe") & " "
                   setup.ButtonOK.PerformClick()
                   Assert.False(setup.Visible)
                   setup.Dispose()
                   Assert.True(File.Exists(Path.Combine(xmlfolder, "setup1.xml")))

                   ' Blanking AppA and AppC and disabling the Apps button means only readsetup,
                   ' reading setup1.xml, can bring back the two entries and the button.
                   AppA = "" : AppC = "" : f.ButtonMenuApps.Enabled = False
                   CallPrivate(f, "readsetup")
                   Assert.True(f.ButtonMenuApps.Enabled)
                   Assert.Equal(New String() {app, Path.Combine(xmlfolder, "none.exe")}, frmapps.applist().ToArray())

                   currentfile = "/tmp/a page.tif"
                   ' commandline puts the current file in quotes, because its path holds a space.
                   Dim psi As ProcessStartInfo = frmapps.commandline(app)
                   Assert.Equal(app, psi.FileName)
                   Assert.Equal("""/tmp/a page.tif""", psi.Arguments)

                   f.ButtonMenuApps.PerformClick()
                   Assert.True(frmapps.Visible)
                   Assert.Equal(2, frmapps.ListBoxApps.Items.Count)
                   ' The Apps window opens below the button's bottom edge, in screen coordinates.
                   Assert.True(frmapps.Top >= f.ButtonMenuApps.PointToScreen(Point.Empty).Y + f.ButtonMenuApps.Height)
                   ' Index 1 is none.exe, which does not exist, so Start keeps the window open and
                   ' reports "not found".
                   frmapps.ListBoxApps.SelectedIndex = 1
                   frmapps.ButtonStart.PerformClick()
                   Assert.True(frmapps.Visible)
                   Assert.Contains("not found", frmapps.LabelInfo.Text)
                   ' Close only hides the window, so frmapps is not disposed and can be shown
                   ' again.
                   frmapps.ButtonClose.PerformClick()
                   Assert.False(frmapps.Visible)
                   Assert.False(frmapps.IsDisposed)
               Finally
                   xmlfolder = oldxml : currentfile = oldfile
                   AppA = oldapps(0) : AppB = oldapps(1) : AppC = oldapps(2) : AppD = oldapps(3) : AppE = oldapps(4)
                   ' The concatenation is empty only when all five app strings are empty, so the
                   ' button is enabled if any one is set.
                   f.ButtonMenuApps.Enabled = (AppA & AppB & AppC & AppD & AppE) <> ""
                   displaysize = olddisplay : f.LabelDisplaysize.Text = oldlabel
                   panning = oldpan : thumbsenabled = oldthumbs : save2sourcefolder = oldsave
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub TheSetupButtonShowsSetupBesideIt()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               Dim oldxml As String = xmlfolder
               Try
                   xmlfolder = TestFolder()
                   ' Setup opens with its top at the button's bottom edge in screen coordinates,
                   ' while xmlfolder points at a fresh folder.
                   f.ButtonMenuSetup.PerformClick()
                   Assert.True(frmsetup.Visible)
                   Assert.Equal(f.ButtonMenuSetup.PointToScreen(Point.Empty).Y + f.ButtonMenuSetup.Height, frmsetup.Top)
                   frmsetup.Hide()
               Finally
                   xmlfolder = oldxml
               End Try
           End Sub)
    End Sub

    ''' <summary>
    ''' The Help button shows its menu; Registration shows only in the trial.
    ''' </summary>
    <Fact>
    Public Sub TheHelpMenuOffersRegistrationOnlyInTheTrial()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               Try
                   ' The program starts as the trial, so Registration is available.
                   f.ButtonMenuHelp.PerformClick()
                   Assert.True(f.ContextMenuStripHelp.Visible)
                   Assert.True(f.RegistrationToolStripMenuItem.Available)
                   f.ContextMenuStripHelp.Close()
                   demoversion = False
                   ' The menu is reopened after demoversion is set to False, and Registration is
                   ' then unavailable.
                   f.ContextMenuStripHelp.Show(f.ButtonMenuHelp, Point.Empty)
                   Assert.False(f.RegistrationToolStripMenuItem.Available)
                   f.ContextMenuStripHelp.Close()
               Finally
                   ' The trial flag is put back even on failure, since other tests assert it.
                   demoversion = True
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub AboutReadsLimitedTrialVersion()
        ' MainForm only ensures the program is running; FormHelp is built on the window thread.
        MainForm()
        Ui(Sub()
               Dim about As New FormHelp
               about.Show()
               Assert.EndsWith("Limited Trial Version", about.TextBox1.Text)
               about.Close()
           End Sub)
    End Sub

    ''' <summary>
    ''' Registration shows the trial notice and leaves the program the trial; the OCR button shows
    ''' the licensed-version window.
    ''' </summary>
    <Fact>
    Public Sub RegistrationShowsTheTrialNoticeAndOcrTheLicensedVersionWindow()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               ' Single fails unless exactly one FormDemo is open; closing it leaves demoversion
               ' True, licensecode empty and the Demo button visible.
               f.ButtonDemo.PerformClick()
               Dim demo As Form = Application.OpenForms.OfType(Of FormDemo)().Single()
               Assert.True(demo.Visible)
               demo.Close()
               Assert.True(demoversion)
               Assert.Equal("", licensecode)
               Assert.True(f.ButtonDemo.Visible)

               ' The OCR button is enabled just for the click and then restored; the click must
               ' open exactly one ad window whose Label5 mentions OCR.
               Dim ocr As Boolean = f.ButtonMenuOCR.Enabled
               f.ButtonMenuOCR.Enabled = True
               f.ButtonMenuOCR.PerformClick()
               f.ButtonMenuOCR.Enabled = ocr
               Dim adwindow As ad = Application.OpenForms.OfType(Of ad)().Single()
               Assert.Contains("OCR", adwindow.Label5.Text)
               adwindow.Close()
           End Sub)
    End Sub

End Class
