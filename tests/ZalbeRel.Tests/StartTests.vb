''' <summary>
''' Checks the program's state at start: every tool window global is set, the temp page folder
''' exists, the program runs as the trial, and Panel1 sits below the menu. A second test checks that
''' each tool window cancels a user close but does not block the program from exiting. Both run on
''' the shared main window through Ui.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TheProgramStartsWithItsToolWindowsAsTheTrial()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               ' frmMain must be the very form that MainForm started.
               Assert.Same(f, frmMain)
               Assert.NotNull(frmMarkup)
               Assert.NotNull(frmMarkupOptions)
               Assert.NotNull(frmresize)
               Assert.NotNull(frmAdj)
               Assert.NotNull(frmInput)
               Assert.NotNull(frmsetup)
               Assert.NotNull(frmBarcode)
               Assert.True(Directory.Exists(tempfoldermultipage))
               Assert.True(demoversion)
               Assert.True(f.ButtonDemo.Visible)
               Assert.Equal("", licensecode)
               Assert.True(f.Panel1.Top >= f.PanelMenu.Bottom)
           End Sub)
    End Sub

    <Fact>
    Public Sub AToolWindowHidesOnAUserCloseButLetsTheProgramExit()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               ' Each window's FormClosing handler is called through reflection by name, e.g.
               ' FormUndo_FormClosing; UserClosing must set Cancel, while ApplicationExitCall and
               ' WindowsShutDown must leave it False. The type name goes into each assertion
               ' message to show which window failed.
               For Each w As Form In New Form() {New FormUndo, frmMarkup, frmMarkupOptions, frmresize, frmAdj, frmsetup, frmBarcode, frmapps}
                   Dim user As New FormClosingEventArgs(CloseReason.UserClosing, False)
                   CallPrivate(w, w.GetType().Name & "_FormClosing", w, user)
                   Assert.True(user.Cancel, w.GetType().Name)
                   For Each reason As CloseReason In {CloseReason.ApplicationExitCall, CloseReason.WindowsShutDown}
                       Dim other As New FormClosingEventArgs(reason, False)
                       CallPrivate(w, w.GetType().Name & "_FormClosing", w, other)
                       Assert.False(other.Cancel, w.GetType().Name & " " & reason.ToString())
                   Next
               Next
           End Sub)
    End Sub

End Class
