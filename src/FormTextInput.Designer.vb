<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTextInput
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
        Me.components = New System.ComponentModel.Container
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ButtonTextRecall = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBoxMultiline = New System.Windows.Forms.CheckBox
        Me.ButtonFont = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.CheckBoxHighlighttext = New System.Windows.Forms.CheckBox
        Me.ButtonColor = New System.Windows.Forms.Button
        Me.LabelInstructions = New System.Windows.Forms.Label
        Me.RadioButtonAlignmentLeft = New System.Windows.Forms.RadioButton
        Me.RadioButtonAlignmentCenter = New System.Windows.Forms.RadioButton
        Me.RadioButtonAlignmentRight = New System.Windows.Forms.RadioButton
        Me.LabelAlignment = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsTab = True
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 31)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(398, 24)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        '
        'ButtonTextRecall
        '
        Me.ButtonTextRecall.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonTextRecall.Location = New System.Drawing.Point(439, 4)
        Me.ButtonTextRecall.Name = "ButtonTextRecall"
        Me.ButtonTextRecall.Size = New System.Drawing.Size(80, 25)
        Me.ButtonTextRecall.TabIndex = 3
        Me.ButtonTextRecall.TabStop = False
        Me.ButtonTextRecall.Text = "Text recall"
        Me.ToolTip1.SetToolTip(Me.ButtonTextRecall, "Repeat text   (Shortcut: 'Insert' key)")
        Me.ButtonTextRecall.UseVisualStyleBackColor = False
        '
        'CheckBoxMultiline
        '
        Me.CheckBoxMultiline.AutoSize = True
        Me.CheckBoxMultiline.Location = New System.Drawing.Point(12, 8)
        Me.CheckBoxMultiline.Name = "CheckBoxMultiline"
        Me.CheckBoxMultiline.Size = New System.Drawing.Size(71, 17)
        Me.CheckBoxMultiline.TabIndex = 5
        Me.CheckBoxMultiline.TabStop = False
        Me.CheckBoxMultiline.Text = "Multi-Line"
        Me.CheckBoxMultiline.UseVisualStyleBackColor = True
        '
        'ButtonFont
        '
        Me.ButtonFont.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonFont.Location = New System.Drawing.Point(439, 66)
        Me.ButtonFont.Name = "ButtonFont"
        Me.ButtonFont.Size = New System.Drawing.Size(80, 25)
        Me.ButtonFont.TabIndex = 6
        Me.ButtonFont.TabStop = False
        Me.ButtonFont.Text = "Font"
        Me.ButtonFont.UseVisualStyleBackColor = False
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(439, 168)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(80, 25)
        Me.ButtonOK.TabIndex = 23
        Me.ButtonOK.TabStop = False
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = False
        Me.ButtonOK.Visible = False
        '
        'CheckBoxHighlighttext
        '
        Me.CheckBoxHighlighttext.AutoSize = True
        Me.CheckBoxHighlighttext.Location = New System.Drawing.Point(12, 139)
        Me.CheckBoxHighlighttext.Name = "CheckBoxHighlighttext"
        Me.CheckBoxHighlighttext.Size = New System.Drawing.Size(246, 17)
        Me.CheckBoxHighlighttext.TabIndex = 25
        Me.CheckBoxHighlighttext.TabStop = False
        Me.CheckBoxHighlighttext.Text = "Display inserted text with a yellow background."
        Me.CheckBoxHighlighttext.UseVisualStyleBackColor = True
        '
        'ButtonColor
        '
        Me.ButtonColor.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonColor.Location = New System.Drawing.Point(439, 35)
        Me.ButtonColor.Name = "ButtonColor"
        Me.ButtonColor.Size = New System.Drawing.Size(80, 25)
        Me.ButtonColor.TabIndex = 26
        Me.ButtonColor.TabStop = False
        Me.ButtonColor.Text = "Color"
        Me.ButtonColor.UseVisualStyleBackColor = False
        '
        'LabelInstructions
        '
        Me.LabelInstructions.AutoSize = True
        Me.LabelInstructions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInstructions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelInstructions.Location = New System.Drawing.Point(12, 180)
        Me.LabelInstructions.Name = "LabelInstructions"
        Me.LabelInstructions.Size = New System.Drawing.Size(320, 13)
        Me.LabelInstructions.TabIndex = 27
        Me.LabelInstructions.Text = "Enter text, click on insert point, or draw angle line, drag and adjust."
        '
        'RadioButtonAlignmentLeft
        '
        Me.RadioButtonAlignmentLeft.AutoSize = True
        Me.RadioButtonAlignmentLeft.Checked = True
        Me.RadioButtonAlignmentLeft.Enabled = False
        Me.RadioButtonAlignmentLeft.Location = New System.Drawing.Point(231, 8)
        Me.RadioButtonAlignmentLeft.Name = "RadioButtonAlignmentLeft"
        Me.RadioButtonAlignmentLeft.Size = New System.Drawing.Size(43, 17)
        Me.RadioButtonAlignmentLeft.TabIndex = 29
        Me.RadioButtonAlignmentLeft.Text = "Left"
        Me.RadioButtonAlignmentLeft.UseVisualStyleBackColor = True
        '
        'RadioButtonAlignmentCenter
        '
        Me.RadioButtonAlignmentCenter.AutoSize = True
        Me.RadioButtonAlignmentCenter.Enabled = False
        Me.RadioButtonAlignmentCenter.Location = New System.Drawing.Point(280, 7)
        Me.RadioButtonAlignmentCenter.Name = "RadioButtonAlignmentCenter"
        Me.RadioButtonAlignmentCenter.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonAlignmentCenter.TabIndex = 30
        Me.RadioButtonAlignmentCenter.Text = " Center"
        Me.RadioButtonAlignmentCenter.UseVisualStyleBackColor = True
        '
        'RadioButtonAlignmentRight
        '
        Me.RadioButtonAlignmentRight.AutoSize = True
        Me.RadioButtonAlignmentRight.Enabled = False
        Me.RadioButtonAlignmentRight.Location = New System.Drawing.Point(345, 7)
        Me.RadioButtonAlignmentRight.Name = "RadioButtonAlignmentRight"
        Me.RadioButtonAlignmentRight.Size = New System.Drawing.Size(50, 17)
        Me.RadioButtonAlignmentRight.TabIndex = 31
        Me.RadioButtonAlignmentRight.Text = "Right"
        Me.RadioButtonAlignmentRight.UseVisualStyleBackColor = True
        '
        'LabelAlignment
        '
        Me.LabelAlignment.AutoSize = True
        Me.LabelAlignment.Enabled = False
        Me.LabelAlignment.Location = New System.Drawing.Point(166, 10)
        Me.LabelAlignment.Name = "LabelAlignment"
        Me.LabelAlignment.Size = New System.Drawing.Size(56, 13)
        Me.LabelAlignment.TabIndex = 32
        Me.LabelAlignment.Text = "Alignment:"
        '
        'FormTextInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(528, 205)
        Me.Controls.Add(Me.LabelAlignment)
        Me.Controls.Add(Me.RadioButtonAlignmentRight)
        Me.Controls.Add(Me.RadioButtonAlignmentCenter)
        Me.Controls.Add(Me.RadioButtonAlignmentLeft)
        Me.Controls.Add(Me.LabelInstructions)
        Me.Controls.Add(Me.ButtonColor)
        Me.Controls.Add(Me.CheckBoxHighlighttext)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonFont)
        Me.Controls.Add(Me.CheckBoxMultiline)
        Me.Controls.Add(Me.ButtonTextRecall)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTextInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Text Annotation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTextRecall As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBoxMultiline As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonFont As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents CheckBoxHighlighttext As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonColor As System.Windows.Forms.Button
    Friend WithEvents LabelInstructions As System.Windows.Forms.Label
    Friend WithEvents RadioButtonAlignmentLeft As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAlignmentCenter As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAlignmentRight As System.Windows.Forms.RadioButton
    Friend WithEvents LabelAlignment As System.Windows.Forms.Label
End Class
