Public Class StartTests

    <Fact>
    Public Sub TheProgramStartsWithItsToolWindowsAsTheTrial()
        Dim f As Form1 = MainForm()
        Ui(Sub()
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

End Class
