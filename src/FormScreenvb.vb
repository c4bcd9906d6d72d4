' Captures the primary screen into the shared bitmap `screenshot`, copies it to the clipboard,
' saves it as screenshot.png in tempfolder and has frmMain open that file in crop mode.
' `screenshot` is kept outside this form, so a later visit can reopen the last capture through the
' restore button instead of taking a new one. Both open paths set sourcefile and
' excluderecentfiles before calling frmMain.openfile2.
Imports System
Imports System.Drawing
Imports System.Threading
Imports System.Math

Public Class FormScreenvb

	''' <summary>
	''' Explains how to grab one window with ALT+PrtScn, since the capture button below always takes
	''' the whole primary screen.
	''' </summary>
	Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
		Dim msg As String = ""
		msg = "To capture a specific window, not the entire screen:"
		msg &= vbCrLf & "1. Activate the window that you wish to capture."
		msg &= vbCrLf & "2. Press ALT+PrtScn "
		msg &= vbCrLf & "3. In Obvodor, press 'Copy-Paste (Clipboard)' menu button. "
		msg &= vbCrLf & "4. Select Paste option."
		MessageBox.Show(msg, "Screen capture", MessageBoxButtons.OK, MessageBoxIcon.Information)

	End Sub

	Private Sub FormScreenvb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try
			' Restore is offered only when a previous capture is still held; any error leaves it
			' disabled.
			If Not screenshot Is Nothing Then
				ButtonRestore.Enabled = True
			Else
				ButtonRestore.Enabled = False
			End If


		Catch ex As Exception
			ButtonRestore.Enabled = False
		End Try

	End Sub

	Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
		Dim oldmainleft As Integer = frmMain.Left
		Dim g As Graphics = Nothing
		Try
			' Both windows are moved off-screen so neither appears in the capture; the main
			' window's position is restored after copying, or on a failure.
			Me.Left = -1000
			frmMain.Left = -2000

			' Lets the moved windows repaint before the screen is read.
			Application.DoEvents()

			Dim sc As New Size

			If CheckBoxDelay.Checked = True Then

				' With the delay checked, d runs 0 to 7, giving eight one-second waits with a beep
				' each.
				For d As Integer = 0 To 7
					System.Threading.Thread.Sleep(1000)
					Beep()
				Next d
			End If

			Application.DoEvents()
			Dim screenw As Integer = Screen.PrimaryScreen.Bounds.Width
			Dim screenh As Integer = Screen.PrimaryScreen.Bounds.Height

			' The old capture is disposed before being replaced so its memory is released.
			If Not screenshot Is Nothing Then
				screenshot.Dispose()
				screenshot = Nothing
			End If
			screenshot = New Bitmap(screenw, screenh, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
			g = Graphics.FromImage(screenshot)

			g.Clear(Color.White)
			sc.Width = screenw
			sc.Height = screenh
			' Copies from origin (0,0) at primary screen size, so other monitors are not captured.
			g.CopyFromScreen(New Point(0, 0), New Point(0, 0), sc, CopyPixelOperation.SourceCopy)
			Clipboard.SetDataObject(screenshot, True)
			g.Dispose()
			g = Nothing

			frmMain.Left = oldmainleft

			Application.DoEvents()
			Try
				Dim newfilename As String = Path.Combine(tempfolder, "screenshot.png")
				screenshot.Save(newfilename, System.Drawing.Imaging.ImageFormat.Png)
				Application.DoEvents()
				sourcefile = newfilename
				excluderecentfiles = True
				frmMain.openfile2()
			Catch ex As Exception
				Beep()
				MessageBox.Show("Error occurred in capturing screen*.", "Screen capture", MessageBoxButtons.OK, MessageBoxIcon.Error)
				' The main window is already restored here; exiting skips the crop setup below.
				Me.Close()
				Exit Sub
			End Try

			frmScreen.Close()

			frmMain.PictureBox2.Cursor = Cursors.Cross
			operationtype = "crop"

		Catch ex As Exception
			' Releases the graphics object and returns the main window to its saved position.
			If g IsNot Nothing Then g.Dispose()
			frmMain.Left = oldmainleft
			MessageBox.Show("Error occurred in capturing screen.**", "Screen capture", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Me.Close()
		End Try

	End Sub

	Private Sub ButtonRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRestore.Click
		Try
			Dim newfilename As String = Path.Combine(tempfolder, "screenshot.png")
			' Reuses the stored bitmap and overwrites the same file; a missing bitmap throws and
			' is reported as E121.
			screenshot.Save(newfilename, System.Drawing.Imaging.ImageFormat.Png)
			Application.DoEvents()
			sourcefile = newfilename
			excluderecentfiles = True
			frmMain.openfile2()
			frmMain.PictureBox2.Cursor = Cursors.Cross
			operationtype = "crop"
			frmScreen.Close()
		Catch ex As Exception
			Beep()
			frmMain.ToolStripStatusLabelError.Text = "E121"
			frmScreen.Close()
		End Try

	End Sub
End Class
