<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMarkupOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMarkupOptions))
        Me.ButtonMarkupCrop = New System.Windows.Forms.Button()
        Me.ButtonMarkupBorder = New System.Windows.Forms.Button()
        Me.ButtonMarkupDeskew = New System.Windows.Forms.Button()
        Me.ButtonMarkupRotation = New System.Windows.Forms.Button()
        Me.ButtonMarkupResolution = New System.Windows.Forms.Button()
        Me.ButtonMarkupOther = New System.Windows.Forms.Button()
        Me.ButtonMarkupUtils = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonMarkupCrop
        '
        Me.ButtonMarkupCrop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMarkupCrop.Image = CType(resources.GetObject("ButtonMarkupCrop.Image"), System.Drawing.Image)
        Me.ButtonMarkupCrop.Location = New System.Drawing.Point(16, 151)
        Me.ButtonMarkupCrop.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonMarkupCrop.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupCrop.Name = "ButtonMarkupCrop"
        Me.ButtonMarkupCrop.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupCrop.TabIndex = 0
        Me.ButtonMarkupCrop.TabStop = False
        Me.ButtonMarkupCrop.UseVisualStyleBackColor = True
        '
        'ButtonMarkupBorder
        '
        Me.ButtonMarkupBorder.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMarkupBorder.Image = CType(resources.GetObject("ButtonMarkupBorder.Image"), System.Drawing.Image)
        Me.ButtonMarkupBorder.Location = New System.Drawing.Point(16, 83)
        Me.ButtonMarkupBorder.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonMarkupBorder.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupBorder.Name = "ButtonMarkupBorder"
        Me.ButtonMarkupBorder.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupBorder.TabIndex = 9
        Me.ButtonMarkupBorder.TabStop = False
        Me.ButtonMarkupBorder.UseVisualStyleBackColor = True
        '
        'ButtonMarkupDeskew
        '
        Me.ButtonMarkupDeskew.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMarkupDeskew.Image = CType(resources.GetObject("ButtonMarkupDeskew.Image"), System.Drawing.Image)
        Me.ButtonMarkupDeskew.Location = New System.Drawing.Point(84, 15)
        Me.ButtonMarkupDeskew.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonMarkupDeskew.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupDeskew.Name = "ButtonMarkupDeskew"
        Me.ButtonMarkupDeskew.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupDeskew.TabIndex = 8
        Me.ButtonMarkupDeskew.TabStop = False
        Me.ButtonMarkupDeskew.UseVisualStyleBackColor = True
        '
        'ButtonMarkupRotation
        '
        Me.ButtonMarkupRotation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMarkupRotation.Image = CType(resources.GetObject("ButtonMarkupRotation.Image"), System.Drawing.Image)
        Me.ButtonMarkupRotation.Location = New System.Drawing.Point(16, 15)
        Me.ButtonMarkupRotation.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonMarkupRotation.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupRotation.Name = "ButtonMarkupRotation"
        Me.ButtonMarkupRotation.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupRotation.TabIndex = 7
        Me.ButtonMarkupRotation.TabStop = False
        Me.ButtonMarkupRotation.UseVisualStyleBackColor = True
        '
        'ButtonMarkupResolution
        '
        Me.ButtonMarkupResolution.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMarkupResolution.Image = CType(resources.GetObject("ButtonMarkupResolution.Image"), System.Drawing.Image)
        Me.ButtonMarkupResolution.Location = New System.Drawing.Point(84, 83)
        Me.ButtonMarkupResolution.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonMarkupResolution.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupResolution.Name = "ButtonMarkupResolution"
        Me.ButtonMarkupResolution.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupResolution.TabIndex = 11
        Me.ButtonMarkupResolution.TabStop = False
        Me.ButtonMarkupResolution.UseVisualStyleBackColor = True
        '
        'ButtonMarkupOther
        '
        Me.ButtonMarkupOther.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMarkupOther.Image = CType(resources.GetObject("ButtonMarkupOther.Image"), System.Drawing.Image)
        Me.ButtonMarkupOther.Location = New System.Drawing.Point(84, 151)
        Me.ButtonMarkupOther.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonMarkupOther.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupOther.Name = "ButtonMarkupOther"
        Me.ButtonMarkupOther.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupOther.TabIndex = 15
        Me.ButtonMarkupOther.TabStop = False
        Me.ButtonMarkupOther.UseVisualStyleBackColor = True
        '
        'ButtonMarkupUtils
        '
        Me.ButtonMarkupUtils.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMarkupUtils.Image = CType(resources.GetObject("ButtonMarkupUtils.Image"), System.Drawing.Image)
        Me.ButtonMarkupUtils.Location = New System.Drawing.Point(13, 219)
        Me.ButtonMarkupUtils.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonMarkupUtils.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupUtils.Name = "ButtonMarkupUtils"
        Me.ButtonMarkupUtils.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMarkupUtils.TabIndex = 24
        Me.ButtonMarkupUtils.TabStop = False
        Me.ButtonMarkupUtils.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(13, 283)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "                "
        '
        'FormMarkupOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(158, 378)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonMarkupUtils)
        Me.Controls.Add(Me.ButtonMarkupOther)
        Me.Controls.Add(Me.ButtonMarkupResolution)
        Me.Controls.Add(Me.ButtonMarkupBorder)
        Me.Controls.Add(Me.ButtonMarkupDeskew)
        Me.Controls.Add(Me.ButtonMarkupRotation)
        Me.Controls.Add(Me.ButtonMarkupCrop)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMarkupOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Image process"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonMarkupCrop As System.Windows.Forms.Button
    Friend WithEvents ButtonMarkupBorder As System.Windows.Forms.Button
    Friend WithEvents ButtonMarkupDeskew As System.Windows.Forms.Button
    Friend WithEvents ButtonMarkupRotation As System.Windows.Forms.Button
    Friend WithEvents ButtonMarkupResolution As System.Windows.Forms.Button
    Friend WithEvents ButtonMarkupOther As System.Windows.Forms.Button
    Friend WithEvents ButtonMarkupUtils As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
