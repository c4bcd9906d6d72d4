' Draws hover-sensitive borders on two groups of flat buttons on Form1, and routes the viewer
' toolbar's clicks to zoom, rotate, page-navigation and display-size actions. Menu buttons share
' the flag bdr1 and toolbar buttons share bdr2. Each MouseEnter sets its group's flag and each
' MouseLeave clears it, and both call Refresh so the button's Paint handler runs at once and picks
' its pen from the flag. Because one flag serves a whole group, a button's border depends on the
' flag's value when it repaints, not on which button the pointer is over. Each toolbar Click
' handler repaints the other toolbar buttons with the flag cleared, then sets it again before
' running its action.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.CheckState
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports Microsoft.Win32


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Paints a 3-pixel border over the screenshot menu button: a lighter blue while bdr1 is set
    ''' (pointer over a menu button) and a darker blue otherwise. The menu buttons for copy, OCR,
    ''' help, setup, apps and info below use the same two pens and geometry.
    ''' </summary>
    Private Sub ButtonMenuScreenshot_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuScreenshot.Paint
        ' Any exception while creating the pen or drawing is caught and ignored, so a failed draw
        ' leaves the button without the extra border instead of ending the paint cycle with an
        ' error.
        Try
            ' Disabled buttons get no border at all, so the framework's normal disabled look shows
            ' unchanged.
            If ButtonMenuScreenshot.Enabled = True Then
                If bdr1 = True Then
                    ' The pen is created per paint and disposed right after drawing, so no GDI pen
                    ' outlives this call.
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 15, 125, 210), 3)
                    ' The rectangle is inset so the 3-pixel stroke, which is centred on the path,
                    ' stays inside the control. For an 80x30 button the path runs from (1,1) to
                    ' (78,28), and the stroke covers columns 0..2 and 77..79, exactly filling the
                    ' button's 0..79 range.
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuScreenshot.Width - 3, ButtonMenuScreenshot.Height - 3))
                    pn.Dispose()
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuScreenshot.Width - 3, ButtonMenuScreenshot.Height - 3))
                    pn.Dispose()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same border logic as the screenshot button, applied to the copy menu button and driven by
    ''' the shared bdr1 flag.
    ''' </summary>
    Private Sub ButtonMenucopy_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuCopy.Paint
        Try
            If ButtonMenuCopy.Enabled = True Then
                If bdr1 = True Then
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 15, 125, 210), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuCopy.Width - 3, ButtonMenuCopy.Height - 3))
                    pn.Dispose()
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuCopy.Width - 3, ButtonMenuCopy.Height - 3))
                    pn.Dispose()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Border painting for the OCR menu button, identical in pens and inset to the other blue menu
    ''' buttons.
    ''' </summary>
    Private Sub ButtonMenuocr_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuOCR.Paint
        Try
            If ButtonMenuOCR.Enabled = True Then
                If bdr1 = True Then
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 15, 125, 210), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuOCR.Width - 3, ButtonMenuOCR.Height - 3))
                    pn.Dispose()
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuOCR.Width - 3, ButtonMenuOCR.Height - 3))
                    pn.Dispose()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Border painting for the help menu button, using the same bdr1-driven lighter/darker blue
    ''' pens.
    ''' </summary>
    Private Sub ButtonMenuhelp_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuHelp.Paint
        Try
            If ButtonMenuHelp.Enabled = True Then
                If bdr1 = True Then
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 15, 125, 210), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuHelp.Width - 3, ButtonMenuHelp.Height - 3))
                    pn.Dispose()
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuHelp.Width - 3, ButtonMenuHelp.Height - 3))
                    pn.Dispose()
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Border painting for the setup menu button, with the same pen choice and inset rectangle.
    ''' </summary>
    Private Sub ButtonMenusetup_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuSetup.Paint
        Try
            If ButtonMenuSetup.Enabled = True Then
                If bdr1 = True Then
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 15, 125, 210), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuSetup.Width - 3, ButtonMenuSetup.Height - 3))
                    pn.Dispose()
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuSetup.Width - 3, ButtonMenuSetup.Height - 3))
                    pn.Dispose()
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Border painting for the apps menu button, same scheme as the other blue menu buttons.
    ''' </summary>
    Private Sub ButtonMenuapps_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuApps.Paint
        Try
            If ButtonMenuApps.Enabled = True Then
                If bdr1 = True Then
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 15, 125, 210), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuApps.Width - 3, ButtonMenuApps.Height - 3))
                    pn.Dispose()
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuApps.Width - 3, ButtonMenuApps.Height - 3))
                    pn.Dispose()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Border painting for the info menu button, same scheme as the other blue menu buttons.
    ''' </summary>
    Private Sub ButtonMenuinfo_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuInfo.Paint
        Try
            If ButtonMenuInfo.Enabled = True Then
                If bdr1 = True Then
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 15, 125, 210), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuInfo.Width - 3, ButtonMenuInfo.Height - 3))
                    pn.Dispose()
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 3)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuInfo.Width - 3, ButtonMenuInfo.Height - 3))
                    pn.Dispose()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hover pairs for the menu buttons: Enter sets bdr1 and Leave clears it, and Refresh forces a
    ''' synchronous repaint so the Paint handler sees the new value. Leaving one button always fires
    ''' before entering the next, so the shared flag follows the pointer across the group.
    ''' </summary>
    Private Sub ButtonMenucopy_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonMenuCopy.MouseEnter
        bdr1 = True
        ButtonMenuCopy.Refresh()
    End Sub
    ''' <summary>
    ''' Clearing the flag before Refresh makes the button repaint with the darker, non-hover pen.
    ''' </summary>
    Private Sub ButtonMenucopy_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonMenuCopy.MouseLeave
        bdr1 = False
        ButtonMenuCopy.Refresh()
    End Sub
    Private Sub ButtonMenuinfo_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonMenuInfo.MouseEnter
        bdr1 = True
        ButtonMenuInfo.Refresh()
    End Sub

    Private Sub ButtonMenuinfo_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonMenuInfo.MouseLeave
        bdr1 = False
        ButtonMenuInfo.Refresh()
    End Sub
    Private Sub ButtonMenuocr_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonMenuOCR.MouseEnter
        bdr1 = True
        ButtonMenuOCR.Refresh()
    End Sub

    Private Sub ButtonMenuocr_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonMenuOCR.MouseLeave
        bdr1 = False
        ButtonMenuOCR.Refresh()
    End Sub
    Private Sub ButtonMenuhelp_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonMenuHelp.MouseEnter
        bdr1 = True
        ButtonMenuHelp.Refresh()
    End Sub

    Private Sub ButtonMenuhelp_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonMenuHelp.MouseLeave
        bdr1 = False
        ButtonMenuHelp.Refresh()
    End Sub

    Private Sub ButtonMenusetup_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonMenuSetup.MouseEnter
        bdr1 = True
        ButtonMenuSetup.Refresh()
    End Sub
    Private Sub ButtonMenusetup_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonMenuSetup.MouseLeave
        bdr1 = False
        ButtonMenuSetup.Refresh()
    End Sub

    Private Sub ButtonMenuapps_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonMenuApps.MouseEnter
        bdr1 = True
        ButtonMenuApps.Refresh()
    End Sub
    Private Sub ButtonMenuapps_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonMenuApps.MouseLeave
        bdr1 = False
        ButtonMenuApps.Refresh()
    End Sub

    ''' <summary>
    ''' The file menu button toggles bdr1 and refreshes like the others, but its Paint handler is
    ''' not among these, so how the flag shows on it depends on drawing done outside this file.
    ''' </summary>
    Private Sub ButtonMenuFile_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonMenuFile.MouseEnter
        bdr1 = True
        ButtonMenuFile.Refresh()
    End Sub
    Private Sub ButtonMenuFile_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonMenuFile.MouseLeave
        bdr1 = False
        ButtonMenuFile.Refresh()
    End Sub

    ''' <summary>
    ''' Delegates straight to frmMain.regmenu with no border or flag handling.
    ''' </summary>
    Private Sub ButtonDemo_Click(sender As Object, e As System.EventArgs) Handles ButtonDemo.Click
        frmMain.regmenu()
    End Sub


    ''' <summary>
    ''' Toolbar hover pairs use bdr2, separate from the menu flag, so hovering a toolbar button does
    ''' not change how menu buttons paint.
    ''' </summary>
    Private Sub ButtonZoomin_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonZoomin.MouseEnter
        bdr2 = True
        ButtonZoomin.Refresh()
    End Sub
    ''' <summary>
    ''' Screenshot menu button hover handling, same bdr1 pattern as the other menu buttons.
    ''' </summary>
    Private Sub ButtonMenuScreenshot_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonMenuScreenshot.MouseEnter
        bdr1 = True
        ButtonMenuScreenshot.Refresh()
    End Sub
    Private Sub ButtonMenuScreenshot_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonMenuScreenshot.MouseLeave
        bdr1 = False
        ButtonMenuScreenshot.Refresh()
    End Sub
    Private Sub ButtonZoomin_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonZoomin.MouseLeave
        bdr2 = False
        ButtonZoomin.Refresh()
    End Sub
    ''' <summary>
    ''' Toolbar buttons draw with the form-level pens pn1 (hover) and pn2 (normal) instead of
    ''' creating a pen per paint. These handlers have no Try block, so a drawing error propagates to
    ''' the paint caller.
    ''' </summary>
    Private Sub ButtonZoomin_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonZoomin.Paint
        If ButtonZoomin.Enabled = True Then
            If bdr2 = True Then
                ' Uses the same inset rectangle as the menu buttons, so the stroke stays inside
                ' the control for the width that pn1 was created with.
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonZoomin.Width - 3, ButtonZoomin.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonZoomin.Width - 3, ButtonZoomin.Height - 3))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Zoom-out hover pair, toggling the shared toolbar flag bdr2.
    ''' </summary>
    Private Sub ButtonZoomout_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonZoomOut.MouseEnter
        bdr2 = True
        ButtonZoomOut.Refresh()
    End Sub
    Private Sub ButtonZoomout_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonZoomOut.MouseLeave
        bdr2 = False
        ButtonZoomOut.Refresh()
    End Sub
    ''' <summary>
    ''' Border painting for the zoom-out button, choosing pn1 or pn2 from bdr2.
    ''' </summary>
    Private Sub ButtonZoomout_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonZoomOut.Paint
        If ButtonZoomOut.Enabled = True Then
            If bdr2 = True Then
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonZoomOut.Width - 3, ButtonZoomOut.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonZoomOut.Width - 3, ButtonZoomOut.Height - 3))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Zoom-cancel hover pair, toggling the shared toolbar flag bdr2.
    ''' </summary>
    Private Sub ButtonZoomcancel_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonZoomCancel.MouseEnter
        bdr2 = True
        ButtonZoomCancel.Refresh()
    End Sub
    Private Sub ButtonZoomcancel_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonZoomCancel.MouseLeave
        bdr2 = False
        ButtonZoomCancel.Refresh()
    End Sub
    ''' <summary>
    ''' Border painting for the zoom-cancel button, same pn1/pn2 choice.
    ''' </summary>
    Private Sub ButtonZoomcancel_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonZoomCancel.Paint
        If ButtonZoomCancel.Enabled = True Then
            If bdr2 = True Then
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonZoomCancel.Width - 3, ButtonZoomCancel.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonZoomCancel.Width - 3, ButtonZoomCancel.Height - 3))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rotate-90 hover pair, toggling the shared toolbar flag bdr2.
    ''' </summary>
    Private Sub Buttonrotate90_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonRotate90.MouseEnter
        bdr2 = True
        ButtonRotate90.Refresh()
    End Sub
    Private Sub Buttonrotate90_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonRotate90.MouseLeave
        bdr2 = False
        ButtonRotate90.Refresh()
    End Sub
    ''' <summary>
    ''' Border painting for the rotate-90 button.
    ''' </summary>
    Private Sub Buttonrotate90_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonRotate90.Paint
        If ButtonRotate90.Enabled = True Then
            If bdr2 = True Then
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonRotate90.Width - 3, ButtonRotate90.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonRotate90.Width - 3, ButtonRotate90.Height - 3))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rotate-270 hover pair, toggling the shared toolbar flag bdr2.
    ''' </summary>
    Private Sub Buttonrotate270_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonRotate270.MouseEnter
        bdr2 = True
        ButtonRotate270.Refresh()
    End Sub
    Private Sub Buttonrotate270_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonRotate270.MouseLeave
        bdr2 = False
        ButtonRotate270.Refresh()
    End Sub
    ''' <summary>
    ''' Border painting for the rotate-270 button.
    ''' </summary>
    Private Sub Buttonrotate270_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonRotate270.Paint
        If ButtonRotate270.Enabled = True Then
            If bdr2 = True Then
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonRotate270.Width - 3, ButtonRotate270.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonRotate270.Width - 3, ButtonRotate270.Height - 3))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Next-button hover pair, toggling the shared toolbar flag bdr2.
    ''' </summary>
    Private Sub Buttonnext_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonNext.MouseEnter
        bdr2 = True
        ButtonNext.Refresh()
    End Sub
    Private Sub Buttonnext_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonNext.MouseLeave
        bdr2 = False
        ButtonNext.Refresh()
    End Sub
    ''' <summary>
    ''' Border painting for the next button.
    ''' </summary>
    Private Sub Buttonnext_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonNext.Paint
        If ButtonNext.Enabled = True Then
            If bdr2 = True Then
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonNext.Width - 3, ButtonNext.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonNext.Width - 3, ButtonNext.Height - 3))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prior-button hover pair, toggling the shared toolbar flag bdr2.
    ''' </summary>
    Private Sub Buttonprior_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonPrior.MouseEnter
        bdr2 = True
        ButtonPrior.Refresh()
    End Sub
    Private Sub Buttonprior_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonPrior.MouseLeave
        bdr2 = False
        ButtonPrior.Refresh()
    End Sub
    ''' <summary>
    ''' Border painting for the prior button.
    ''' </summary>
    Private Sub Buttonprior_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonPrior.Paint
        If ButtonPrior.Enabled = True Then
            If bdr2 = True Then
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonPrior.Width - 3, ButtonPrior.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonPrior.Width - 3, ButtonPrior.Height - 3))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hover pair for the button that opens an arbitrary page through openotherpage.
    ''' </summary>
    Private Sub Buttonany_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonAny.MouseEnter
        bdr2 = True
        ButtonAny.Refresh()
    End Sub

    Private Sub Buttonany_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonAny.MouseLeave
        bdr2 = False
        ButtonAny.Refresh()
    End Sub
    ''' <summary>
    ''' Border painting for that button, same pn1/pn2 choice.
    ''' </summary>
    Private Sub Buttonany_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonAny.Paint
        If ButtonAny.Enabled = True Then
            If bdr2 = True Then
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonAny.Width - 3, ButtonAny.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonAny.Width - 3, ButtonAny.Height - 3))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hover pair for the display-size button, which triggers changedisplaymode on click.
    ''' </summary>
    Private Sub Buttonsize_MouseEnter(sender As Object, e As System.EventArgs) Handles ButtonSize.MouseEnter
        bdr2 = True
        ButtonSize.Refresh()
    End Sub
    Private Sub Buttonsize_MouseLeave(sender As Object, e As System.EventArgs) Handles ButtonSize.MouseLeave
        bdr2 = False
        ButtonSize.Refresh()
    End Sub
    ''' <summary>
    ''' Border painting for the display-size button.
    ''' </summary>
    Private Sub Buttonsize_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonSize.Paint
        If ButtonSize.Enabled = True Then
            If bdr2 = True Then
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonSize.Width - 3, ButtonSize.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonSize.Width - 3, ButtonSize.Height - 3))
            End If
        End If
    End Sub


    ''' <summary>
    ''' The clicked button is left out of the refresh list because the pointer is still over it and
    ''' it should keep its hover border.
    ''' </summary>
    Private Sub ButtonZoomin_Click(sender As Object, e As System.EventArgs) Handles ButtonZoomin.Click
        ' With bdr2 cleared, each Refresh below repaints its button synchronously with pn2, wiping
        ' any hover border left from the shared flag.
        bdr2 = False
        ButtonZoomOut.Refresh()
        ButtonZoomCancel.Refresh()
        ButtonRotate90.Refresh()
        ButtonRotate270.Refresh()
        ButtonNext.Refresh()
        ButtonPrior.Refresh()
        ButtonAny.Refresh()
        ButtonSize.Refresh()
        ' The flag must be restored only after all refreshes; setting it earlier would paint the
        ' other buttons with the hover pen.
        bdr2 = True
        ' Zoom-in passes 1 to zoom; zoom-out passes 0 and cancel passes -1, so the argument alone
        ' selects the action.
        zoom(1)
    End Sub
    ''' <summary>
    ''' Same clear, refresh-others, restore sequence as zoom-in, skipping this button's own refresh.
    ''' </summary>
    Private Sub ButtonZoomOut_Click(sender As Object, e As System.EventArgs) Handles ButtonZoomOut.Click
        bdr2 = False
        ButtonZoomin.Refresh()
        ButtonZoomCancel.Refresh()
        ButtonRotate90.Refresh()
        ButtonRotate270.Refresh()
        ButtonNext.Refresh()
        ButtonPrior.Refresh()
        ButtonAny.Refresh()
        ButtonSize.Refresh()
        bdr2 = True
        ' 0 is the value the zoom routine receives for zooming out.
        zoom(0)
    End Sub
    ''' <summary>
    ''' Same clear, refresh-others, restore sequence, then calls zoom with -1.
    ''' </summary>
    Private Sub ButtonZoomCancel_Click(sender As Object, e As System.EventArgs) Handles ButtonZoomCancel.Click
        bdr2 = False
        ButtonZoomin.Refresh()
        ButtonZoomOut.Refresh()
        ButtonRotate90.Refresh()
        ButtonRotate270.Refresh()
        ButtonNext.Refresh()
        ButtonPrior.Refresh()
        ButtonAny.Refresh()
        ButtonSize.Refresh()
        bdr2 = True
        zoom(-1)
    End Sub
    ''' <summary>
    ''' The size button's click does nothing but change the display mode.
    ''' </summary>
    Private Sub Buttonsize_Click(sender As Object, e As System.EventArgs) Handles ButtonSize.Click
        changedisplaymode()
    End Sub
    ''' <summary>
    ''' Public, so callers other than the size button can switch the display mode. It refreshes
    ''' every toolbar button except ButtonSize itself, so the size button keeps whatever border it
    ''' had.
    ''' </summary>
    Public Sub changedisplaymode()
        ' Clears the shared flag so the eight buttons below repaint with the normal pen.
        bdr2 = False
        ButtonZoomin.Refresh()
        ButtonZoomOut.Refresh()
        ButtonZoomCancel.Refresh()
        ButtonRotate90.Refresh()
        ButtonRotate270.Refresh()
        ButtonNext.Refresh()
        ButtonPrior.Refresh()
        ButtonAny.Refresh()
        bdr2 = True
        ' The Keys.Control case matches only when Ctrl is the sole modifier: Ctrl+Shift falls to
        ' Case Else and follows the normal cycle.
        Select Case Control.ModifierKeys
            ' Holding Ctrl always jumps straight to fit-to-width, whatever the current mode.
            Case Keys.Control
                size2width()
            Case Else
                ' Without Ctrl the mode cycles fit, then width, then actual, then back to fit. For
                ' example, displaysize "size_width" leads to size2actual. Any other value,
                ' including one never set, leads to size2fit, which restarts the cycle.
                If displaysize = "size_fit" Then
                    size2width()
                Else
                    If displaysize = "size_width" Then
                        size2actual()
                    Else
                        size2fit()
                    End If
                End If
        End Select
        ' Runs after every mode change, so the window is resized for whichever size routine was
        ' chosen.
        resizewindow(0)
    End Sub
    ''' <summary>
    ''' Rotate buttons use the same refresh sequence and pass the angle in degrees to RotateDisplay:
    ''' 90 here, 270 for the other button.
    ''' </summary>
    Private Sub ButtonRotate90_Click(sender As Object, e As System.EventArgs) Handles ButtonRotate90.Click
        bdr2 = False
        ButtonZoomin.Refresh()
        ButtonZoomOut.Refresh()
        ButtonZoomCancel.Refresh()
        ButtonRotate270.Refresh()
        ButtonNext.Refresh()
        ButtonPrior.Refresh()
        ButtonAny.Refresh()
        ButtonSize.Refresh()
        bdr2 = True
        RotateDisplay(90)
    End Sub
    ''' <summary>
    ''' Same sequence as rotate-90, with 270 passed to RotateDisplay.
    ''' </summary>
    Private Sub ButtonRotate270_Click(sender As Object, e As System.EventArgs) Handles ButtonRotate270.Click
        bdr2 = False
        ButtonZoomin.Refresh()
        ButtonZoomOut.Refresh()
        ButtonZoomCancel.Refresh()
        ButtonRotate90.Refresh()
        ButtonNext.Refresh()
        ButtonPrior.Refresh()
        ButtonAny.Refresh()
        ButtonSize.Refresh()
        bdr2 = True
        RotateDisplay(270)
    End Sub
    ''' <summary>
    ''' Any exception from the refreshes or the navigation calls is caught and ignored, so a failed
    ''' page move leaves the form as it was without an error reaching the click dispatcher.
    ''' </summary>
    Private Sub ButtonNext_Click(sender As Object, e As System.EventArgs) Handles ButtonNext.Click
        Try
            bdr2 = False
            ButtonZoomin.Refresh()
            ButtonZoomOut.Refresh()
            ButtonZoomCancel.Refresh()
            ButtonRotate90.Refresh()
            ButtonRotate270.Refresh()
            ButtonPrior.Refresh()
            ButtonAny.Refresh()
            ButtonSize.Refresh()
            bdr2 = True
            ' Ctrl alone always sends the move to NextPrior(1) instead of stepping pages inside
            ' the current document.
            Select Case Control.ModifierKeys
                Case Keys.Control
                    NextPrior(1)
                Case Else
                    ' With more than one page, plain clicks step to currentpage + 1 through
                    ' openpage with True as its second argument. With zero or one page they go to
                    ' NextPrior(1). Any range checking of currentpage + 1 against nrpages happens
                    ' inside openpage, not here.
                    If nrpages > 1 Then
                        openpage(currentpage + 1, True)
                    Else
                        NextPrior(1)
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of the next-button logic with -1: Ctrl alone or a document of one page goes to
    ''' NextPrior(-1), otherwise openpage(currentpage - 1, True). Exceptions are swallowed the same
    ''' way.
    ''' </summary>
    Private Sub ButtonPrior_Click(sender As Object, e As System.EventArgs) Handles ButtonPrior.Click
        Try
            bdr2 = False
            ButtonZoomin.Refresh()
            ButtonZoomOut.Refresh()
            ButtonZoomCancel.Refresh()
            ButtonRotate90.Refresh()
            ButtonRotate270.Refresh()
            ButtonNext.Refresh()
            ButtonAny.Refresh()
            ButtonSize.Refresh()
            bdr2 = True
            Select Case Control.ModifierKeys
                Case Keys.Control
                    NextPrior(-1)
                Case Else
                    If nrpages > 1 Then
                        openpage(currentpage - 1, True)
                    Else
                        NextPrior(-1)
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same clear, refresh-others, restore sequence, then hands off to openotherpage with no
    ''' arguments.
    ''' </summary>
    Private Sub ButtonAny_Click(sender As Object, e As System.EventArgs) Handles ButtonAny.Click
        bdr2 = False
        ButtonZoomin.Refresh()
        ButtonZoomOut.Refresh()
        ButtonZoomCancel.Refresh()
        ButtonRotate90.Refresh()
        ButtonRotate270.Refresh()
        ButtonNext.Refresh()
        ButtonPrior.Refresh()
        ButtonSize.Refresh()
        bdr2 = True
        openotherpage()
    End Sub

    ''' <summary>
    ''' Markup and process menu buttons share bdr1 with the blue menu buttons, but their Paint
    ''' handlers use grey and white pens instead.
    ''' </summary>
    Private Sub ButtonmenuMarkup_MouseEnter(sender As Object, e As EventArgs) Handles ButtonmenuMarkup.MouseEnter
        bdr1 = True
        ButtonmenuMarkup.Refresh()
    End Sub
    Private Sub ButtonmenuMarkup_Mouseleave(sender As Object, e As EventArgs) Handles ButtonmenuMarkup.MouseLeave
        bdr1 = False
        ButtonmenuMarkup.Refresh()
    End Sub

    ''' <summary>
    ''' Paints a 2-pixel border in light grey while bdr1 is set and in pure white otherwise. On a
    ''' white background the normal state therefore looks borderless.
    ''' </summary>
    Private Sub ButtonmenuMarkup_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonmenuMarkup.Paint
        Try
            If ButtonmenuMarkup.Enabled = True Then
                If bdr1 = True Then
                    ' The thinner 2-pixel pen is still centred on the inset path, so the stroke
                    ' stays inside the control. For a 60-pixel-wide button it covers columns 0..1
                    ' and 57..58.
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 200, 200, 200), 2)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonmenuMarkup.Width - 3, ButtonmenuMarkup.Height - 3))
                    pn.Dispose()
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 255, 255, 255), 2)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonmenuMarkup.Width - 3, ButtonmenuMarkup.Height - 3))
                    pn.Dispose()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Process menu button hover pair, toggling bdr1 like the other menu buttons.
    ''' </summary>
    Private Sub ButtonmenuProcess_MouseEnter(sender As Object, e As EventArgs) Handles ButtonMenuProcess.MouseEnter
        bdr1 = True
        ButtonMenuProcess.Refresh()
    End Sub
    Private Sub Buttonmenuprocess_Mouseleave(sender As Object, e As EventArgs) Handles ButtonMenuProcess.MouseLeave
        bdr1 = False
        ButtonMenuProcess.Refresh()
    End Sub

    ''' <summary>
    ''' Same grey/white 2-pixel border as the markup button, with exceptions during drawing ignored.
    ''' </summary>
    Private Sub ButtonmenuProcess_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuProcess.Paint
        Try
            If ButtonMenuProcess.Enabled = True Then
                If bdr1 = True Then
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 200, 200, 200), 2)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuProcess.Width - 3, ButtonMenuProcess.Height - 3))
                    pn.Dispose()
                Else
                    Dim pn As New Pen(System.Drawing.Color.FromArgb(255, 255, 255, 255), 2)
                    e.Graphics.DrawRectangle(pn, New Rectangle(1, 1, ButtonMenuProcess.Width - 3, ButtonMenuProcess.Height - 3))
                    pn.Dispose()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The undo menu button updates bdr1 and repaints on hover, but its own Paint handler is not in
    ''' this file, so its border drawing is not shown here.
    ''' </summary>
    Private Sub Buttonmenuundo_MouseEnter(sender As Object, e As EventArgs) Handles ButtonMenuUndo.MouseEnter
        bdr1 = True
        ButtonMenuUndo.Refresh()
    End Sub
    ''' <summary>
    ''' Clears the shared menu flag and repaints undo, matching the other menu buttons' MouseLeave
    ''' handlers.
    ''' </summary>
    Private Sub ButtonmenuUndo_Mouseleave(sender As Object, e As EventArgs) Handles ButtonMenuUndo.MouseLeave
        bdr1 = False
        ButtonMenuUndo.Refresh()
    End Sub

End Class
