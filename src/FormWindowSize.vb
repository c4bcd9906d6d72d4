' Turns a requested print size and resolution into the pixel size of a FormInvisibleCrop window
' placed at the top-left corner of frmMain.PictureBox2. Centimeters are converted to inches,
' multiplied by dots per inch, then divided by the ratio between img and the picture box image.
' The entered values go into the shared cropspec fields, which Load reads back to refill the
' boxes.
Option Explicit On
Option Strict On
Public Class FormWindowSize

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RadioButtonCm.Checked = True Then
            Me.LabelResize.Text = "Enter new Window size in Centimeters."
        Else
            Me.LabelResize.Text = "Enter new Window size in Inches."
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim ratioScreen As Single
        Dim frmLocation As Point
        Dim intResolution As Integer
        Dim sngWidth As Single
        Dim sngHeight As Single

        ' Val returns 0 for blank or non-numeric text, so empty input beeps and stops here.
        If Val(TextBoxWidth.Text) = 0D Or Val(TextBoxHeight.Text) = 0D Then
            Beep()
            Exit Sub
        End If

        If Val(TextBoxWidth.Text) < 0D Or Val(TextBoxHeight.Text) < 0D Then
            Beep()
            Exit Sub
        End If

        ' A missing or non-positive resolution falls back to 300 and is written back into the box.
        If Val(TextBoxResolution.Text) <= 0 Then
            TextBoxResolution.Text = CStr(300)
        End If

        sngWidth = CSng(Val(TextBoxWidth.Text))
        sngHeight = CSng(Val(TextBoxHeight.Text))
        intResolution = CInt(Val(TextBoxResolution.Text))

        ' Dividing by 2.54 gives inches, so that inches times dots per inch gives pixels.
        If RadioButtonCm.Checked = True Then
            sngWidth = CSng(sngWidth / 2.54)
            sngHeight = CSng(sngHeight / 2.54)
        End If


        frminvisible = New FormInvisibleCrop 'spawn the invisible window
        ratiox = CSng(img.Width / frmMain.PictureBox2.Image.Width)
        ratioy = CSng(img.Height / frmMain.PictureBox2.Image.Height)

        frmLocation = frmMain.PictureBox2.PointToScreen(New Point(0, 0))
        frminvisible.Top = frmLocation.Y
        frminvisible.Left = frmLocation.X
        ratioScreen = 1.0!

        ' When the horizontal and vertical DPI of img differ by more than 1, the height is scaled
        ' by their ratio.
        If Math.Abs(img.HorizontalResolution - img.VerticalResolution) > 1.0! Then
            ratioScreen = img.VerticalResolution / img.HorizontalResolution
        End If

        ' For example, 4 inches at 300 dpi is 1200 pixels, and with ratiox 2 the window is 600
        ' pixels wide.
        frminvisible.Width = CInt(sngWidth * intResolution / ratiox)
        frminvisible.Height = CInt(sngHeight * intResolution * ratioScreen / ratioy)
        frminvisible.Tag = sngWidth.ToString & ":" & sngHeight.ToString & ":" & intResolution.ToString 'this is the spec.
        ' The raw entries, not the inch values, are stored so Load shows them in the units the
        ' user chose.
        cropspecWidth = CSng(Val(TextBoxWidth.Text))
        cropspecHeight = CSng(Val(TextBoxHeight.Text))
        cropspecRes = CInt(Val(TextBoxResolution.Text))
        cropspecCm = RadioButtonCm.Checked
        frminvisible.TopMost = True
        frminvisible.Show()
        Me.Close()

    End Sub

    Private Sub FormWindowSize_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBoxWidth.Focus()
    End Sub

    Private Sub FormWindowSize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TextBoxWidth.Text = CStr(cropspecWidth)
            TextBoxHeight.Text = CStr(cropspecHeight)
            ' The resolution is always reset from img, not from cropspecRes.
            TextBoxResolution.Text = CStr(img.HorizontalResolution)
            RadioButtonCm.Checked = cropspecCm
        Catch ex As Exception
            TextBoxResolution.Text = CStr(img.HorizontalResolution)
        End Try
    End Sub
End Class
