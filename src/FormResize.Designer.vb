<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormResize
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormResize))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonMove = New System.Windows.Forms.Button()
        Me.ButtonText = New System.Windows.Forms.Button()
        Me.ButtonWhite = New System.Windows.Forms.Button()
        Me.ButtonRotate_Dash = New System.Windows.Forms.Button()
        Me.ButtonFill = New System.Windows.Forms.Button()
        Me.ButtonThickness = New System.Windows.Forms.Button()
        Me.ButtonColor = New System.Windows.Forms.Button()
        Me.ButtonOpacity = New System.Windows.Forms.Button()
        Me.ButtonArrows = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button0 = New System.Windows.Forms.Button()
        Me.ButtonUtility = New System.Windows.Forms.Button()
        Me.ButtonThicknessMinus = New System.Windows.Forms.Button()
        Me.ButtonThicknessPlus = New System.Windows.Forms.Button()
        Me.ButtonAdjustments = New System.Windows.Forms.Button()
        Me.ButtonFlip = New System.Windows.Forms.Button()
        Me.ButtonOpacityMinus = New System.Windows.Forms.Button()
        Me.ButtonOpacityPlus = New System.Windows.Forms.Button()
        Me.ButtonRotatePlus = New System.Windows.Forms.Button()
        Me.ButtonBendPlus = New System.Windows.Forms.Button()
        Me.ButtonBendMinus = New System.Windows.Forms.Button()
        Me.ButtonBend = New System.Windows.Forms.Button()
        Me.LabelOpacity = New System.Windows.Forms.Label()
        Me.LabelThickness = New System.Windows.Forms.Label()
        Me.LabelBend = New System.Windows.Forms.Label()
        Me.ButtonBringtofront = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(45, 94)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(32, 32)
        Me.Button6.TabIndex = 32
        Me.Button6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button6, "Press CTRL for small steps")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(45, 28)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(32, 32)
        Me.Button12.TabIndex = 29
        Me.Button12.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button12, "Press CTRL for small steps")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(78, 61)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 32)
        Me.Button3.TabIndex = 31
        Me.Button3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button3, "Press CTRL for small steps")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(12, 61)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(32, 32)
        Me.Button9.TabIndex = 30
        Me.Button9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button9, "Press CTRL for small steps")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelete.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonDelete.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonDelete.Location = New System.Drawing.Point(89, 446)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(80, 26)
        Me.ButtonDelete.TabIndex = 17
        Me.ButtonDelete.TabStop = False
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = False
        '
        'ButtonMove
        '
        Me.ButtonMove.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMove.Location = New System.Drawing.Point(147, 95)
        Me.ButtonMove.Name = "ButtonMove"
        Me.ButtonMove.Size = New System.Drawing.Size(165, 30)
        Me.ButtonMove.TabIndex = 42
        Me.ButtonMove.TabStop = False
        Me.ButtonMove.Text = "Move-by-click"
        Me.ButtonMove.UseVisualStyleBackColor = False
        Me.ButtonMove.Visible = False
        '
        'ButtonText
        '
        Me.ButtonText.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonText.Location = New System.Drawing.Point(4, 338)
        Me.ButtonText.Name = "ButtonText"
        Me.ButtonText.Size = New System.Drawing.Size(165, 26)
        Me.ButtonText.TabIndex = 10
        Me.ButtonText.TabStop = False
        Me.ButtonText.Text = "Text edit"
        Me.ButtonText.UseVisualStyleBackColor = False
        '
        'ButtonWhite
        '
        Me.ButtonWhite.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonWhite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonWhite.Location = New System.Drawing.Point(4, 261)
        Me.ButtonWhite.Name = "ButtonWhite"
        Me.ButtonWhite.Size = New System.Drawing.Size(165, 26)
        Me.ButtonWhite.TabIndex = 16
        Me.ButtonWhite.TabStop = False
        Me.ButtonWhite.Text = "Transparent White (Toggle)"
        Me.ButtonWhite.UseVisualStyleBackColor = False
        '
        'ButtonRotate_Dash
        '
        Me.ButtonRotate_Dash.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonRotate_Dash.Location = New System.Drawing.Point(4, 365)
        Me.ButtonRotate_Dash.Name = "ButtonRotate_Dash"
        Me.ButtonRotate_Dash.Size = New System.Drawing.Size(134, 26)
        Me.ButtonRotate_Dash.TabIndex = 15
        Me.ButtonRotate_Dash.TabStop = False
        Me.ButtonRotate_Dash.Text = "Rotate"
        Me.ButtonRotate_Dash.UseVisualStyleBackColor = False
        '
        'ButtonFill
        '
        Me.ButtonFill.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonFill.Location = New System.Drawing.Point(4, 392)
        Me.ButtonFill.Name = "ButtonFill"
        Me.ButtonFill.Size = New System.Drawing.Size(165, 26)
        Me.ButtonFill.TabIndex = 14
        Me.ButtonFill.TabStop = False
        Me.ButtonFill.Text = "Fill options"
        Me.ButtonFill.UseVisualStyleBackColor = False
        '
        'ButtonThickness
        '
        Me.ButtonThickness.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonThickness.Image = CType(resources.GetObject("ButtonThickness.Image"), System.Drawing.Image)
        Me.ButtonThickness.Location = New System.Drawing.Point(139, 225)
        Me.ButtonThickness.Name = "ButtonThickness"
        Me.ButtonThickness.Size = New System.Drawing.Size(30, 28)
        Me.ButtonThickness.TabIndex = 13
        Me.ButtonThickness.TabStop = False
        Me.ButtonThickness.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonThickness.UseVisualStyleBackColor = False
        '
        'ButtonColor
        '
        Me.ButtonColor.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonColor.Location = New System.Drawing.Point(4, 169)
        Me.ButtonColor.Name = "ButtonColor"
        Me.ButtonColor.Size = New System.Drawing.Size(165, 26)
        Me.ButtonColor.TabIndex = 12
        Me.ButtonColor.TabStop = False
        Me.ButtonColor.Text = "Color"
        Me.ButtonColor.UseVisualStyleBackColor = False
        '
        'ButtonOpacity
        '
        Me.ButtonOpacity.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOpacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOpacity.Image = CType(resources.GetObject("ButtonOpacity.Image"), System.Drawing.Image)
        Me.ButtonOpacity.Location = New System.Drawing.Point(139, 200)
        Me.ButtonOpacity.Name = "ButtonOpacity"
        Me.ButtonOpacity.Size = New System.Drawing.Size(30, 28)
        Me.ButtonOpacity.TabIndex = 11
        Me.ButtonOpacity.TabStop = False
        Me.ButtonOpacity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonOpacity.UseVisualStyleBackColor = False
        '
        'ButtonArrows
        '
        Me.ButtonArrows.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonArrows.Location = New System.Drawing.Point(4, 419)
        Me.ButtonArrows.Name = "ButtonArrows"
        Me.ButtonArrows.Size = New System.Drawing.Size(165, 26)
        Me.ButtonArrows.TabIndex = 19
        Me.ButtonArrows.TabStop = False
        Me.ButtonArrows.Text = "Add arrow head(s)"
        Me.ButtonArrows.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Button0)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 1)
        Me.GroupBox1.MaximumSize = New System.Drawing.Size(125, 134)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(125, 134)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Resize"
        '
        'Button0
        '
        Me.Button0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button0.Image = CType(resources.GetObject("Button0.Image"), System.Drawing.Image)
        Me.Button0.Location = New System.Drawing.Point(45, 61)
        Me.Button0.Name = "Button0"
        Me.Button0.Size = New System.Drawing.Size(32, 32)
        Me.Button0.TabIndex = 33
        Me.Button0.TabStop = False
        Me.Button0.UseVisualStyleBackColor = True
        '
        'ButtonUtility
        '
        Me.ButtonUtility.Location = New System.Drawing.Point(147, 476)
        Me.ButtonUtility.Name = "ButtonUtility"
        Me.ButtonUtility.Size = New System.Drawing.Size(43, 23)
        Me.ButtonUtility.TabIndex = 14
        Me.ButtonUtility.TabStop = False
        Me.ButtonUtility.Text = "Utility"
        Me.ButtonUtility.UseVisualStyleBackColor = True
        '
        'ButtonThicknessMinus
        '
        Me.ButtonThicknessMinus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonThicknessMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonThicknessMinus.Image = CType(resources.GetObject("ButtonThicknessMinus.Image"), System.Drawing.Image)
        Me.ButtonThicknessMinus.Location = New System.Drawing.Point(103, 225)
        Me.ButtonThicknessMinus.Name = "ButtonThicknessMinus"
        Me.ButtonThicknessMinus.Size = New System.Drawing.Size(30, 28)
        Me.ButtonThicknessMinus.TabIndex = 22
        Me.ButtonThicknessMinus.TabStop = False
        Me.ButtonThicknessMinus.UseVisualStyleBackColor = False
        '
        'ButtonThicknessPlus
        '
        Me.ButtonThicknessPlus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonThicknessPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonThicknessPlus.Image = CType(resources.GetObject("ButtonThicknessPlus.Image"), System.Drawing.Image)
        Me.ButtonThicknessPlus.Location = New System.Drawing.Point(69, 225)
        Me.ButtonThicknessPlus.Name = "ButtonThicknessPlus"
        Me.ButtonThicknessPlus.Size = New System.Drawing.Size(30, 28)
        Me.ButtonThicknessPlus.TabIndex = 23
        Me.ButtonThicknessPlus.TabStop = False
        Me.ButtonThicknessPlus.UseVisualStyleBackColor = False
        '
        'ButtonAdjustments
        '
        Me.ButtonAdjustments.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonAdjustments.Location = New System.Drawing.Point(4, 308)
        Me.ButtonAdjustments.Name = "ButtonAdjustments"
        Me.ButtonAdjustments.Size = New System.Drawing.Size(165, 26)
        Me.ButtonAdjustments.TabIndex = 38
        Me.ButtonAdjustments.TabStop = False
        Me.ButtonAdjustments.Text = "Adjust points"
        Me.ButtonAdjustments.UseVisualStyleBackColor = False
        '
        'ButtonFlip
        '
        Me.ButtonFlip.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonFlip.Location = New System.Drawing.Point(4, 280)
        Me.ButtonFlip.Name = "ButtonFlip"
        Me.ButtonFlip.Size = New System.Drawing.Size(165, 26)
        Me.ButtonFlip.TabIndex = 39
        Me.ButtonFlip.TabStop = False
        Me.ButtonFlip.Text = "Flip"
        Me.ButtonFlip.UseVisualStyleBackColor = False
        '
        'ButtonOpacityMinus
        '
        Me.ButtonOpacityMinus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOpacityMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOpacityMinus.Image = CType(resources.GetObject("ButtonOpacityMinus.Image"), System.Drawing.Image)
        Me.ButtonOpacityMinus.Location = New System.Drawing.Point(103, 200)
        Me.ButtonOpacityMinus.Name = "ButtonOpacityMinus"
        Me.ButtonOpacityMinus.Size = New System.Drawing.Size(30, 28)
        Me.ButtonOpacityMinus.TabIndex = 40
        Me.ButtonOpacityMinus.TabStop = False
        Me.ButtonOpacityMinus.UseVisualStyleBackColor = False
        '
        'ButtonOpacityPlus
        '
        Me.ButtonOpacityPlus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOpacityPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOpacityPlus.Image = CType(resources.GetObject("ButtonOpacityPlus.Image"), System.Drawing.Image)
        Me.ButtonOpacityPlus.Location = New System.Drawing.Point(69, 200)
        Me.ButtonOpacityPlus.Name = "ButtonOpacityPlus"
        Me.ButtonOpacityPlus.Size = New System.Drawing.Size(30, 28)
        Me.ButtonOpacityPlus.TabIndex = 41
        Me.ButtonOpacityPlus.TabStop = False
        Me.ButtonOpacityPlus.UseVisualStyleBackColor = False
        '
        'ButtonRotatePlus
        '
        Me.ButtonRotatePlus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonRotatePlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRotatePlus.Image = CType(resources.GetObject("ButtonRotatePlus.Image"), System.Drawing.Image)
        Me.ButtonRotatePlus.Location = New System.Drawing.Point(139, 365)
        Me.ButtonRotatePlus.Name = "ButtonRotatePlus"
        Me.ButtonRotatePlus.Size = New System.Drawing.Size(30, 26)
        Me.ButtonRotatePlus.TabIndex = 43
        Me.ButtonRotatePlus.TabStop = False
        Me.ButtonRotatePlus.UseVisualStyleBackColor = False
        '
        'ButtonBendPlus
        '
        Me.ButtonBendPlus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBendPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBendPlus.Image = CType(resources.GetObject("ButtonBendPlus.Image"), System.Drawing.Image)
        Me.ButtonBendPlus.Location = New System.Drawing.Point(69, 242)
        Me.ButtonBendPlus.Name = "ButtonBendPlus"
        Me.ButtonBendPlus.Size = New System.Drawing.Size(30, 28)
        Me.ButtonBendPlus.TabIndex = 46
        Me.ButtonBendPlus.TabStop = False
        Me.ButtonBendPlus.UseVisualStyleBackColor = False
        '
        'ButtonBendMinus
        '
        Me.ButtonBendMinus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBendMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBendMinus.Image = CType(resources.GetObject("ButtonBendMinus.Image"), System.Drawing.Image)
        Me.ButtonBendMinus.Location = New System.Drawing.Point(103, 242)
        Me.ButtonBendMinus.Name = "ButtonBendMinus"
        Me.ButtonBendMinus.Size = New System.Drawing.Size(30, 28)
        Me.ButtonBendMinus.TabIndex = 45
        Me.ButtonBendMinus.TabStop = False
        Me.ButtonBendMinus.UseVisualStyleBackColor = False
        '
        'ButtonBend
        '
        Me.ButtonBend.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBend.Image = CType(resources.GetObject("ButtonBend.Image"), System.Drawing.Image)
        Me.ButtonBend.Location = New System.Drawing.Point(139, 242)
        Me.ButtonBend.Name = "ButtonBend"
        Me.ButtonBend.Size = New System.Drawing.Size(30, 28)
        Me.ButtonBend.TabIndex = 44
        Me.ButtonBend.TabStop = False
        Me.ButtonBend.UseVisualStyleBackColor = False
        '
        'LabelOpacity
        '
        Me.LabelOpacity.AutoSize = True
        Me.LabelOpacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOpacity.Location = New System.Drawing.Point(9, 202)
        Me.LabelOpacity.Name = "LabelOpacity"
        Me.LabelOpacity.Size = New System.Drawing.Size(47, 15)
        Me.LabelOpacity.TabIndex = 50
        Me.LabelOpacity.Text = "Opacity"
        '
        'LabelThickness
        '
        Me.LabelThickness.AutoSize = True
        Me.LabelThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelThickness.Location = New System.Drawing.Point(9, 225)
        Me.LabelThickness.Name = "LabelThickness"
        Me.LabelThickness.Size = New System.Drawing.Size(62, 15)
        Me.LabelThickness.TabIndex = 51
        Me.LabelThickness.Text = "Thickness"
        '
        'LabelBend
        '
        Me.LabelBend.AutoSize = True
        Me.LabelBend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBend.Location = New System.Drawing.Point(9, 244)
        Me.LabelBend.Name = "LabelBend"
        Me.LabelBend.Size = New System.Drawing.Size(36, 15)
        Me.LabelBend.TabIndex = 52
        Me.LabelBend.Text = "Bend"
        '
        'ButtonBringtofront
        '
        Me.ButtonBringtofront.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonBringtofront.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBringtofront.ForeColor = System.Drawing.Color.Black
        Me.ButtonBringtofront.Location = New System.Drawing.Point(4, 446)
        Me.ButtonBringtofront.Name = "ButtonBringtofront"
        Me.ButtonBringtofront.Size = New System.Drawing.Size(80, 26)
        Me.ButtonBringtofront.TabIndex = 53
        Me.ButtonBringtofront.TabStop = False
        Me.ButtonBringtofront.Text = "To front"
        Me.ButtonBringtofront.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(4, 481)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "           "
        '
        'FormResize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(173, 496)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonBringtofront)
        Me.Controls.Add(Me.LabelBend)
        Me.Controls.Add(Me.LabelThickness)
        Me.Controls.Add(Me.LabelOpacity)
        Me.Controls.Add(Me.ButtonBendPlus)
        Me.Controls.Add(Me.ButtonMove)
        Me.Controls.Add(Me.ButtonBendMinus)
        Me.Controls.Add(Me.ButtonBend)
        Me.Controls.Add(Me.ButtonRotatePlus)
        Me.Controls.Add(Me.ButtonOpacityPlus)
        Me.Controls.Add(Me.ButtonOpacityMinus)
        Me.Controls.Add(Me.ButtonFlip)
        Me.Controls.Add(Me.ButtonAdjustments)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonThicknessPlus)
        Me.Controls.Add(Me.ButtonThicknessMinus)
        Me.Controls.Add(Me.ButtonArrows)
        Me.Controls.Add(Me.ButtonUtility)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonWhite)
        Me.Controls.Add(Me.ButtonRotate_Dash)
        Me.Controls.Add(Me.ButtonFill)
        Me.Controls.Add(Me.ButtonThickness)
        Me.Controls.Add(Me.ButtonColor)
        Me.Controls.Add(Me.ButtonOpacity)
        Me.Controls.Add(Me.ButtonText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "FormResize"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Make Changes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonText As System.Windows.Forms.Button
    Friend WithEvents ButtonOpacity As System.Windows.Forms.Button
    Friend WithEvents ButtonColor As System.Windows.Forms.Button
    Friend WithEvents ButtonThickness As System.Windows.Forms.Button
    Friend WithEvents ButtonFill As System.Windows.Forms.Button
    Friend WithEvents ButtonRotate_Dash As System.Windows.Forms.Button
    Friend WithEvents ButtonWhite As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonUtility As System.Windows.Forms.Button
    Friend WithEvents ButtonArrows As System.Windows.Forms.Button
    Friend WithEvents ButtonThicknessMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonThicknessPlus As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonAdjustments As System.Windows.Forms.Button
    Friend WithEvents ButtonFlip As System.Windows.Forms.Button
    Friend WithEvents ButtonOpacityMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonOpacityPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonMove As System.Windows.Forms.Button
    Friend WithEvents Button0 As System.Windows.Forms.Button
    Friend WithEvents ButtonRotatePlus As System.Windows.Forms.Button
    Friend WithEvents ButtonBendPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonBendMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonBend As System.Windows.Forms.Button
    Friend WithEvents LabelOpacity As System.Windows.Forms.Label
    Friend WithEvents LabelThickness As System.Windows.Forms.Label
    Friend WithEvents LabelBend As System.Windows.Forms.Label
    Friend WithEvents ButtonBringtofront As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
