<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMarkup
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelOptions = New System.Windows.Forms.Panel()
        Me.RadioButtonOptions1 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOptions2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOptions3 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOptions4 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOptions5 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOptions6 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOptions7 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOptions8 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOptions9 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOptions10 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOptions12 = New System.Windows.Forms.RadioButton()
        Me.LabelOptionsColor = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelOptions
        '
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions1)
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions2)
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions3)
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions4)
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions5)
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions6)
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions7)
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions8)
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions9)
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions10)
        Me.PanelOptions.Controls.Add(Me.RadioButtonOptions12)
        Me.PanelOptions.Controls.Add(Me.LabelOptionsColor)
        Me.PanelOptions.Controls.Add(Me.Label1)
        Me.PanelOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOptions.Location = New System.Drawing.Point(0, 0)
        Me.PanelOptions.Name = "PanelOptions"
        Me.PanelOptions.Size = New System.Drawing.Size(150, 430)
        Me.PanelOptions.TabIndex = 0
        '
        'RadioButtonOptions1
        '
        Me.RadioButtonOptions1.Location = New System.Drawing.Point(8, 6)
        Me.RadioButtonOptions1.Name = "RadioButtonOptions1"
        Me.RadioButtonOptions1.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions1.TabIndex = 1
        Me.RadioButtonOptions1.Text = "Redact"
        Me.RadioButtonOptions1.UseVisualStyleBackColor = True
        '
        'RadioButtonOptions2
        '
        Me.RadioButtonOptions2.Location = New System.Drawing.Point(8, 30)
        Me.RadioButtonOptions2.Name = "RadioButtonOptions2"
        Me.RadioButtonOptions2.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions2.TabIndex = 2
        Me.RadioButtonOptions2.Text = "Highlight"
        Me.RadioButtonOptions2.UseVisualStyleBackColor = True
        '
        'RadioButtonOptions3
        '
        Me.RadioButtonOptions3.Location = New System.Drawing.Point(8, 54)
        Me.RadioButtonOptions3.Name = "RadioButtonOptions3"
        Me.RadioButtonOptions3.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions3.TabIndex = 3
        Me.RadioButtonOptions3.Text = "Outline"
        Me.RadioButtonOptions3.UseVisualStyleBackColor = True
        '
        'RadioButtonOptions4
        '
        Me.RadioButtonOptions4.Location = New System.Drawing.Point(8, 78)
        Me.RadioButtonOptions4.Name = "RadioButtonOptions4"
        Me.RadioButtonOptions4.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions4.TabIndex = 4
        Me.RadioButtonOptions4.Text = "Line"
        Me.RadioButtonOptions4.UseVisualStyleBackColor = True
        '
        'RadioButtonOptions5
        '
        Me.RadioButtonOptions5.Location = New System.Drawing.Point(8, 102)
        Me.RadioButtonOptions5.Name = "RadioButtonOptions5"
        Me.RadioButtonOptions5.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions5.TabIndex = 5
        Me.RadioButtonOptions5.Text = "Path"
        Me.RadioButtonOptions5.UseVisualStyleBackColor = True
        '
        'RadioButtonOptions6
        '
        Me.RadioButtonOptions6.Location = New System.Drawing.Point(8, 126)
        Me.RadioButtonOptions6.Name = "RadioButtonOptions6"
        Me.RadioButtonOptions6.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions6.TabIndex = 6
        Me.RadioButtonOptions6.Text = "Text"
        Me.RadioButtonOptions6.UseVisualStyleBackColor = True
        '
        'RadioButtonOptions7
        '
        Me.RadioButtonOptions7.Location = New System.Drawing.Point(8, 150)
        Me.RadioButtonOptions7.Name = "RadioButtonOptions7"
        Me.RadioButtonOptions7.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions7.TabIndex = 7
        Me.RadioButtonOptions7.Text = "Freehand"
        Me.RadioButtonOptions7.UseVisualStyleBackColor = True
        '
        'RadioButtonOptions8
        '
        Me.RadioButtonOptions8.Location = New System.Drawing.Point(8, 174)
        Me.RadioButtonOptions8.Name = "RadioButtonOptions8"
        Me.RadioButtonOptions8.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions8.TabIndex = 8
        Me.RadioButtonOptions8.Text = "Image"
        Me.RadioButtonOptions8.UseVisualStyleBackColor = True
        '
        'RadioButtonOptions9
        '
        Me.RadioButtonOptions9.Location = New System.Drawing.Point(8, 198)
        Me.RadioButtonOptions9.Name = "RadioButtonOptions9"
        Me.RadioButtonOptions9.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions9.TabIndex = 9
        Me.RadioButtonOptions9.Text = "Barcode / stamp"
        Me.RadioButtonOptions9.UseVisualStyleBackColor = True
        '
        'RadioButtonOptions10
        '
        Me.RadioButtonOptions10.Location = New System.Drawing.Point(8, 222)
        Me.RadioButtonOptions10.Name = "RadioButtonOptions10"
        Me.RadioButtonOptions10.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions10.TabIndex = 10
        Me.RadioButtonOptions10.Text = "Curved text"
        Me.RadioButtonOptions10.UseVisualStyleBackColor = True
        '
        'RadioButtonOptions12
        '
        Me.RadioButtonOptions12.Location = New System.Drawing.Point(8, 246)
        Me.RadioButtonOptions12.Name = "RadioButtonOptions12"
        Me.RadioButtonOptions12.Size = New System.Drawing.Size(134, 22)
        Me.RadioButtonOptions12.TabIndex = 11
        Me.RadioButtonOptions12.Text = "Select / none"
        Me.RadioButtonOptions12.UseVisualStyleBackColor = True
        Me.RadioButtonOptions12.Checked = True
        '
        'LabelOptionsColor
        '
        Me.LabelOptionsColor.BackColor = System.Drawing.Color.Black
        Me.LabelOptionsColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelOptionsColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelOptionsColor.ForeColor = System.Drawing.Color.White
        Me.LabelOptionsColor.Location = New System.Drawing.Point(8, 274)
        Me.LabelOptionsColor.Name = "LabelOptionsColor"
        Me.LabelOptionsColor.Size = New System.Drawing.Size(134, 24)
        Me.LabelOptionsColor.TabIndex = 20
        Me.LabelOptionsColor.Text = "Color"
        Me.LabelOptionsColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 304)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 60)
        Me.Label1.TabIndex = 21
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FormMarkup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(150, 430)
        Me.Controls.Add(Me.PanelOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMarkup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Markup window"
        Me.TopMost = True
        Me.PanelOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelOptions As System.Windows.Forms.Panel
    Friend WithEvents RadioButtonOptions1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOptions2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOptions3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOptions4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOptions5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOptions6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOptions7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOptions8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOptions9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOptions10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOptions12 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelOptionsColor As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
