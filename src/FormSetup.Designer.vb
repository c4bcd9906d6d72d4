<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSetup))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.CheckBoxThumbsEnabled = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonLockScrollbar = New System.Windows.Forms.Button()
        Me.ButtonPanning = New System.Windows.Forms.Button()
        Me.ButtonSizeFit = New System.Windows.Forms.Button()
        Me.ButtonSizeWidth = New System.Windows.Forms.Button()
        Me.ButtonSizeActual = New System.Windows.Forms.Button()
        Me.ButtonThumbs = New System.Windows.Forms.Button()
        Me.CheckBoxPanning = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxSave2sourcefolder = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxSizeMode = New System.Windows.Forms.ComboBox()
        Me.LabelXMLLocation = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(19, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Linked Applications"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(19, 91)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(360, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(379, 91)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 20)
        Me.Button1.TabIndex = 2
        Me.Button1.TabStop = False
        Me.Button1.Text = "..."
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(379, 117)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 20)
        Me.Button2.TabIndex = 5
        Me.Button2.TabStop = False
        Me.Button2.Text = "..."
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(19, 117)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(360, 20)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.TabStop = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(379, 143)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 20)
        Me.Button3.TabIndex = 8
        Me.Button3.TabStop = False
        Me.Button3.Text = "..."
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(19, 143)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(360, 20)
        Me.TextBox3.TabIndex = 7
        Me.TextBox3.TabStop = False
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOK.Location = New System.Drawing.Point(276, 451)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(77, 25)
        Me.ButtonOK.TabIndex = 9
        Me.ButtonOK.TabStop = False
        Me.ButtonOK.Text = "Save"
        Me.ButtonOK.UseVisualStyleBackColor = False
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonClose.Location = New System.Drawing.Point(359, 451)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(77, 25)
        Me.ButtonClose.TabIndex = 10
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Cancel"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'CheckBoxThumbsEnabled
        '
        Me.CheckBoxThumbsEnabled.Checked = True
        Me.CheckBoxThumbsEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxThumbsEnabled.Location = New System.Drawing.Point(19, 253)
        Me.CheckBoxThumbsEnabled.MinimumSize = New System.Drawing.Size(200, 20)
        Me.CheckBoxThumbsEnabled.Name = "CheckBoxThumbsEnabled"
        Me.CheckBoxThumbsEnabled.Size = New System.Drawing.Size(200, 20)
        Me.CheckBoxThumbsEnabled.TabIndex = 12
        Me.CheckBoxThumbsEnabled.TabStop = False
        Me.CheckBoxThumbsEnabled.Text = "Thumbnails enabled"
        '
        'ButtonLockScrollbar
        '
        Me.ButtonLockScrollbar.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonLockScrollbar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonLockScrollbar.Image = CType(resources.GetObject("ButtonLockScrollbar.Image"), System.Drawing.Image)
        Me.ButtonLockScrollbar.Location = New System.Drawing.Point(12, 12)
        Me.ButtonLockScrollbar.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonLockScrollbar.Name = "ButtonLockScrollbar"
        Me.ButtonLockScrollbar.Size = New System.Drawing.Size(60, 60)
        Me.ButtonLockScrollbar.TabIndex = 35
        Me.ButtonLockScrollbar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonLockScrollbar, "Lock scrollbars (toggle)")
        Me.ButtonLockScrollbar.UseVisualStyleBackColor = False
        '
        'ButtonPanning
        '
        Me.ButtonPanning.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPanning.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonPanning.Image = CType(resources.GetObject("ButtonPanning.Image"), System.Drawing.Image)
        Me.ButtonPanning.Location = New System.Drawing.Point(78, 12)
        Me.ButtonPanning.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonPanning.Name = "ButtonPanning"
        Me.ButtonPanning.Size = New System.Drawing.Size(60, 60)
        Me.ButtonPanning.TabIndex = 36
        Me.ButtonPanning.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonPanning, "Scrollbar/Panning (toggle)")
        Me.ButtonPanning.UseVisualStyleBackColor = False
        '
        'ButtonSizeFit
        '
        Me.ButtonSizeFit.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSizeFit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonSizeFit.Image = CType(resources.GetObject("ButtonSizeFit.Image"), System.Drawing.Image)
        Me.ButtonSizeFit.Location = New System.Drawing.Point(144, 12)
        Me.ButtonSizeFit.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonSizeFit.Name = "ButtonSizeFit"
        Me.ButtonSizeFit.Size = New System.Drawing.Size(60, 60)
        Me.ButtonSizeFit.TabIndex = 38
        Me.ButtonSizeFit.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSizeFit, "Display Size-to-fit")
        Me.ButtonSizeFit.UseVisualStyleBackColor = False
        '
        'ButtonSizeWidth
        '
        Me.ButtonSizeWidth.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSizeWidth.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonSizeWidth.Image = CType(resources.GetObject("ButtonSizeWidth.Image"), System.Drawing.Image)
        Me.ButtonSizeWidth.Location = New System.Drawing.Point(210, 12)
        Me.ButtonSizeWidth.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonSizeWidth.Name = "ButtonSizeWidth"
        Me.ButtonSizeWidth.Size = New System.Drawing.Size(60, 60)
        Me.ButtonSizeWidth.TabIndex = 39
        Me.ButtonSizeWidth.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSizeWidth, "Display Size-to-width")
        Me.ButtonSizeWidth.UseVisualStyleBackColor = False
        '
        'ButtonSizeActual
        '
        Me.ButtonSizeActual.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSizeActual.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonSizeActual.Image = CType(resources.GetObject("ButtonSizeActual.Image"), System.Drawing.Image)
        Me.ButtonSizeActual.Location = New System.Drawing.Point(276, 12)
        Me.ButtonSizeActual.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonSizeActual.Name = "ButtonSizeActual"
        Me.ButtonSizeActual.Size = New System.Drawing.Size(60, 60)
        Me.ButtonSizeActual.TabIndex = 37
        Me.ButtonSizeActual.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonSizeActual, "Display actual size")
        Me.ButtonSizeActual.UseVisualStyleBackColor = False
        '
        'ButtonThumbs
        '
        Me.ButtonThumbs.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonThumbs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonThumbs.Image = CType(resources.GetObject("ButtonThumbs.Image"), System.Drawing.Image)
        Me.ButtonThumbs.Location = New System.Drawing.Point(342, 12)
        Me.ButtonThumbs.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonThumbs.Name = "ButtonThumbs"
        Me.ButtonThumbs.Size = New System.Drawing.Size(60, 60)
        Me.ButtonThumbs.TabIndex = 40
        Me.ButtonThumbs.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonThumbs, "Thumbnails (toggle)")
        Me.ButtonThumbs.UseVisualStyleBackColor = False
        '
        'CheckBoxPanning
        '
        Me.CheckBoxPanning.AutoSize = True
        Me.CheckBoxPanning.Location = New System.Drawing.Point(19, 228)
        Me.CheckBoxPanning.Name = "CheckBoxPanning"
        Me.CheckBoxPanning.Size = New System.Drawing.Size(161, 17)
        Me.CheckBoxPanning.TabIndex = 22
        Me.CheckBoxPanning.TabStop = False
        Me.CheckBoxPanning.Text = "Panning instead of scrollbars"
        Me.CheckBoxPanning.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(379, 169)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 20)
        Me.Button4.TabIndex = 25
        Me.Button4.TabStop = False
        Me.Button4.Text = "..."
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(19, 169)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(360, 20)
        Me.TextBox4.TabIndex = 24
        Me.TextBox4.TabStop = False
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(379, 195)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 20)
        Me.Button5.TabIndex = 28
        Me.Button5.TabStop = False
        Me.Button5.Text = "..."
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(19, 195)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(360, 20)
        Me.TextBox5.TabIndex = 27
        Me.TextBox5.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBoxSave2sourcefolder)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboBoxSizeMode)
        Me.GroupBox1.Controls.Add(Me.TextBox5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Controls.Add(Me.CheckBoxPanning)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.CheckBoxThumbsEnabled)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 98)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(421, 300)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Default Settings"
        '
        'CheckBoxSave2sourcefolder
        '
        Me.CheckBoxSave2sourcefolder.AutoSize = True
        Me.CheckBoxSave2sourcefolder.Location = New System.Drawing.Point(19, 277)
        Me.CheckBoxSave2sourcefolder.Name = "CheckBoxSave2sourcefolder"
        Me.CheckBoxSave2sourcefolder.Size = New System.Drawing.Size(127, 17)
        Me.CheckBoxSave2sourcefolder.TabIndex = 32
        Me.CheckBoxSave2sourcefolder.TabStop = False
        Me.CheckBoxSave2sourcefolder.Text = "Save to source folder"
        Me.CheckBoxSave2sourcefolder.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Display size:"
        '
        'ComboBoxSizeMode
        '
        Me.ComboBoxSizeMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSizeMode.FormattingEnabled = True
        Me.ComboBoxSizeMode.Location = New System.Drawing.Point(19, 41)
        Me.ComboBoxSizeMode.Name = "ComboBoxSizeMode"
        Me.ComboBoxSizeMode.Size = New System.Drawing.Size(161, 21)
        Me.ComboBoxSizeMode.TabIndex = 30
        Me.ComboBoxSizeMode.TabStop = False
        '
        'LabelXMLLocation
        '
        Me.LabelXMLLocation.AutoSize = True
        Me.LabelXMLLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelXMLLocation.Location = New System.Drawing.Point(10, 430)
        Me.LabelXMLLocation.Name = "LabelXMLLocation"
        Me.LabelXMLLocation.Size = New System.Drawing.Size(96, 13)
        Me.LabelXMLLocation.TabIndex = 41
        Me.LabelXMLLocation.Text = "LabelXMLLocation"
        '
        'FormSetup
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(448, 488)
        Me.Controls.Add(Me.LabelXMLLocation)
        Me.Controls.Add(Me.ButtonThumbs)
        Me.Controls.Add(Me.ButtonSizeActual)
        Me.Controls.Add(Me.ButtonSizeWidth)
        Me.Controls.Add(Me.ButtonSizeFit)
        Me.Controls.Add(Me.ButtonPanning)
        Me.Controls.Add(Me.ButtonLockScrollbar)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Setup"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBoxPanning As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonLockScrollbar As System.Windows.Forms.Button
    Friend WithEvents ComboBoxSizeMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonPanning As System.Windows.Forms.Button
    Friend WithEvents ButtonSizeFit As System.Windows.Forms.Button
    Friend WithEvents ButtonSizeWidth As System.Windows.Forms.Button
    Friend WithEvents ButtonSizeActual As System.Windows.Forms.Button
    Friend WithEvents CheckBoxThumbsEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonThumbs As System.Windows.Forms.Button
    Friend WithEvents CheckBoxSave2sourcefolder As System.Windows.Forms.CheckBox
    Friend WithEvents LabelXMLLocation As System.Windows.Forms.Label
End Class
