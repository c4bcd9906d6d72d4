''' <summary>
''' A pop-up file menu that forwards each choice to frmMain: open, save, print, email, step to the
''' next or prior file, close the file, open one of four recent files, or a blank sheet. On load it
''' hides or closes the other tool panels and fills the four recent-file labels from the shared
''' arrayrecentfiles list, using entries 0 to 3 in order. Most actions hide the frmFileOpen
''' instance, make the frmMain call, and then close this panel. The six large buttons share one
''' hover flag, bdr. A MouseEnter handler sets it just before refreshing the hovered button, and
''' that button's Paint handler clears it while drawing the blue border, so the other buttons draw
''' grey.
''' </summary>
Public Class FormFileOpen

    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        ' The panel is hidden before the frmMain call runs and is closed only after that call
        ' returns.
        frmFileOpen.Hide()
        frmMain.openfile()
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        frmFileOpen.Hide()
        frmMain.savefile()
        Me.Close()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        frmFileOpen.Hide()
        frmMain.printimage(currentfile, True)
        Me.Close()
    End Sub

    Private Sub ButtonMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMail.Click
        ' Unlike the other actions, this one does not hide the panel first, so it stays on screen
        ' while frmMain.email runs.
        frmMain.email(currentfile)
        Me.Close()
    End Sub

    Private Sub Recentfiles1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles1.Click
        frmFileOpen.Hide()
        ' The dialog's FileName is set to the recent entry before openfileprelim gets the same
        ' path, so the two stay in step. Recentfiles1 to Recentfiles4 map to indexes 0 to 3.
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(0)
        frmMain.openfileprelim(arrayrecentfiles(0))
        Me.Close()
    End Sub

    Private Sub Recentfiles2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles2.Click
        frmFileOpen.Hide()
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(1)
        frmMain.openfileprelim(arrayrecentfiles(1))
        Me.Close()
    End Sub

    Private Sub Recentfiles3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles3.Click
        frmFileOpen.Hide()
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(2)
        frmMain.openfileprelim(arrayrecentfiles(2))
        Me.Close()
    End Sub

    Private Sub Recentfiles4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recentfiles4.Click
        frmFileOpen.Hide()
        frmMain.OpenFileDialog1.FileName = arrayrecentfiles(3)
        frmMain.openfileprelim(arrayrecentfiles(3))
        Me.Close()
    End Sub


    Private Sub FormFileOpen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' All five calls share one Try, so if one throws, the calls after it are skipped and the
        ' error is swallowed. frmAdj and frmsetup are closed, while the other three are only
        ' hidden.
        Try
            frmMarkupOptions.Hide()
            frmMarkup.Hide()
            frmresize.Hide()
            frmAdj.Close()
            frmsetup.Close()
        Catch ex As Exception

        End Try

        ' When frmMain shows its limited-version label, the restore link is not offered.
        If frmMain.LabelLimitedVersion.Visible = True Then
            LinkLabelRestore.Visible = False
        End If

        ' A path longer than 38 characters is cut to its last 38, which keeps the file name end.
        ' For example, a 50-character path gives Substring(12), characters 12 to 49. Each entry
        ' has its own Try, so a Nothing or missing entry keeps that label's existing text and does
        ' not stop the others.
        Try
            If arrayrecentfiles(0).Length > 38 Then
                frmFileOpen.Recentfiles1.Text = arrayrecentfiles(0).Substring(arrayrecentfiles(0).Length - 38)
            Else
                frmFileOpen.Recentfiles1.Text = arrayrecentfiles(0)
            End If
        Catch ex As Exception

        End Try

        Try
            If arrayrecentfiles(1).Length > 38 Then
                Recentfiles2.Text = arrayrecentfiles(1).Substring(arrayrecentfiles(1).Length - 38)
            Else
                Recentfiles2.Text = arrayrecentfiles(1)
            End If
        Catch ex As Exception

        End Try

        Try
            If arrayrecentfiles(2).Length > 38 Then
                Recentfiles3.Text = arrayrecentfiles(2).Substring(arrayrecentfiles(2).Length - 38)
            Else
                Recentfiles3.Text = arrayrecentfiles(2)
            End If
        Catch ex As Exception

        End Try

        Try
            If arrayrecentfiles(3).Length > 38 Then
                Recentfiles4.Text = arrayrecentfiles(3).Substring(arrayrecentfiles(3).Length - 38)
            Else
                Recentfiles4.Text = arrayrecentfiles(3)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ButtonApps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApps.Click
        frmFileOpen.Hide()
        frmMain.showbelow(frmapps, frmMain.ButtonMenuApps)
        Me.Close()
    End Sub

    Private Sub ButtonPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPDF.Click
        frmFileOpen.Hide()
        frmMain.showad()
        Me.Close()
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonOpenPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpenPrevious.Click
        ' The argument gives the direction frmMain.NextPrior steps through files: -1 for the prior
        ' file, 1 for the next.
        frmMain.NextPrior(-1)
        Me.Close()
    End Sub
    Private Sub ButtonOpenNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpenNext.Click
        frmMain.NextPrior(1)
        Me.Close()
    End Sub

    Private Sub ButtonCloseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCloseFile.Click
        Try
            'check if any unsaved edits would be dropped; answering No leaves both the file and this panel open
            If Not frmMain.confirmclose() Then Exit Sub 'user chooses not to close
            frmMain.closefile()
            Me.Close()
        Catch ex As Exception
            ' If confirmclose or closefile throws, the panel beeps and still closes.
            Beep()
            Me.Close()
        End Try
    End Sub

    Private Sub LinkLabelCopyFileName_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelCopyFileName.LinkClicked
        ' Clipboard.SetText throws on Nothing or an empty string: with no current file name it
        ' beeps instead.
        Try
            Clipboard.SetText(currentfile)
        Catch ex As Exception
            Beep()
            ' The code E120 is shown in frmMain's status bar, and the panel closes whether or not
            ' the copy worked.
            frmMain.ToolStripStatusLabelError.Text = "E120"
        End Try
        Me.Close()
    End Sub


    ''' <summary>
    ''' This is the hover flag for the six large buttons. It is true only between a MouseEnter
    ''' handler setting it and the next Paint of the hovered button, which resets it.
    ''' </summary>
    Private bdr As Boolean = False
    ''' <summary>
    ''' pn2 is the 3-pixel grey border for buttons that are not hovered.
    ''' </summary>
    Private pn2 As New Pen(Color.FromArgb(255, 200, 200, 200), 3)
    ''' <summary>
    ''' pn1 is the 3-pixel blue border for the hovered button.
    ''' </summary>
    Private pn1 As New Pen(Color.FromArgb(255, 51, 153, 255), 3)
    ''' <summary>
    ''' clr2 is the normal back colour of the recent-file entries, restored on MouseLeave.
    ''' </summary>
    Private clr2 As Color = Color.FromArgb(255, 237, 237, 237)
    ''' <summary>
    ''' clr1 is the hover back colour of the recent-file entries.
    ''' </summary>
    Private clr1 As Color = Color.FromArgb(255, 190, 240, 250)

    Private Sub ButtonOpen_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpen.MouseEnter
        ' The flag is cleared first so the five other buttons repaint with the grey pen. Refresh
        ' paints right away, so each one has finished painting before the flag is set.
        bdr = False
        ButtonOpenNext.Refresh()
        ButtonOpenPrevious.Refresh()
        ButtonPrint.Refresh()
        ButtonSave.Refresh()
        ButtonCloseFile.Refresh()

        ' The flag is set only now, and the hovered button's Refresh paints at once, so its Paint
        ' handler reads true before anything else can repaint.
        bdr = True
        ButtonOpen.Refresh()
    End Sub

    Private Sub Buttonopen_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOpen.Paint
        ' A disabled button gets no border at all. A pending true flag is also left unconsumed
        ' here, so the next button to paint would draw blue.
        If ButtonOpen.Enabled = False Then
            Exit Sub
        End If

        If bdr = True Then
            ' The flag is cleared as it is used, so only this one paint draws blue. Any later
            ' repaint of this button, such as after the window is uncovered, draws it grey again.
            bdr = False
            ' The same 59 by 59 rectangle at the origin is used by all six buttons. The 3-pixel
            ' pen is centred on that outline.
            e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, 59, 59))
        Else
            e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, 59, 59))
        End If
    End Sub

    Private Sub Buttonopenprevious_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpenPrevious.MouseEnter
        ' This follows the same pattern as ButtonOpen_MouseEnter: grey for the other five buttons,
        ' then blue for this one.
        bdr = False
        ButtonOpen.Refresh()
        ButtonOpenNext.Refresh()
        ButtonPrint.Refresh()
        ButtonSave.Refresh()
        ButtonCloseFile.Refresh()

        bdr = True
        ButtonOpenPrevious.Refresh()
    End Sub

    Private Sub Buttonopenprevious_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOpenPrevious.Paint
        If ButtonOpenPrevious.Enabled = False Then
            Exit Sub
        End If

        ' This consumes the hover flag in the same way as Buttonopen_Paint.
        If bdr = True Then
            bdr = False
            e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, 59, 59))
        Else
            e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, 59, 59))
        End If
    End Sub

    Private Sub ButtonOpennext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpenNext.MouseEnter
        ' This follows the same pattern: the other five buttons are refreshed with the flag false,
        ' then this one with it true.
        bdr = False
        ButtonOpen.Refresh()
        ButtonOpenPrevious.Refresh()
        ButtonPrint.Refresh()
        ButtonSave.Refresh()
        ButtonCloseFile.Refresh()

        bdr = True
        ButtonOpenNext.Refresh()
    End Sub

    Private Sub Buttonopennext_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOpenNext.Paint
        If ButtonOpenNext.Enabled = False Then
            Exit Sub
        End If

        If bdr = True Then
            bdr = False
            e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, 59, 59))
        Else
            e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, 59, 59))
        End If
    End Sub

    Private Sub Buttonsave_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.MouseEnter
        ' This follows the same two-step refresh as the other buttons, so only the save button
        ' ends up blue.
        bdr = False
        ButtonOpen.Refresh()
        ButtonOpenNext.Refresh()
        ButtonOpenPrevious.Refresh()
        ButtonPrint.Refresh()
        ButtonCloseFile.Refresh()

        bdr = True
        ButtonSave.Refresh()
    End Sub

    Private Sub Buttonsave_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSave.Paint
        If ButtonSave.Enabled = False Then
            Exit Sub
        End If

        If bdr = True Then
            bdr = False
            e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, 59, 59))
        Else
            e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, 59, 59))
        End If
    End Sub

    Private Sub Buttonprint_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrint.MouseEnter
        ' This follows the same two-step refresh, ending with the print button drawn blue.
        bdr = False
        ButtonOpen.Refresh()
        ButtonOpenNext.Refresh()
        ButtonOpenPrevious.Refresh()
        ButtonSave.Refresh()
        ButtonCloseFile.Refresh()

        bdr = True
        ButtonPrint.Refresh()
    End Sub

    Private Sub Buttonprint_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonPrint.Paint
        If ButtonPrint.Enabled = False Then
            Exit Sub
        End If
        If bdr = True Then
            bdr = False
            e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, 59, 59))
        Else
            e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, 59, 59))
        End If
    End Sub

    Private Sub ButtonCloseFile_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCloseFile.MouseEnter
        ' This follows the same two-step refresh, ending with the close-file button drawn blue.
        bdr = False
        ButtonOpen.Refresh()
        ButtonOpenNext.Refresh()
        ButtonOpenPrevious.Refresh()
        ButtonPrint.Refresh()
        ButtonSave.Refresh()

        bdr = True
        ButtonCloseFile.Refresh()
    End Sub

    ''' <summary>
    ''' This consumes the hover flag in the same way as the other five Paint handlers.
    ''' </summary>
    Private Sub ButtonclosefilePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonCloseFile.Paint
        If ButtonCloseFile.Enabled = False Then
            Exit Sub
        End If
        If bdr = True Then
            bdr = False
            e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, 59, 59))
        Else
            e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, 59, 59))
        End If
    End Sub

    Private Sub Recentfiles1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Recentfiles1.MouseEnter
        ' The recent-file entries are highlighted by back colour rather than by the shared border
        ' flag. Each pair of Enter and Leave handlers switches between clr1 and clr2.
        Recentfiles1.BackColor = clr1
    End Sub

    Private Sub Recentfiles1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Recentfiles1.MouseLeave
        Recentfiles1.BackColor = clr2
    End Sub
    Private Sub Recentfiles2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Recentfiles2.MouseEnter
        Recentfiles2.BackColor = clr1
    End Sub

    Private Sub Recentfiles2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Recentfiles2.MouseLeave
        Recentfiles2.BackColor = clr2
    End Sub
    Private Sub Recentfiles3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Recentfiles3.MouseEnter
        Recentfiles3.BackColor = clr1
    End Sub

    Private Sub Recentfiles3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Recentfiles3.MouseLeave
        Recentfiles3.BackColor = clr2
    End Sub
    Private Sub Recentfiles4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Recentfiles4.MouseEnter
        Recentfiles4.BackColor = clr1
    End Sub

    Private Sub Recentfiles4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Recentfiles4.MouseLeave
        Recentfiles4.BackColor = clr2
    End Sub

    Private Sub LinkLabelOpenBlank_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelOpenBlank.LinkClicked
        ' The panel is not closed here, so it stays open after the blank sheet is created.
        frmMain.createblanksheet()
    End Sub

    Private Sub LinkLabelRestore_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelRestore.LinkClicked
        Try
            ' The shared operationtype is assigned before initiateoptionspanel is called. The
            ' panel is only hidden, not closed, so FormClosed does not run and the pens are not
            ' disposed on this path.
            operationtype = "utils"
            frmMarkup.initiateoptionspanel()
            Me.Hide()
        Catch ex As Exception
            Beep()
        End Try

    End Sub

    Private Sub LinkLabelOpenNext_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelOpenNext.LinkClicked
        ' The modifier keys are read once when the link is clicked.
        Dim mkey As Keys = Control.ModifierKeys
        Try
            ' Only Ctrl on its own counts, because the test is an exact match. Ctrl+Shift gives
            ' Keys.Control Or Keys.Shift, which does not equal Keys.Control, so it steps forward.
            ' Errors are swallowed, and the panel stays open either way.
            If mkey = Keys.Control Then
                frmMain.NextPrior(-1)
            Else
                frmMain.NextPrior(1)
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub FormFileOpen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Each opening makes a new window with its own pens.
        pn1.Dispose()
        ' Only the two pens need disposing here. The two colour fields are Color structures and
        ' hold nothing to release.
        pn2.Dispose()
    End Sub
End Class
