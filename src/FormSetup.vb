' Loads saved viewer settings from setup1.xml in the shared XML folder into this dialog's
' checkboxes, size-mode combo and five application-path boxes, and writes them back to the same
' file when OK is pressed. The checkboxes push their values into ModuleGlobal as soon as they
' change, while OK also copies the size mode and application paths there and updates the main
' form's size label and apps menu button. The form also works as a menu of view commands that call
' into the main form, with a hover border drawn through a flag shared by the MouseEnter and Paint
' handlers. A user close only hides the form, so one instance keeps its state between uses.
Imports System.IO
Imports System.Xml
Imports System.Data
Imports System.Text
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D

Public Class FormSetup
    ''' <summary>
    ''' Full path of the settings file, built once in Load and reused by ButtonOK_Click for writing.
    ''' </summary>
    Dim xml As String
    ''' <summary>
    ''' Hover flag shared by the MouseEnter and Paint handlers: set just before the hovered button
    ''' is refreshed, then cleared by that button's Paint so only that one paint uses the blue pen.
    ''' </summary>
    Dim bdr As Boolean = False
    ''' <summary>
    ''' Light-gray 3-pixel pen for the border of enabled buttons that are not the hover target.
    ''' </summary>
    Dim pn2 As New System.Drawing.Pen(Drawing.Color.FromArgb(255, 240, 240, 240), 3)
    ''' <summary>
    ''' Blue 3-pixel pen for the border of the button under the mouse.
    ''' </summary>
    Dim pn1 As New System.Drawing.Pen(Drawing.Color.FromArgb(255, 51, 153, 255), 3)

    ''' <summary>
    ''' Runs each time the dialog gains focus, not only on first show, so the thumbs button follows
    ''' the current page count; it is shown only for documents with more than one page.
    ''' </summary>
    Private Sub FormSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Control disable/enable thumbs button
        If ModuleGlobal.nrpages > 1 Then
            ButtonThumbs.Enabled = True
            ButtonThumbs.Visible = True
        Else
            ButtonThumbs.Enabled = False
            ButtonThumbs.Visible = False
        End If
    End Sub
    Private Sub FormSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        ' Only a user-initiated close is cancelled after hiding, so the instance and its loaded
        ' settings survive; other close reasons let the form close normally.
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
    End Sub
    ''' <summary>
    ''' Runs once per form instance, on first show; later shows reuse the controls as they were
    ''' left.
    ''' </summary>
    Private Sub FormSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        xml = ModuleGlobal.xmlfolder & "\setup1.xml"

        'Fill combobox
        ComboBoxSizeMode.Items.Add("Unspecified")
        ComboBoxSizeMode.Items.Add("Actual Size")
        ComboBoxSizeMode.Items.Add("Size-to-fit")
        ComboBoxSizeMode.Items.Add("Size-to-width")
        ComboBoxSizeMode.SelectedIndex = 1

        ' With no settings file, the controls keep their designer defaults plus the size mode
        ' above, and the location label is blanked.
        If Not File.Exists(xml) Then
            LabelXMLLocation.Text = ""
            Exit Sub
        Else
            LabelXMLLocation.Text = Path.GetDirectoryName(xml)
        End If

        'Lists data
        Try
            Dim ds As New DataSet
            ' ReadXml infers one table from the Setup root, with one column per child element
            ' written by ButtonOK_Click.
            ds.ReadXml(xml)
            Dim table As DataTable = ds.Tables(0)

            ' The filter "True" matches every row, and a file from ButtonOK_Click holds one Setup
            ' element, so the loop body runs once.
            For Each dr As DataRow In table.Select("True")

                ' Stored values are text such as "True" or "2" and are converted implicitly to
                ' Boolean and Integer. Setting Checked here raises the CheckedChanged handlers
                ' below when the value differs, which also pushes the loaded values into
                ' ModuleGlobal.
                CheckBoxPanning.Checked = dr.Item("Panning")
                CheckBoxThumbsEnabled.Checked = dr.Item("Thumbs")
                CheckBoxSave2sourcefolder.Checked = dr.Item("Save2SourceFolder")
                ' A stored index outside 0..3 throws here and lands in the Catch.
                ComboBoxSizeMode.SelectedIndex = dr.Item("SizeMode")
                TextBox1.Text = dr.Item("ApplicationA")
                TextBox2.Text = dr.Item("ApplicationB")
                TextBox3.Text = dr.Item("ApplicationC")
                TextBox4.Text = dr.Item("ApplicationD")
                TextBox5.Text = dr.Item("ApplicationE")
            Next
            ds.Clear()
            ' Puts the caret after the last character of each path, so the end of a long path is
            ' in view.
            TextBox1.SelectionStart = TextBox1.Text.Length
            TextBox2.SelectionStart = TextBox2.Text.Length
            TextBox3.SelectionStart = TextBox3.Text.Length
            TextBox4.SelectionStart = TextBox4.Text.Length
            TextBox5.SelectionStart = TextBox5.Text.Length
        Catch ex As Exception
            ' Any read or conversion failure deletes the file, so the next load starts from
            ' defaults until OK writes a new one.
            File.Delete(xml)
            MessageBox.Show("Error reading XML file. Please re-save the settings.", "Error Reading XML File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#Region "Reading/writing manipulations"
    ''' <summary>
    ''' Saves the dialog: normalizes the paths, publishes the settings to ModuleGlobal and the main
    ''' form, rewrites the XML file, then closes the dialog.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try
            'Enabling/disabling app menu button
            If TextBox1.Text <> "" Then TextBox1.Text = TextBox1.Text.Trim()
            If TextBox2.Text <> "" Then TextBox2.Text = TextBox2.Text.Trim()
            If TextBox3.Text <> "" Then TextBox3.Text = TextBox3.Text.Trim()
            If TextBox4.Text <> "" Then TextBox4.Text = TextBox4.Text.Trim()
            If TextBox5.Text <> "" Then TextBox5.Text = TextBox5.Text.Trim()

            ModuleGlobal.thumbsenabled = CheckBoxThumbsEnabled.Checked
            ModuleGlobal.panning = CheckBoxPanning.Checked
            ModuleGlobal.save2sourcefolder = CheckBoxSave2sourcefolder.Checked

            ' Indexes 0 and 1 both map to "size_actual", but index 0 leaves the main form's label
            ' untouched. For example, index 2 gives "size_fit" and the label shows "Size " and
            ' "fit" on two lines.
            Select Case ComboBoxSizeMode.SelectedIndex
                Case 0
                    ModuleGlobal.displaysize = "size_actual"
                Case 1
                    ModuleGlobal.displaysize = "size_actual"
                    ModuleGlobal.frmMain.LabelDisplaysize.Text = "Size" & vbCrLf & "actual"
                Case 2
                    ModuleGlobal.displaysize = "size_fit"
                    ModuleGlobal.frmMain.LabelDisplaysize.Text = "Size " & vbCrLf & "fit"
                Case 3
                    ModuleGlobal.displaysize = "size_width"
                    ModuleGlobal.frmMain.LabelDisplaysize.Text = "Size" & vbCrLf & "width"
            End Select

            'create xml file
            Dim xmlw As New XmlTextWriter(xml, System.Text.Encoding.UTF8)
            xmlw.WriteStartDocument()
            xmlw.WriteStartElement("Setup")
            xmlw.WriteStartElement("Panning")
            xmlw.WriteString(CheckBoxPanning.Checked)
            xmlw.WriteEndElement()
            xmlw.WriteStartElement("Thumbs")
            xmlw.WriteString(CheckBoxThumbsEnabled.Checked)
            xmlw.WriteEndElement()
            xmlw.WriteStartElement("Save2Sourcefolder")
            xmlw.WriteString(CheckBoxSave2sourcefolder.Checked)
            xmlw.WriteEndElement()
            xmlw.WriteStartElement("SizeMode")
            xmlw.WriteString(ComboBoxSizeMode.SelectedIndex)
            xmlw.WriteEndElement()
            xmlw.WriteStartElement("ApplicationA")
            xmlw.WriteString(TextBox1.Text)
            xmlw.WriteEndElement()
            xmlw.WriteStartElement("ApplicationB")
            xmlw.WriteString(TextBox2.Text)
            xmlw.WriteEndElement()
            xmlw.WriteStartElement("ApplicationC")
            xmlw.WriteString(TextBox3.Text)
            xmlw.WriteEndElement()
            xmlw.WriteStartElement("ApplicationD")
            xmlw.WriteString(TextBox4.Text)
            xmlw.WriteEndElement()
            xmlw.WriteStartElement("ApplicationE")
            xmlw.WriteString(TextBox5.Text)
            xmlw.WriteEndElement()
            xmlw.WriteEndElement()
            xmlw.WriteEndDocument()
            xmlw.Flush()
            ' Close releases the file so a later Load or save can open it again.
            xmlw.Close()

            'For lists
            If TextBox1.Text <> "" Or TextBox2.Text <> "" Or TextBox3.Text <> "" Or TextBox4.Text <> "" Or TextBox5.Text <> "" Then
                ModuleGlobal.AppA = TextBox1.Text
                ModuleGlobal.AppB = TextBox2.Text
                ModuleGlobal.AppC = TextBox3.Text
                ModuleGlobal.AppD = TextBox4.Text
                ModuleGlobal.AppE = TextBox5.Text
                ModuleGlobal.frmMain.ButtonMenuApps.Enabled = True
            Else
                ModuleGlobal.frmMain.ButtonMenuApps.Enabled = False
            End If
            Me.Close()

        Catch ex As Exception
            ' On any failure in the block, including a failed write, the user is told and the
            ' dialog still closes.
            MessageBox.Show("Error updating XML file.", "Error XML File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Picks an executable for slot A through the shared OpenFileDialog; cancelling leaves the text
    ''' unchanged. The four handlers below repeat this for slots B to E, each writing its own error
    ''' code to the main form's status label on failure.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The filter is reset on every click because the same dialog is shared by all five
            ' browse buttons.
            OpenFileDialog1.Filter = "Executable Files (*.exe)|*.exe"
            OpenFileDialog1.FilterIndex = 1
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TextBox1.Text = OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            Beep()
            ModuleGlobal.frmMain.ToolStripStatusLabelError.Text = "E110"
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            OpenFileDialog1.Filter = "Executable Files (*.exe)|*.exe"
            OpenFileDialog1.FilterIndex = 1
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TextBox2.Text = OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            Beep()
            ModuleGlobal.frmMain.ToolStripStatusLabelError.Text = "E113"
        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            OpenFileDialog1.Filter = "Executable Files (*.exe)|*.exe"
            OpenFileDialog1.FilterIndex = 1
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TextBox3.Text = OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            Beep()
            ModuleGlobal.frmMain.ToolStripStatusLabelError.Text = "E111"
        End Try
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            OpenFileDialog1.Filter = "Executable Files (*.exe)|*.exe"
            OpenFileDialog1.FilterIndex = 1
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TextBox4.Text = OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            Beep()
            ModuleGlobal.frmMain.ToolStripStatusLabelError.Text = "E114"
        End Try
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            OpenFileDialog1.Filter = "Executable Files (*.exe)|*.exe"
            OpenFileDialog1.FilterIndex = 1
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TextBox5.Text = OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            Beep()
            ModuleGlobal.frmMain.ToolStripStatusLabelError.Text = "E112"
        End Try
    End Sub
#End Region


#Region "Setup menu button actions"
    ''' <summary>
    ''' Hides without saving; edits stay in the controls until OK is pressed, apart from checkbox
    ''' changes already pushed to ModuleGlobal.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Hide()
    End Sub
    Private Sub ButtonLockScrollbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLockScrollbar.Click
        ' Runs the main form's scroll-lock command with -1, then closes the dialog.
        ModuleGlobal.frmMain.scrolllock(-1)
        Me.Close()
    End Sub
    Private Sub ButtonPanning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPanning.Click
        ' Runs the main form's pan/scroll command with -1, then closes the dialog.
        ModuleGlobal.frmMain.setpanscroll(-1)
        Me.Close()
    End Sub
    Private Sub ButtonSizeFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSizeFit.Click
        ModuleGlobal.frmMain.size2fit()
        Me.Close()
    End Sub
    Private Sub ButtonSizeWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSizeWidth.Click
        ModuleGlobal.frmMain.size2width()
        Me.Close()
    End Sub
    Private Sub ButtonSizeActual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSizeActual.Click
        ModuleGlobal.frmMain.size2actual()
        Me.Close()
    End Sub
#End Region

#Region "Mouse enter"
    ''' <summary>
    ''' Clears the flag and repaints the other five buttons with gray borders, then sets it and
    ''' repaints this one. Refresh paints at once, so the order matters: setting the flag first
    ''' would give the blue border to the first button refreshed.
    ''' </summary>
    Private Sub ButtonLockScrollbar_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLockScrollbar.MouseEnter
        bdr = False
        ButtonSizeActual.Refresh()
        ButtonSizeWidth.Refresh()
        ButtonSizeFit.Refresh()
        ButtonThumbs.Refresh()
        ButtonPanning.Refresh()
        bdr = True
        ButtonLockScrollbar.Refresh()
    End Sub
    ''' <summary>
    ''' Disabled buttons get no border. The flag is cleared on use, so any later repaint of this
    ''' button, such as after being covered, draws it gray again.
    ''' </summary>
    Private Sub ButtonLockscrollbar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonLockScrollbar.Paint
        If ButtonLockScrollbar.Enabled = True Then
            If bdr = True Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, ButtonLockScrollbar.Width - 1, ButtonLockScrollbar.Height - 1))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, ButtonLockScrollbar.Width - 1, ButtonLockScrollbar.Height - 1))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same hover sequence as for the scroll-lock button, with panning as the highlighted button.
    ''' </summary>
    Private Sub ButtonPanning_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPanning.MouseEnter
        bdr = False
        ButtonSizeActual.Refresh()
        ButtonSizeWidth.Refresh()
        ButtonSizeFit.Refresh()
        ButtonThumbs.Refresh()
        ButtonLockScrollbar.Refresh()
        bdr = True
        ButtonPanning.Refresh()
    End Sub
    Private Sub ButtonPanning_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonPanning.Paint
        If ButtonPanning.Enabled = True Then
            If bdr = True Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, ButtonPanning.Width - 1, ButtonPanning.Height - 1))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, ButtonPanning.Width - 1, ButtonPanning.Height - 1))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same hover sequence, with size-to-fit as the highlighted button.
    ''' </summary>
    Private Sub buttonsizefit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSizeFit.MouseEnter
        bdr = False
        ButtonSizeActual.Refresh()
        ButtonSizeWidth.Refresh()
        ButtonPanning.Refresh()
        ButtonThumbs.Refresh()
        ButtonLockScrollbar.Refresh()
        bdr = True
        ButtonSizeFit.Refresh()
    End Sub
    ''' <summary>
    ''' Same hover sequence, with thumbnails as the highlighted button.
    ''' </summary>
    Private Sub ButtonThumbs_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonThumbs.MouseEnter
        bdr = False
        ButtonSizeActual.Refresh()
        ButtonSizeWidth.Refresh()
        ButtonSizeFit.Refresh()
        ButtonLockScrollbar.Refresh()
        ButtonPanning.Refresh()
        bdr = True
        ButtonThumbs.Refresh()
    End Sub
    ''' <summary>
    ''' Same border rule as the other Paint handlers: blue once after hover, gray otherwise, nothing
    ''' when disabled.
    ''' </summary>
    Private Sub ButtonSizeFit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSizeFit.Paint
        If ButtonSizeFit.Enabled = True Then
            If bdr = True Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, ButtonSizeFit.Width - 1, ButtonSizeFit.Height - 1))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, ButtonSizeFit.Width - 1, ButtonSizeFit.Height - 1))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same hover sequence, with size-to-width as the highlighted button.
    ''' </summary>
    Private Sub ButtonSizeWidth_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSizeWidth.MouseEnter
        bdr = False
        ButtonSizeActual.Refresh()
        ButtonSizeFit.Refresh()
        ButtonPanning.Refresh()
        ButtonThumbs.Refresh()
        ButtonLockScrollbar.Refresh()
        bdr = True
        ButtonSizeWidth.Refresh()
    End Sub
    Private Sub ButtonSizeWidth_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSizeWidth.Paint
        If ButtonSizeWidth.Enabled = True Then
            If bdr = True Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, ButtonSizeWidth.Width - 1, ButtonSizeWidth.Height - 1))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, ButtonSizeWidth.Width - 1, ButtonSizeWidth.Height - 1))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same hover sequence, with actual size as the highlighted button.
    ''' </summary>
    Private Sub ButtonSizeActual_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSizeActual.MouseEnter
        bdr = False
        ButtonSizeWidth.Refresh()
        ButtonSizeFit.Refresh()
        ButtonThumbs.Refresh()
        ButtonPanning.Refresh()
        ButtonLockScrollbar.Refresh()
        bdr = True
        ButtonSizeActual.Refresh()
    End Sub
    Private Sub ButtonSizeActual_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSizeActual.Paint
        If ButtonSizeActual.Enabled = True Then
            If bdr = True Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, ButtonSizeActual.Width - 1, ButtonSizeActual.Height - 1))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, ButtonSizeActual.Width - 1, ButtonSizeActual.Height - 1))
            End If
        End If
    End Sub
    ''' <summary>
    ''' The thumbs button draws no border while disabled, which Activated does for documents of one
    ''' page or fewer.
    ''' </summary>
    Private Sub Buttonthumbs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonThumbs.Paint
        If ButtonThumbs.Enabled = True Then
            If bdr = True Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(0, 0, ButtonThumbs.Width - 1, ButtonThumbs.Height - 1))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(0, 0, ButtonThumbs.Width - 1, ButtonThumbs.Height - 1))
            End If
        End If
    End Sub
#End Region

#Region "New code for show thumbs button, ssf and panning checkbox"
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Opens the thumbnails view on the main form and, unlike the other command buttons, leaves
    ''' this dialog open.
    ''' </summary>
    Private Sub ButtonThumbs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThumbs.Click
        ModuleGlobal.frmMain.showthumbnails()
    End Sub
    ''' <summary>
    ''' Takes effect at once in ModuleGlobal, even if the dialog is then hidden without pressing OK;
    ''' only OK saves it to the file.
    ''' </summary>
    Private Sub CheckBoxSave2sourcefolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSave2sourcefolder.CheckedChanged
        ModuleGlobal.save2sourcefolder = CheckBoxSave2sourcefolder.Checked
    End Sub
    Private Sub CheckBoxPanning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPanning.CheckedChanged
        ' Applied at once, as for the save-to-source-folder checkbox.
        ModuleGlobal.panning = CheckBoxPanning.Checked
    End Sub
    Private Sub CheckBoxThumbsEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxThumbsEnabled.CheckedChanged
        ' Applied at once, as for the other checkboxes; only OK writes it to the XML file.
        ModuleGlobal.thumbsenabled = CheckBoxThumbsEnabled.Checked
    End Sub
#End Region
End Class
