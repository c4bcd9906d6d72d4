Partial Public Class FormMarkup

    ''' <summary>
    ''' The designer's InitializeComponent runs first, so InitializeComponent2 only runs once the
    ''' designer's controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InitializeComponent2()
    End Sub

    ''' <summary>
    ''' The option panel of the processing operationtype: rotation, deskew, resolution, other, utils.
    ''' The markup palette (PanelOptions) hides while one shows.
    ''' </summary>
    Private Sub processpanel()

        ' The markup palette is hidden while a processing panel shows, so only one set of options
        ' is in view at a time.
        PanelOptions.Visible = False
        ' The window title is the operation name in proper case, for example "deskew" becomes
        ' "Deskew".
        Me.Text = StrConv(operationtype, VbStrConv.ProperCase)
        ' Each panel's Tag holds the operationtype it serves, and only a panel whose Tag matches
        ' operationtype is shown.
        For Each p As Panel In New Panel() {PanelRotation, PanelDeskew, PanelResolution, PanelOther, PanelUtils}
            p.Visible = (CStr(p.Tag) = operationtype)
        Next
        Select Case operationtype
            Case "deskew"
                ' The cross cursor marks the image as ready for a manual deskew drag;
                ' FormMarkup_VisibleChanged puts back the default cursor when the window hides.
                frmMain.PictureBox2.Cursor = Cursors.Cross
            Case "resolution"
                ' CInt rounds the image's resolution to a whole number for the boxes, so a page at
                ' 299.7 dpi shows 300.
                TextBoxResolutionH.Text = CInt(img.HorizontalResolution).ToString()
                TextBoxResolutionV.Text = CInt(img.VerticalResolution).ToString()
            Case "other"
                ' Any pixel tool picked earlier (pick, flood or redeye) is cleared and the cursor
                ' reset before the current flood colour is shown.
                frmMain.pixeltool = ""
                frmMain.PictureBox2.Cursor = Cursors.Default
                showcolor()
        End Select

    End Sub

    ''' <summary>
    ''' A hidden deskew panel ends the manual deskew, so a later drag on the image does nothing.
    ''' </summary>
    Private Sub FormMarkup_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible And operationtype = "deskew" Then
            operationtype = ""
            frmMain.PictureBox2.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Shows ColorFlooding (set by a colour pick or a click on the swatch) in the other panel.
    ''' </summary>
    Public Sub showcolor()
        LabelFloodColor.BackColor = ColorFlooding
        ' The text on the swatch contrasts with its background: a brightness of 0.5 or more
        ' (yellow 255,255,0 is exactly 0.5) gets black text, while navy gets white.
        LabelFloodColor.ForeColor = If(ColorFlooding.GetBrightness >= 0.5, Color.Black, Color.White)
        ' The swatch text shows the components, for example "255, 0, 0" for red.
        LabelFloodColor.Text = ColorFlooding.R & ", " & ColorFlooding.G & ", " & ColorFlooding.B
    End Sub

    Private Sub ButtonRotate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRotateClockwise.Click, ButtonRotateCounterclockwise.Click, ButtonRotateUpsidedown.Click
        ' Rotate90FlipNone turns clockwise and Rotate270FlipNone counterclockwise; any other
        ' sender of the three handled buttons is the upside-down button.
        If sender Is ButtonRotateClockwise Then
            frmMain.rotatepage(RotateFlipType.Rotate90FlipNone)
        ElseIf sender Is ButtonRotateCounterclockwise Then
            frmMain.rotatepage(RotateFlipType.Rotate270FlipNone)
        Else
            frmMain.rotatepage(RotateFlipType.Rotate180FlipNone)
        End If
    End Sub

    Private Sub ButtonDeskewAuto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDeskewAuto.Click
        ' deskewpage returns either the applied angle or a code: 1001 means not skewed and 1002 or
        ' more means no angle was found, so a real angle of -0.47 reads "Deskewed by -0.5
        ' degrees."
        Dim angle As Double = frmMain.deskewpage()
        If angle = 1001 Then
            LabelDeskew.Text = "The page is not skewed."
        ElseIf angle >= 1002 Then
            LabelDeskew.Text = "No skew angle found."
        Else
            LabelDeskew.Text = "Deskewed by " & Format(angle, "0.0") & " degrees."
        End If
    End Sub

    Private Sub ButtonResolution_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonResolution.Click
        ' Both boxes must be numeric; text such as "300dpi" fails the check and only beeps,
        ' leaving the resolution unchanged.
        If IsNumeric(TextBoxResolutionH.Text) And IsNumeric(TextBoxResolutionV.Text) Then
            frmMain.changeresolution(CSng(TextBoxResolutionH.Text), CSng(TextBoxResolutionV.Text), CheckBoxResample.Checked)
        Else
            Beep()
        End If
    End Sub

    Private Sub ButtonInvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonInvert.Click
        ' Markup items drawn so far are written into the page through savemarkup before the page
        ' itself is changed.
        If mCount > 0 Then frmMain.savemarkup()
        frmMain.invertpage()
    End Sub

    ''' <summary>
    ''' The sequence of FormMarkupOptions' monochrome button.
    ''' </summary>
    Private Sub ButtonMono_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMono.Click
        Try
            ' The steps run in order: save markup, make the temporary copy, convert to monochrome,
            ' store the temporary page, then enable Undo. Any exception beeps and shows E520
            ' instead.
            If mCount > 0 Then frmMain.savemarkup()
            frmMain.create_temp()
            frmMain.convert2mono()
            frmMain.savetemppage()
            frmMain.ButtonMenuUndo.Enabled = True
        Catch ex As Exception
            Beep()
            frmMain.ToolStripStatusLabelError.Text = "E520"
        End Try
    End Sub

    Private Sub ButtonColorPick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonColorPick.Click
        ' The pick tool sets the main image's cursor and opens the pixels menu just below the
        ' button.
        frmMain.pixeltool = "pick"
        frmMain.PictureBox2.Cursor = cursor_pick
        LabelOther.Text = "Click on the image."
        frmMain.ContextMenuStripPixels.Show(ButtonColorPick, New Point(0, ButtonColorPick.Height))
    End Sub

    Private Sub ButtonFlood_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFlood.Click
        frmMain.pixeltool = "flood"
        frmMain.PictureBox2.Cursor = cursor_flood
        LabelOther.Text = "Click in the area to fill."
    End Sub

    Private Sub LabelFloodColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFloodColor.Click
        ' The colour dialog opens on the current flood colour, and only OK replaces it and
        ' refreshes the swatch.
        frmMain.ColorDialog1.Color = ColorFlooding
        If frmMain.ColorDialog1.ShowDialog() = DialogResult.OK Then
            ColorFlooding = frmMain.ColorDialog1.Color
            showcolor()
        End If
    End Sub

    Private Sub ButtonTransparency_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTransparency.Click
        If mCount > 0 Then frmMain.savemarkup()
        frmMain.ContextMenuStripTransparency.Show(ButtonTransparency, New Point(0, ButtonTransparency.Height))
    End Sub

    Private Sub ButtonDarken_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDarken.Click
        frmMain.ContextMenuStripDarken.Show(ButtonDarken, New Point(0, ButtonDarken.Height))
    End Sub

    Private Sub ButtonColorize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonColorize.Click
        If mCount > 0 Then frmMain.savemarkup()
        frmMain.colorize()
    End Sub

    Private Sub ButtonDespeckle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDespeckle.Click
        frmMain.despecklepage()
    End Sub

    Private Sub ButtonRedeye_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRedeye.Click
        frmMain.pixeltool = "redeye"
        frmMain.PictureBox2.Cursor = Cursors.Cross
        LabelOther.Text = "Click the top left, then the bottom right of the eye."
    End Sub

    Private Sub ButtonRestorePage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRestorePage.Click
        frmMain.restorepage()
    End Sub

    Private Sub ButtonRestoreFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRestoreFile.Click
        frmMain.restorefile()
    End Sub

    Private Sub ButtonRetrieveInserts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRetrieveInserts.Click
        frmMain.retrieveinserts()
    End Sub

End Class
