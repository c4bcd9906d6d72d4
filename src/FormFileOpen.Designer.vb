<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFileOpen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFileOpen))
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.ButtonMail = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Recentfiles2 = New System.Windows.Forms.Label()
        Me.Recentfiles3 = New System.Windows.Forms.Label()
        Me.Recentfiles4 = New System.Windows.Forms.Label()
        Me.Recentfiles1 = New System.Windows.Forms.Label()
        Me.ButtonOpenPrevious = New System.Windows.Forms.Button()
        Me.ButtonOpenNext = New System.Windows.Forms.Button()
        Me.ButtonApps = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonPDF = New System.Windows.Forms.Button()
        Me.ButtonCloseFile = New System.Windows.Forms.Button()
        Me.LinkLabelCopyFileName = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelOpenBlank = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelRestore = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelOpenNext = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOpen
        '
        Me.ButtonOpen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonOpen.Image = CType(resources.GetObject("ButtonOpen.Image"), System.Drawing.Image)
        Me.ButtonOpen.Location = New System.Drawing.Point(18, 22)
        Me.ButtonOpen.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(60, 60)
        Me.ButtonOpen.TabIndex = 0
        Me.ButtonOpen.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonOpen, "Select and open a file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Shortcut:  CTRL" & _
        "+O")
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonSave.Image = CType(resources.GetObject("ButtonSave.Image"), System.Drawing.Image)
        Me.ButtonSave.Location = New System.Drawing.Point(18, 82)
        Me.ButtonSave.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(60, 60)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSave, "Save current file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Shortcut:  CTRL+S")
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonPrint
        '
        Me.ButtonPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonPrint.Image = CType(resources.GetObject("ButtonPrint.Image"), System.Drawing.Image)
        Me.ButtonPrint.Location = New System.Drawing.Point(78, 82)
        Me.ButtonPrint.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(60, 60)
        Me.ButtonPrint.TabIndex = 2
        Me.ButtonPrint.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonPrint, "Print current file, or pages" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Shortcut:  CTRL+P")
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'ButtonMail
        '
        Me.ButtonMail.Image = CType(resources.GetObject("ButtonMail.Image"), System.Drawing.Image)
        Me.ButtonMail.Location = New System.Drawing.Point(379, 173)
        Me.ButtonMail.Name = "ButtonMail"
        Me.ButtonMail.Size = New System.Drawing.Size(61, 60)
        Me.ButtonMail.TabIndex = 3
        Me.ButtonMail.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMail, "Email with current file as attachment")
        Me.ButtonMail.UseVisualStyleBackColor = True
        Me.ButtonMail.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Recentfiles2)
        Me.GroupBox1.Controls.Add(Me.Recentfiles3)
        Me.GroupBox1.Controls.Add(Me.Recentfiles4)
        Me.GroupBox1.Controls.Add(Me.Recentfiles1)
        Me.GroupBox1.Location = New System.Drawing.Point(219, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(280, 151)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Recent"
        '
        'Recentfiles2
        '
        Me.Recentfiles2.AutoSize = True
        Me.Recentfiles2.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Recentfiles2.Location = New System.Drawing.Point(19, 55)
        Me.Recentfiles2.MaximumSize = New System.Drawing.Size(292, 42)
        Me.Recentfiles2.MinimumSize = New System.Drawing.Size(255, 17)
        Me.Recentfiles2.Name = "Recentfiles2"
        Me.Recentfiles2.Size = New System.Drawing.Size(255, 17)
        Me.Recentfiles2.TabIndex = 10
        Me.Recentfiles2.Text = "          "
        '
        'Recentfiles3
        '
        Me.Recentfiles3.AutoSize = True
        Me.Recentfiles3.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Recentfiles3.Location = New System.Drawing.Point(19, 83)
        Me.Recentfiles3.MaximumSize = New System.Drawing.Size(292, 42)
        Me.Recentfiles3.MinimumSize = New System.Drawing.Size(255, 17)
        Me.Recentfiles3.Name = "Recentfiles3"
        Me.Recentfiles3.Size = New System.Drawing.Size(255, 17)
        Me.Recentfiles3.TabIndex = 11
        Me.Recentfiles3.Text = "       "
        '
        'Recentfiles4
        '
        Me.Recentfiles4.AutoSize = True
        Me.Recentfiles4.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Recentfiles4.Location = New System.Drawing.Point(19, 111)
        Me.Recentfiles4.MaximumSize = New System.Drawing.Size(292, 42)
        Me.Recentfiles4.MinimumSize = New System.Drawing.Size(255, 17)
        Me.Recentfiles4.Name = "Recentfiles4"
        Me.Recentfiles4.Size = New System.Drawing.Size(255, 17)
        Me.Recentfiles4.TabIndex = 12
        '
        'Recentfiles1
        '
        Me.Recentfiles1.AutoSize = True
        Me.Recentfiles1.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Recentfiles1.Location = New System.Drawing.Point(19, 29)
        Me.Recentfiles1.MaximumSize = New System.Drawing.Size(292, 42)
        Me.Recentfiles1.MinimumSize = New System.Drawing.Size(255, 17)
        Me.Recentfiles1.Name = "Recentfiles1"
        Me.Recentfiles1.Size = New System.Drawing.Size(255, 17)
        Me.Recentfiles1.TabIndex = 13
        Me.Recentfiles1.Text = "          "
        Me.Recentfiles1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonOpenPrevious
        '
        Me.ButtonOpenPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonOpenPrevious.Image = CType(resources.GetObject("ButtonOpenPrevious.Image"), System.Drawing.Image)
        Me.ButtonOpenPrevious.Location = New System.Drawing.Point(78, 22)
        Me.ButtonOpenPrevious.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonOpenPrevious.Name = "ButtonOpenPrevious"
        Me.ButtonOpenPrevious.Size = New System.Drawing.Size(60, 60)
        Me.ButtonOpenPrevious.TabIndex = 21
        Me.ButtonOpenPrevious.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonOpenPrevious, "Open previous file")
        Me.ButtonOpenPrevious.UseVisualStyleBackColor = True
        '
        'ButtonOpenNext
        '
        Me.ButtonOpenNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonOpenNext.Image = CType(resources.GetObject("ButtonOpenNext.Image"), System.Drawing.Image)
        Me.ButtonOpenNext.Location = New System.Drawing.Point(138, 22)
        Me.ButtonOpenNext.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonOpenNext.Name = "ButtonOpenNext"
        Me.ButtonOpenNext.Size = New System.Drawing.Size(60, 60)
        Me.ButtonOpenNext.TabIndex = 22
        Me.ButtonOpenNext.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonOpenNext, "Open next file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Shortcut:  CTRL+SHIFT+O")
        Me.ButtonOpenNext.UseVisualStyleBackColor = True
        '
        'ButtonApps
        '
        Me.ButtonApps.Image = CType(resources.GetObject("ButtonApps.Image"), System.Drawing.Image)
        Me.ButtonApps.Location = New System.Drawing.Point(14, 234)
        Me.ButtonApps.Name = "ButtonApps"
        Me.ButtonApps.Size = New System.Drawing.Size(61, 60)
        Me.ButtonApps.TabIndex = 25
        Me.ButtonApps.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonApps, "Open a linked application")
        Me.ButtonApps.UseVisualStyleBackColor = True
        Me.ButtonApps.Visible = False
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(429, 269)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(70, 25)
        Me.ButtonClose.TabIndex = 26
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.ButtonClose, "Close this window")
        Me.ButtonClose.UseVisualStyleBackColor = True
        Me.ButtonClose.Visible = False
        '
        'ButtonPDF
        '
        Me.ButtonPDF.Image = CType(resources.GetObject("ButtonPDF.Image"), System.Drawing.Image)
        Me.ButtonPDF.Location = New System.Drawing.Point(446, 173)
        Me.ButtonPDF.Name = "ButtonPDF"
        Me.ButtonPDF.Size = New System.Drawing.Size(61, 60)
        Me.ButtonPDF.TabIndex = 34
        Me.ButtonPDF.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonPDF, "Convert current file to PDF")
        Me.ButtonPDF.UseVisualStyleBackColor = True
        Me.ButtonPDF.Visible = False
        '
        'ButtonCloseFile
        '
        Me.ButtonCloseFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCloseFile.Image = CType(resources.GetObject("ButtonCloseFile.Image"), System.Drawing.Image)
        Me.ButtonCloseFile.Location = New System.Drawing.Point(138, 82)
        Me.ButtonCloseFile.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonCloseFile.Name = "ButtonCloseFile"
        Me.ButtonCloseFile.Size = New System.Drawing.Size(60, 60)
        Me.ButtonCloseFile.TabIndex = 35
        Me.ButtonCloseFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonCloseFile, "Close the file")
        Me.ButtonCloseFile.UseVisualStyleBackColor = True
        '
        'LinkLabelCopyFileName
        '
        Me.LinkLabelCopyFileName.AutoSize = True
        Me.LinkLabelCopyFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelCopyFileName.LinkColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.LinkLabelCopyFileName.Location = New System.Drawing.Point(93, 173)
        Me.LinkLabelCopyFileName.Name = "LinkLabelCopyFileName"
        Me.LinkLabelCopyFileName.Size = New System.Drawing.Size(161, 13)
        Me.LinkLabelCopyFileName.TabIndex = 36
        Me.LinkLabelCopyFileName.TabStop = True
        Me.LinkLabelCopyFileName.Text = "Copy file name to clipboard"
        '
        'LinkLabelOpenBlank
        '
        Me.LinkLabelOpenBlank.AutoSize = True
        Me.LinkLabelOpenBlank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelOpenBlank.LinkColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.LinkLabelOpenBlank.Location = New System.Drawing.Point(276, 173)
        Me.LinkLabelOpenBlank.Name = "LinkLabelOpenBlank"
        Me.LinkLabelOpenBlank.Size = New System.Drawing.Size(107, 13)
        Me.LinkLabelOpenBlank.TabIndex = 37
        Me.LinkLabelOpenBlank.TabStop = True
        Me.LinkLabelOpenBlank.Text = "Open blank sheet"
        '
        'LinkLabelRestore
        '
        Me.LinkLabelRestore.AutoSize = True
        Me.LinkLabelRestore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelRestore.LinkColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.LinkLabelRestore.Location = New System.Drawing.Point(16, 173)
        Me.LinkLabelRestore.Name = "LinkLabelRestore"
        Me.LinkLabelRestore.Size = New System.Drawing.Size(51, 13)
        Me.LinkLabelRestore.TabIndex = 38
        Me.LinkLabelRestore.TabStop = True
        Me.LinkLabelRestore.Text = "Restore"
        '
        'LinkLabelOpenNext
        '
        Me.LinkLabelOpenNext.AutoSize = True
        Me.LinkLabelOpenNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelOpenNext.LinkColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.LinkLabelOpenNext.Location = New System.Drawing.Point(16, 153)
        Me.LinkLabelOpenNext.Name = "LinkLabelOpenNext"
        Me.LinkLabelOpenNext.Size = New System.Drawing.Size(140, 13)
        Me.LinkLabelOpenNext.TabIndex = 39
        Me.LinkLabelOpenNext.TabStop = True
        Me.LinkLabelOpenNext.Text = "Open next/previous file"
        Me.ToolTip1.SetToolTip(Me.LinkLabelOpenNext, "+CTRL for previous file")
        Me.LinkLabelOpenNext.Visible = False
        '
        'FormFileOpen
        '
        Me.AcceptButton = Me.ButtonOpen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(519, 199)
        Me.Controls.Add(Me.LinkLabelOpenNext)
        Me.Controls.Add(Me.LinkLabelRestore)
        Me.Controls.Add(Me.LinkLabelOpenBlank)
        Me.Controls.Add(Me.LinkLabelCopyFileName)
        Me.Controls.Add(Me.ButtonCloseFile)
        Me.Controls.Add(Me.ButtonPDF)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonApps)
        Me.Controls.Add(Me.ButtonOpenNext)
        Me.Controls.Add(Me.ButtonOpenPrevious)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonMail)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFileOpen"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Files"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents ButtonMail As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Recentfiles2 As System.Windows.Forms.Label
    Friend WithEvents Recentfiles3 As System.Windows.Forms.Label
    Friend WithEvents Recentfiles4 As System.Windows.Forms.Label
    Friend WithEvents Recentfiles1 As System.Windows.Forms.Label
    Friend WithEvents ButtonOpenPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonOpenNext As System.Windows.Forms.Button
    Friend WithEvents ButtonApps As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonPDF As System.Windows.Forms.Button
    Friend WithEvents ButtonCloseFile As System.Windows.Forms.Button
    Friend WithEvents LinkLabelCopyFileName As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelOpenBlank As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelRestore As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelOpenNext As System.Windows.Forms.LinkLabel
End Class
