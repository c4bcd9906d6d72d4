''' <summary>
''' Issue 3: open, view and page through images.
''' </summary>
Public Class ViewingTests

    ''' <summary>
    ''' A TIFF of n white 8-bit grey pages, written field by field (libgdiplus cannot SaveAdd);
    ''' page k is (100 + 10k) x 80 px, so the pages can be told apart.
    ''' </summary>
    Private Function MakeTiff(ByVal folder As String, ByVal n As Integer) As String
        Dim file As String = Path.Combine(folder, "pages.tif")
        Using w As New BinaryWriter(IO.File.Create(file))
            w.Write(New Byte() {73, 73, 42, 0})
            w.Write(8 + 110 * 80)
            For k As Integer = 1 To n
                Dim width As Integer = 100 + 10 * k
                Dim data(width * 80 - 1) As Byte
                For i As Integer = 0 To data.Length - 1
                    data(i) = 255
                Next
                Dim pixels As Integer = CInt(w.BaseStream.Position)
                w.Write(data)
                Dim ifd As Integer = CInt(w.BaseStream.Position)
                Dim tags(,) As Integer = {{256, 4, width}, {257, 4, 80}, {258, 3, 8}, {259, 3, 1}, {262, 3, 1}, {273, 4, pixels}, {277, 3, 1}, {278, 4, 80}, {279, 4, data.Length}}
                w.Write(CShort(9))
                For t As Integer = 0 To 8
                    w.Write(CShort(tags(t, 0)))
                    w.Write(CShort(tags(t, 1)))
                    w.Write(1)
                    w.Write(tags(t, 2))
                Next
                w.Write(If(k < n, ifd + 2 + 9 * 12 + 4 + (110 + 10 * k) * 80, 0))
            Next
        End Using
        Return file
    End Function

    Private Function MakePng(ByVal folder As String, ByVal name As String, ByVal w As Integer, ByVal h As Integer) As String
        Dim file As String = Path.Combine(folder, name)
        Using b As Bitmap = WhiteBitmap(w, h, 150)
            Using fs As FileStream = IO.File.Create(file)
                b.Save(fs, ImageFormat.Png)
            End Using
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Runs work with xmlfolder in a test folder (the recent files are written there).
    ''' </summary>
    Private Sub WithXmlFolder(ByVal work As Action(Of Form1, String))
        Dim f As Form1 = MainForm()
        Dim folder As String = TestFolder()
        Ui(Sub()
               Dim old As String = xmlfolder
               xmlfolder = folder
               Try
                   work(f, folder)
               Finally
                   f.closefile()
                   xmlfolder = old
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub OpensATiffAndPagesThroughIt()
        WithXmlFolder(Sub(f, folder)
                          Assert.True(f.loadfile(MakeTiff(folder, 3)))
                          Assert.Equal(3, nrpages)
                          Assert.Equal(1, currentpage)
                          Assert.Equal(110, img.Width)
                          Assert.True(f.PictureBox2.Enabled And f.Panel2.Visible And f.ButtonMenuInfo.Enabled)
                          Assert.Equal("Page 1 of 3", f.ToolStripStatusLabelPage.Text)
                          f.openpage(3, True)
                          Assert.Equal(3, currentpage)
                          Assert.Equal(130, img.Width)
                          Assert.Equal(img.Width / f.PictureBox2.Image.Width, ratiox, 3)
                      End Sub)
    End Sub

    <Fact>
    Public Sub PagesAreClampedAndAnEditedPageComesFromTheTempFolder()
        WithXmlFolder(Sub(f, folder)
                          Assert.True(f.loadfile(MakeTiff(folder, 3)))
                          f.openpage(9, True)
                          Assert.Equal(3, currentpage)
                          f.openpage(0, True)
                          Assert.Equal(1, currentpage)
                          MakePng(tempfoldermultipage, "page2.png", 50, 40)
                          f.openpage(2, True)
                          Assert.Equal(50, img.Width)
                          f.closefile()
                          Assert.Empty(Directory.GetFiles(tempfoldermultipage))
                          Assert.Null(img)
                          Assert.Equal(0, nrpages)
                          Assert.False(f.Panel2.Visible)
                      End Sub)
    End Sub

    <Fact>
    Public Sub AMissingOrUnreadableFileLeavesTheImageAsItWas()
        WithXmlFolder(Sub(f, folder)
                          Dim png As String = MakePng(folder, "a.png", 60, 50)
                          Assert.True(f.loadfile(png))
                          Dim bad As String = Path.Combine(folder, "bad.png")
                          IO.File.WriteAllText(bad, "not an image")
                          Assert.False(f.loadfile(Path.Combine(folder, "missing.png")))
                          Assert.False(f.loadfile(bad))
                          Assert.Equal(png, currentfile)
                          Assert.Equal(60, img.Width)
                      End Sub)
    End Sub

End Class
