<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBarcode
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonBarcode = New System.Windows.Forms.Button()
        Me.ButtonStamp = New System.Windows.Forms.Button()
        Me.ButtonWatermark = New System.Windows.Forms.Button()
        Me.CheckBoxWatermark = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(169, 20)
        Me.TextBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Text:"
        '
        'ButtonBarcode
        '
        Me.ButtonBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBarcode.Location = New System.Drawing.Point(176, 86)
        Me.ButtonBarcode.Name = "ButtonBarcode"
        Me.ButtonBarcode.Size = New System.Drawing.Size(78, 25)
        Me.ButtonBarcode.TabIndex = 2
        Me.ButtonBarcode.TabStop = False
        Me.ButtonBarcode.Text = "Barcode"
        Me.ButtonBarcode.UseVisualStyleBackColor = True
        '
        'ButtonStamp
        '
        Me.ButtonStamp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStamp.Location = New System.Drawing.Point(96, 86)
        Me.ButtonStamp.Name = "ButtonStamp"
        Me.ButtonStamp.Size = New System.Drawing.Size(74, 25)
        Me.ButtonStamp.TabIndex = 3
        Me.ButtonStamp.TabStop = False
        Me.ButtonStamp.Text = "Stamp"
        Me.ButtonStamp.UseVisualStyleBackColor = True
        '
        'ButtonWatermark
        '
        Me.ButtonWatermark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonWatermark.Location = New System.Drawing.Point(12, 86)
        Me.ButtonWatermark.Name = "ButtonWatermark"
        Me.ButtonWatermark.Size = New System.Drawing.Size(78, 25)
        Me.ButtonWatermark.TabIndex = 4
        Me.ButtonWatermark.TabStop = False
        Me.ButtonWatermark.Text = "Watermark"
        Me.ButtonWatermark.UseVisualStyleBackColor = True
        '
        'CheckBoxWatermark
        '
        Me.CheckBoxWatermark.AutoSize = True
        Me.CheckBoxWatermark.Location = New System.Drawing.Point(15, 63)
        Me.CheckBoxWatermark.Name = "CheckBoxWatermark"
        Me.CheckBoxWatermark.Size = New System.Drawing.Size(101, 17)
        Me.CheckBoxWatermark.TabIndex = 5
        Me.CheckBoxWatermark.Text = "Solid watermark"
        Me.CheckBoxWatermark.UseVisualStyleBackColor = True
        '
        'FormBarcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(266, 123)
        Me.Controls.Add(Me.CheckBoxWatermark)
        Me.Controls.Add(Me.ButtonWatermark)
        Me.Controls.Add(Me.ButtonStamp)
        Me.Controls.Add(Me.ButtonBarcode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormBarcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Barcode or Stamp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonBarcode As System.Windows.Forms.Button
    Friend WithEvents ButtonStamp As System.Windows.Forms.Button
    Friend WithEvents ButtonWatermark As System.Windows.Forms.Button
    Friend WithEvents CheckBoxWatermark As System.Windows.Forms.CheckBox
End Class
