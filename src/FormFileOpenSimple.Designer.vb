<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFileOpenSimple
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFileOpenSimple))
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Recentfiles2 = New System.Windows.Forms.Label()
        Me.Recentfiles3 = New System.Windows.Forms.Label()
        Me.Recentfiles4 = New System.Windows.Forms.Label()
        Me.Recentfiles1 = New System.Windows.Forms.Label()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LinkLabelOpenBlank = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOpen
        '
        Me.ButtonOpen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonOpen.Image = CType(resources.GetObject("ButtonOpen.Image"), System.Drawing.Image)
        Me.ButtonOpen.Location = New System.Drawing.Point(10, 14)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(52, 52)
        Me.ButtonOpen.TabIndex = 0
        Me.ButtonOpen.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonOpen, "Select and open a file")
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Recentfiles2)
        Me.GroupBox1.Controls.Add(Me.Recentfiles3)
        Me.GroupBox1.Controls.Add(Me.Recentfiles4)
        Me.GroupBox1.Controls.Add(Me.Recentfiles1)
        Me.GroupBox1.Location = New System.Drawing.Point(74, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 124)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Recent"
        '
        'Recentfiles2
        '
        Me.Recentfiles2.AutoSize = True
        Me.Recentfiles2.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Recentfiles2.Location = New System.Drawing.Point(15, 46)
        Me.Recentfiles2.MaximumSize = New System.Drawing.Size(250, 36)
        Me.Recentfiles2.MinimumSize = New System.Drawing.Size(219, 15)
        Me.Recentfiles2.Name = "Recentfiles2"
        Me.Recentfiles2.Size = New System.Drawing.Size(219, 15)
        Me.Recentfiles2.TabIndex = 10
        Me.Recentfiles2.Text = "          "
        '
        'Recentfiles3
        '
        Me.Recentfiles3.AutoSize = True
        Me.Recentfiles3.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Recentfiles3.Location = New System.Drawing.Point(15, 70)
        Me.Recentfiles3.MaximumSize = New System.Drawing.Size(250, 36)
        Me.Recentfiles3.MinimumSize = New System.Drawing.Size(219, 15)
        Me.Recentfiles3.Name = "Recentfiles3"
        Me.Recentfiles3.Size = New System.Drawing.Size(219, 15)
        Me.Recentfiles3.TabIndex = 11
        Me.Recentfiles3.Text = "       "
        '
        'Recentfiles4
        '
        Me.Recentfiles4.AutoSize = True
        Me.Recentfiles4.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Recentfiles4.Location = New System.Drawing.Point(15, 94)
        Me.Recentfiles4.MaximumSize = New System.Drawing.Size(250, 36)
        Me.Recentfiles4.MinimumSize = New System.Drawing.Size(218, 15)
        Me.Recentfiles4.Name = "Recentfiles4"
        Me.Recentfiles4.Size = New System.Drawing.Size(218, 15)
        Me.Recentfiles4.TabIndex = 12
        '
        'Recentfiles1
        '
        Me.Recentfiles1.AutoSize = True
        Me.Recentfiles1.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Recentfiles1.Location = New System.Drawing.Point(15, 23)
        Me.Recentfiles1.MaximumSize = New System.Drawing.Size(250, 36)
        Me.Recentfiles1.MinimumSize = New System.Drawing.Size(219, 15)
        Me.Recentfiles1.Name = "Recentfiles1"
        Me.Recentfiles1.Size = New System.Drawing.Size(219, 15)
        Me.Recentfiles1.TabIndex = 13
        Me.Recentfiles1.Text = "          "
        Me.Recentfiles1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(246, 169)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(60, 22)
        Me.ButtonClose.TabIndex = 22
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        Me.ButtonClose.Visible = False
        '
        'LinkLabelOpenBlank
        '
        Me.LinkLabelOpenBlank.AutoSize = True
        Me.LinkLabelOpenBlank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelOpenBlank.LinkColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.LinkLabelOpenBlank.Location = New System.Drawing.Point(71, 147)
        Me.LinkLabelOpenBlank.Name = "LinkLabelOpenBlank"
        Me.LinkLabelOpenBlank.Size = New System.Drawing.Size(107, 13)
        Me.LinkLabelOpenBlank.TabIndex = 37
        Me.LinkLabelOpenBlank.TabStop = True
        Me.LinkLabelOpenBlank.Text = "Open blank sheet"
        '
        'FormFileOpenSimple
        '
        Me.AcceptButton = Me.ButtonOpen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(327, 170)
        Me.Controls.Add(Me.LinkLabelOpenBlank)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonOpen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimizeBox = False
        Me.Name = "FormFileOpenSimple"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Files"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Recentfiles2 As System.Windows.Forms.Label
    Friend WithEvents Recentfiles3 As System.Windows.Forms.Label
    Friend WithEvents Recentfiles4 As System.Windows.Forms.Label
    Friend WithEvents Recentfiles1 As System.Windows.Forms.Label
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LinkLabelOpenBlank As System.Windows.Forms.LinkLabel
End Class
