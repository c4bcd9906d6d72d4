<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCopyPaste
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
        Me.ButtonPaste = New System.Windows.Forms.Button()
        Me.ButtonCopy = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.RadioButtonCropRectangle = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCropFreehand = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCropPolygon = New System.Windows.Forms.RadioButton()
        Me.ButtonCopyVisible = New System.Windows.Forms.Button()
        Me.GroupBoxCopy = New System.Windows.Forms.GroupBox()
        Me.RadioButtonCropSpecs = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonCopyFull = New System.Windows.Forms.Button()
        Me.TextBoxResolution = New System.Windows.Forms.TextBox()
        Me.LabelResolution = New System.Windows.Forms.Label()
        Me.LabelResCurrent = New System.Windows.Forms.Label()
        Me.GroupBoxPaste = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelCopy = New System.Windows.Forms.Label()
        Me.LabelPaste = New System.Windows.Forms.Label()
        Me.GroupBoxCopy.SuspendLayout()
        Me.GroupBoxPaste.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonPaste
        '
        Me.ButtonPaste.ForeColor = System.Drawing.Color.Black
        Me.ButtonPaste.Location = New System.Drawing.Point(9, 50)
        Me.ButtonPaste.Name = "ButtonPaste"
        Me.ButtonPaste.Size = New System.Drawing.Size(113, 25)
        Me.ButtonPaste.TabIndex = 0
        Me.ButtonPaste.TabStop = False
        Me.ButtonPaste.Text = "Paste"
        Me.ToolTip1.SetToolTip(Me.ButtonPaste, "Paste from the clipboard")
        Me.ButtonPaste.UseVisualStyleBackColor = True
        '
        'ButtonCopy
        '
        Me.ButtonCopy.ForeColor = System.Drawing.Color.Black
        Me.ButtonCopy.Location = New System.Drawing.Point(10, 126)
        Me.ButtonCopy.Name = "ButtonCopy"
        Me.ButtonCopy.Size = New System.Drawing.Size(113, 25)
        Me.ButtonCopy.TabIndex = 0
        Me.ButtonCopy.TabStop = False
        Me.ButtonCopy.Text = "Outline and copy"
        Me.ToolTip1.SetToolTip(Me.ButtonCopy, "Press this button," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "then outline the region.")
        Me.ButtonCopy.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(470, 207)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 25)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.TabStop = False
        Me.ButtonCancel.Text = "Close"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'RadioButtonCropRectangle
        '
        Me.RadioButtonCropRectangle.AutoSize = True
        Me.RadioButtonCropRectangle.Checked = True
        Me.RadioButtonCropRectangle.Location = New System.Drawing.Point(10, 17)
        Me.RadioButtonCropRectangle.Name = "RadioButtonCropRectangle"
        Me.RadioButtonCropRectangle.Size = New System.Drawing.Size(74, 17)
        Me.RadioButtonCropRectangle.TabIndex = 5
        Me.RadioButtonCropRectangle.TabStop = True
        Me.RadioButtonCropRectangle.Text = "Rectangle"
        Me.RadioButtonCropRectangle.UseVisualStyleBackColor = True
        '
        'RadioButtonCropFreehand
        '
        Me.RadioButtonCropFreehand.AutoSize = True
        Me.RadioButtonCropFreehand.Location = New System.Drawing.Point(10, 44)
        Me.RadioButtonCropFreehand.Name = "RadioButtonCropFreehand"
        Me.RadioButtonCropFreehand.Size = New System.Drawing.Size(70, 17)
        Me.RadioButtonCropFreehand.TabIndex = 6
        Me.RadioButtonCropFreehand.Text = "Freehand"
        Me.RadioButtonCropFreehand.UseVisualStyleBackColor = True
        '
        'RadioButtonCropPolygon
        '
        Me.RadioButtonCropPolygon.AutoSize = True
        Me.RadioButtonCropPolygon.Location = New System.Drawing.Point(10, 71)
        Me.RadioButtonCropPolygon.Name = "RadioButtonCropPolygon"
        Me.RadioButtonCropPolygon.Size = New System.Drawing.Size(63, 17)
        Me.RadioButtonCropPolygon.TabIndex = 7
        Me.RadioButtonCropPolygon.Text = "Polygon"
        Me.RadioButtonCropPolygon.UseVisualStyleBackColor = True
        '
        'ButtonCopyVisible
        '
        Me.ButtonCopyVisible.BackColor = System.Drawing.Color.Transparent
        Me.ButtonCopyVisible.ForeColor = System.Drawing.Color.Black
        Me.ButtonCopyVisible.Location = New System.Drawing.Point(164, 43)
        Me.ButtonCopyVisible.Name = "ButtonCopyVisible"
        Me.ButtonCopyVisible.Size = New System.Drawing.Size(84, 44)
        Me.ButtonCopyVisible.TabIndex = 9
        Me.ButtonCopyVisible.TabStop = False
        Me.ButtonCopyVisible.Text = "Copy " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "visible area"
        Me.ToolTip1.SetToolTip(Me.ButtonCopyVisible, "Capture only the visible part of the image, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "excluding any open m" & _
                "arkup items.")
        Me.ButtonCopyVisible.UseVisualStyleBackColor = False
        '
        'GroupBoxCopy
        '
        Me.GroupBoxCopy.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxCopy.Controls.Add(Me.RadioButtonCropSpecs)
        Me.GroupBoxCopy.Controls.Add(Me.RadioButtonCropFreehand)
        Me.GroupBoxCopy.Controls.Add(Me.RadioButtonCropRectangle)
        Me.GroupBoxCopy.Controls.Add(Me.RadioButtonCropPolygon)
        Me.GroupBoxCopy.Controls.Add(Me.ButtonCopy)
        Me.GroupBoxCopy.Location = New System.Drawing.Point(11, 36)
        Me.GroupBoxCopy.Name = "GroupBoxCopy"
        Me.GroupBoxCopy.Size = New System.Drawing.Size(132, 164)
        Me.GroupBoxCopy.TabIndex = 10
        Me.GroupBoxCopy.TabStop = False
        '
        'RadioButtonCropSpecs
        '
        Me.RadioButtonCropSpecs.AutoSize = True
        Me.RadioButtonCropSpecs.Location = New System.Drawing.Point(10, 97)
        Me.RadioButtonCropSpecs.Name = "RadioButtonCropSpecs"
        Me.RadioButtonCropSpecs.Size = New System.Drawing.Size(69, 17)
        Me.RadioButtonCropSpecs.TabIndex = 8
        Me.RadioButtonCropSpecs.Text = "Specify..."
        Me.RadioButtonCropSpecs.UseVisualStyleBackColor = True
        '
        'ButtonCopyFull
        '
        Me.ButtonCopyFull.BackColor = System.Drawing.Color.Transparent
        Me.ButtonCopyFull.ForeColor = System.Drawing.Color.Black
        Me.ButtonCopyFull.Location = New System.Drawing.Point(164, 93)
        Me.ButtonCopyFull.Name = "ButtonCopyFull"
        Me.ButtonCopyFull.Size = New System.Drawing.Size(84, 44)
        Me.ButtonCopyFull.TabIndex = 11
        Me.ButtonCopyFull.TabStop = False
        Me.ButtonCopyFull.Text = "Copy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " whole image"
        Me.ToolTip1.SetToolTip(Me.ButtonCopyFull, "Capture the complete image, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "including any cut-off section," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a" & _
                "nd including all markup items.")
        Me.ButtonCopyFull.UseVisualStyleBackColor = False
        '
        'TextBoxResolution
        '
        Me.TextBoxResolution.Location = New System.Drawing.Point(80, 22)
        Me.TextBoxResolution.Name = "TextBoxResolution"
        Me.TextBoxResolution.Size = New System.Drawing.Size(41, 20)
        Me.TextBoxResolution.TabIndex = 12
        Me.TextBoxResolution.TabStop = False
        '
        'LabelResolution
        '
        Me.LabelResolution.AutoSize = True
        Me.LabelResolution.Location = New System.Drawing.Point(9, 25)
        Me.LabelResolution.Name = "LabelResolution"
        Me.LabelResolution.Size = New System.Drawing.Size(57, 13)
        Me.LabelResolution.TabIndex = 13
        Me.LabelResolution.Text = "Resolution"
        '
        'LabelResCurrent
        '
        Me.LabelResCurrent.AutoSize = True
        Me.LabelResCurrent.Location = New System.Drawing.Point(290, 48)
        Me.LabelResCurrent.Name = "LabelResCurrent"
        Me.LabelResCurrent.Size = New System.Drawing.Size(26, 13)
        Me.LabelResCurrent.TabIndex = 14
        Me.LabelResCurrent.Text = "Res"
        '
        'GroupBoxPaste
        '
        Me.GroupBoxPaste.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPaste.Controls.Add(Me.ButtonPaste)
        Me.GroupBoxPaste.Controls.Add(Me.TextBoxResolution)
        Me.GroupBoxPaste.Controls.Add(Me.LabelResolution)
        Me.GroupBoxPaste.Location = New System.Drawing.Point(11, 34)
        Me.GroupBoxPaste.Name = "GroupBoxPaste"
        Me.GroupBoxPaste.Size = New System.Drawing.Size(133, 88)
        Me.GroupBoxPaste.TabIndex = 19
        Me.GroupBoxPaste.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LabelPaste)
        Me.Panel1.Controls.Add(Me.GroupBoxPaste)
        Me.Panel1.Location = New System.Drawing.Point(293, 92)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(155, 140)
        Me.Panel1.TabIndex = 20
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Panel2.Controls.Add(Me.LabelCopy)
        Me.Panel2.Controls.Add(Me.GroupBoxCopy)
        Me.Panel2.Controls.Add(Me.ButtonCopyVisible)
        Me.Panel2.Controls.Add(Me.ButtonCopyFull)
        Me.Panel2.Location = New System.Drawing.Point(12, 15)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(260, 217)
        Me.Panel2.TabIndex = 21
        '
        'LabelCopy
        '
        Me.LabelCopy.AutoSize = True
        Me.LabelCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCopy.Location = New System.Drawing.Point(10, 11)
        Me.LabelCopy.MinimumSize = New System.Drawing.Size(0, 16)
        Me.LabelCopy.Name = "LabelCopy"
        Me.LabelCopy.Size = New System.Drawing.Size(43, 18)
        Me.LabelCopy.TabIndex = 12
        Me.LabelCopy.Text = "Copy"
        '
        'LabelPaste
        '
        Me.LabelPaste.AutoSize = True
        Me.LabelPaste.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPaste.Location = New System.Drawing.Point(10, 7)
        Me.LabelPaste.MinimumSize = New System.Drawing.Size(0, 16)
        Me.LabelPaste.Name = "LabelPaste"
        Me.LabelPaste.Size = New System.Drawing.Size(46, 18)
        Me.LabelPaste.TabIndex = 20
        Me.LabelPaste.Text = "Paste"
        '
        'FormCopyPaste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(557, 246)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LabelResCurrent)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCopyPaste"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Crop, Copy, Paste"
        Me.GroupBoxCopy.ResumeLayout(False)
        Me.GroupBoxCopy.PerformLayout()
        Me.GroupBoxPaste.ResumeLayout(False)
        Me.GroupBoxPaste.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPaste As System.Windows.Forms.Button
    Friend WithEvents ButtonCopy As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents RadioButtonCropRectangle As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCropFreehand As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCropPolygon As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonCopyVisible As System.Windows.Forms.Button
    Friend WithEvents GroupBoxCopy As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonCopyFull As System.Windows.Forms.Button
    Friend WithEvents TextBoxResolution As System.Windows.Forms.TextBox
    Friend WithEvents LabelResolution As System.Windows.Forms.Label
    Friend WithEvents LabelResCurrent As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPaste As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonCropSpecs As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelCopy As System.Windows.Forms.Label
    Friend WithEvents LabelPaste As System.Windows.Forms.Label
End Class
