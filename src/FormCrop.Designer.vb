<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCrop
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.RadioButtonClipboard = New System.Windows.Forms.RadioButton()
        Me.RadioButtonFile = New System.Windows.Forms.RadioButton()
        Me.CheckBoxCentered = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(283, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Do you wish to save the image to a file or to the clipboard?"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(232, 98)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 25)
        Me.Button1.TabIndex = 1
        Me.Button1.TabStop = False
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(146, 98)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(80, 25)
        Me.ButtonSave.TabIndex = 3
        Me.ButtonSave.TabStop = False
        Me.ButtonSave.Text = "OK"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'RadioButtonClipboard
        '
        Me.RadioButtonClipboard.AutoSize = True
        Me.RadioButtonClipboard.Checked = True
        Me.RadioButtonClipboard.Location = New System.Drawing.Point(13, 43)
        Me.RadioButtonClipboard.Name = "RadioButtonClipboard"
        Me.RadioButtonClipboard.Size = New System.Drawing.Size(108, 17)
        Me.RadioButtonClipboard.TabIndex = 0
        Me.RadioButtonClipboard.TabStop = True
        Me.RadioButtonClipboard.Text = "Save to clipboard"
        Me.RadioButtonClipboard.UseVisualStyleBackColor = True
        '
        'RadioButtonFile
        '
        Me.RadioButtonFile.AutoSize = True
        Me.RadioButtonFile.Location = New System.Drawing.Point(13, 66)
        Me.RadioButtonFile.Name = "RadioButtonFile"
        Me.RadioButtonFile.Size = New System.Drawing.Size(87, 17)
        Me.RadioButtonFile.TabIndex = 1
        Me.RadioButtonFile.Text = "Save to file..."
        Me.RadioButtonFile.UseVisualStyleBackColor = True
        '
        'CheckBoxCentered
        '
        Me.CheckBoxCentered.AutoSize = True
        Me.CheckBoxCentered.Location = New System.Drawing.Point(131, 67)
        Me.CheckBoxCentered.Name = "CheckBoxCentered"
        Me.CheckBoxCentered.Size = New System.Drawing.Size(142, 17)
        Me.CheckBoxCentered.TabIndex = 4
        Me.CheckBoxCentered.TabStop = False
        Me.CheckBoxCentered.Text = "Centered on blank sheet"
        Me.CheckBoxCentered.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Arrows60
        Me.PictureBox1.Location = New System.Drawing.Point(345, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(97, 98)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(342, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Adjustments"
        '
        'FormCrop
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 132)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CheckBoxCentered)
        Me.Controls.Add(Me.RadioButtonFile)
        Me.Controls.Add(Me.RadioButtonClipboard)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCrop"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Copy"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents RadioButtonClipboard As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonFile As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxCentered As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
