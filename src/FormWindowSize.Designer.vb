<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWindowSize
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
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.TextBoxWidth = New System.Windows.Forms.TextBox()
        Me.TextBoxHeight = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelResize = New System.Windows.Forms.Label()
        Me.RadioButtonInches = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCm = New System.Windows.Forms.RadioButton()
        Me.TextBoxResolution = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(193, 134)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(80, 24)
        Me.ButtonOK.TabIndex = 6
        Me.ButtonOK.TabStop = False
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'TextBoxWidth
        '
        Me.TextBoxWidth.Location = New System.Drawing.Point(17, 51)
        Me.TextBoxWidth.Name = "TextBoxWidth"
        Me.TextBoxWidth.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxWidth.TabIndex = 0
        Me.TextBoxWidth.TabStop = False
        '
        'TextBoxHeight
        '
        Me.TextBoxHeight.Location = New System.Drawing.Point(101, 51)
        Me.TextBoxHeight.Name = "TextBoxHeight"
        Me.TextBoxHeight.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxHeight.TabIndex = 1
        Me.TextBoxHeight.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Width:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(98, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Height:"
        '
        'LabelResize
        '
        Me.LabelResize.AutoSize = True
        Me.LabelResize.Location = New System.Drawing.Point(14, 9)
        Me.LabelResize.Name = "LabelResize"
        Me.LabelResize.Size = New System.Drawing.Size(167, 13)
        Me.LabelResize.TabIndex = 7
        Me.LabelResize.Text = "Enter new Window size in Inches."
        '
        'RadioButtonInches
        '
        Me.RadioButtonInches.AutoSize = True
        Me.RadioButtonInches.Checked = True
        Me.RadioButtonInches.Location = New System.Drawing.Point(193, 40)
        Me.RadioButtonInches.Name = "RadioButtonInches"
        Me.RadioButtonInches.Size = New System.Drawing.Size(57, 17)
        Me.RadioButtonInches.TabIndex = 8
        Me.RadioButtonInches.TabStop = True
        Me.RadioButtonInches.Text = "Inches"
        Me.RadioButtonInches.UseVisualStyleBackColor = True
        '
        'RadioButtonCm
        '
        Me.RadioButtonCm.AutoSize = True
        Me.RadioButtonCm.Location = New System.Drawing.Point(193, 58)
        Me.RadioButtonCm.Name = "RadioButtonCm"
        Me.RadioButtonCm.Size = New System.Drawing.Size(80, 17)
        Me.RadioButtonCm.TabIndex = 9
        Me.RadioButtonCm.Text = "Centimeters"
        Me.RadioButtonCm.UseVisualStyleBackColor = True
        '
        'TextBoxResolution
        '
        Me.TextBoxResolution.Location = New System.Drawing.Point(17, 94)
        Me.TextBoxResolution.Name = "TextBoxResolution"
        Me.TextBoxResolution.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxResolution.TabIndex = 10
        Me.TextBoxResolution.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Resolution:"
        '
        'FormWindowSize
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(279, 170)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxResolution)
        Me.Controls.Add(Me.RadioButtonCm)
        Me.Controls.Add(Me.RadioButtonInches)
        Me.Controls.Add(Me.LabelResize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxHeight)
        Me.Controls.Add(Me.TextBoxWidth)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWindowSize"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Crop specification"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents TextBoxWidth As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelResize As System.Windows.Forms.Label
    Friend WithEvents RadioButtonInches As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCm As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxResolution As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
