Partial Class FormMarkup

    ''' <summary>
    ''' The option panels of the processing operationtypes; each panel's Tag is its operationtype.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent2()
        Me.PanelRotation = New System.Windows.Forms.Panel()
        Me.ButtonRotateClockwise = New System.Windows.Forms.Button()
        Me.ButtonRotateCounterclockwise = New System.Windows.Forms.Button()
        Me.ButtonRotateUpsidedown = New System.Windows.Forms.Button()
        Me.LabelRotation = New System.Windows.Forms.Label()
        Me.PanelDeskew = New System.Windows.Forms.Panel()
        Me.ButtonDeskewAuto = New System.Windows.Forms.Button()
        Me.LabelDeskew = New System.Windows.Forms.Label()
        Me.PanelResolution = New System.Windows.Forms.Panel()
        Me.LabelResolutionH = New System.Windows.Forms.Label()
        Me.TextBoxResolutionH = New System.Windows.Forms.TextBox()
        Me.LabelResolutionV = New System.Windows.Forms.Label()
        Me.TextBoxResolutionV = New System.Windows.Forms.TextBox()
        Me.CheckBoxResample = New System.Windows.Forms.CheckBox()
        Me.ButtonResolution = New System.Windows.Forms.Button()
        Me.LabelResolution = New System.Windows.Forms.Label()
        Me.PanelOther = New System.Windows.Forms.Panel()
        Me.ButtonInvert = New System.Windows.Forms.Button()
        Me.ButtonMono = New System.Windows.Forms.Button()
        Me.ButtonColorPick = New System.Windows.Forms.Button()
        Me.ButtonFlood = New System.Windows.Forms.Button()
        Me.LabelFloodColor = New System.Windows.Forms.Label()
        Me.ButtonTransparency = New System.Windows.Forms.Button()
        Me.ButtonDarken = New System.Windows.Forms.Button()
        Me.ButtonColorize = New System.Windows.Forms.Button()
        Me.ButtonDespeckle = New System.Windows.Forms.Button()
        Me.ButtonRedeye = New System.Windows.Forms.Button()
        Me.LabelOther = New System.Windows.Forms.Label()
        Me.PanelUtils = New System.Windows.Forms.Panel()
        Me.ButtonRestorePage = New System.Windows.Forms.Button()
        Me.ButtonRestoreFile = New System.Windows.Forms.Button()
        Me.ButtonRetrieveInserts = New System.Windows.Forms.Button()
        Me.LabelUtils = New System.Windows.Forms.Label()
        Me.PanelRotation.SuspendLayout()
        Me.PanelDeskew.SuspendLayout()
        Me.PanelResolution.SuspendLayout()
        Me.PanelOther.SuspendLayout()
        Me.PanelUtils.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelRotation
        '
        Me.PanelRotation.Controls.Add(Me.ButtonRotateClockwise)
        Me.PanelRotation.Controls.Add(Me.ButtonRotateCounterclockwise)
        Me.PanelRotation.Controls.Add(Me.ButtonRotateUpsidedown)
        Me.PanelRotation.Controls.Add(Me.LabelRotation)
        Me.PanelRotation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRotation.Location = New System.Drawing.Point(0, 0)
        Me.PanelRotation.Name = "PanelRotation"
        Me.PanelRotation.Size = New System.Drawing.Size(150, 430)
        Me.PanelRotation.Tag = "rotation"
        Me.PanelRotation.Visible = False
        '
        'ButtonRotateClockwise
        '
        Me.ButtonRotateClockwise.Location = New System.Drawing.Point(8, 8)
        Me.ButtonRotateClockwise.Name = "ButtonRotateClockwise"
        Me.ButtonRotateClockwise.Size = New System.Drawing.Size(134, 30)
        Me.ButtonRotateClockwise.TabIndex = 1
        Me.ButtonRotateClockwise.Text = "Clockwise"
        Me.ButtonRotateClockwise.UseVisualStyleBackColor = True
        '
        'ButtonRotateCounterclockwise
        '
        Me.ButtonRotateCounterclockwise.Location = New System.Drawing.Point(8, 42)
        Me.ButtonRotateCounterclockwise.Name = "ButtonRotateCounterclockwise"
        Me.ButtonRotateCounterclockwise.Size = New System.Drawing.Size(134, 30)
        Me.ButtonRotateCounterclockwise.TabIndex = 2
        Me.ButtonRotateCounterclockwise.Text = "Counterclockwise"
        Me.ButtonRotateCounterclockwise.UseVisualStyleBackColor = True
        '
        'ButtonRotateUpsidedown
        '
        Me.ButtonRotateUpsidedown.Location = New System.Drawing.Point(8, 76)
        Me.ButtonRotateUpsidedown.Name = "ButtonRotateUpsidedown"
        Me.ButtonRotateUpsidedown.Size = New System.Drawing.Size(134, 30)
        Me.ButtonRotateUpsidedown.TabIndex = 3
        Me.ButtonRotateUpsidedown.Text = "Upside-down"
        Me.ButtonRotateUpsidedown.UseVisualStyleBackColor = True
        '
        'LabelRotation
        '
        Me.LabelRotation.Location = New System.Drawing.Point(4, 114)
        Me.LabelRotation.Name = "LabelRotation"
        Me.LabelRotation.Size = New System.Drawing.Size(142, 60)
        Me.LabelRotation.TabIndex = 4
        Me.LabelRotation.Text = "Rotate the page."
        '
        'PanelDeskew
        '
        Me.PanelDeskew.Controls.Add(Me.ButtonDeskewAuto)
        Me.PanelDeskew.Controls.Add(Me.LabelDeskew)
        Me.PanelDeskew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDeskew.Location = New System.Drawing.Point(0, 0)
        Me.PanelDeskew.Name = "PanelDeskew"
        Me.PanelDeskew.Size = New System.Drawing.Size(150, 430)
        Me.PanelDeskew.Tag = "deskew"
        Me.PanelDeskew.Visible = False
        '
        'ButtonDeskewAuto
        '
        Me.ButtonDeskewAuto.Location = New System.Drawing.Point(8, 8)
        Me.ButtonDeskewAuto.Name = "ButtonDeskewAuto"
        Me.ButtonDeskewAuto.Size = New System.Drawing.Size(134, 30)
        Me.ButtonDeskewAuto.TabIndex = 5
        Me.ButtonDeskewAuto.Text = "Automatic"
        Me.ButtonDeskewAuto.UseVisualStyleBackColor = True
        '
        'LabelDeskew
        '
        Me.LabelDeskew.Location = New System.Drawing.Point(4, 46)
        Me.LabelDeskew.Name = "LabelDeskew"
        Me.LabelDeskew.Size = New System.Drawing.Size(142, 90)
        Me.LabelDeskew.TabIndex = 6
        Me.LabelDeskew.Text = "Manual: draw a line along the skew on the image; the page turns by its angle."
        '
        'PanelResolution
        '
        Me.PanelResolution.Controls.Add(Me.LabelResolutionH)
        Me.PanelResolution.Controls.Add(Me.TextBoxResolutionH)
        Me.PanelResolution.Controls.Add(Me.LabelResolutionV)
        Me.PanelResolution.Controls.Add(Me.TextBoxResolutionV)
        Me.PanelResolution.Controls.Add(Me.CheckBoxResample)
        Me.PanelResolution.Controls.Add(Me.ButtonResolution)
        Me.PanelResolution.Controls.Add(Me.LabelResolution)
        Me.PanelResolution.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelResolution.Location = New System.Drawing.Point(0, 0)
        Me.PanelResolution.Name = "PanelResolution"
        Me.PanelResolution.Size = New System.Drawing.Size(150, 430)
        Me.PanelResolution.Tag = "resolution"
        Me.PanelResolution.Visible = False
        '
        'LabelResolutionH
        '
        Me.LabelResolutionH.Location = New System.Drawing.Point(8, 8)
        Me.LabelResolutionH.Name = "LabelResolutionH"
        Me.LabelResolutionH.Size = New System.Drawing.Size(134, 16)
        Me.LabelResolutionH.TabIndex = 7
        Me.LabelResolutionH.Text = "Horizontal dpi"
        '
        'TextBoxResolutionH
        '
        Me.TextBoxResolutionH.Location = New System.Drawing.Point(8, 26)
        Me.TextBoxResolutionH.Name = "TextBoxResolutionH"
        Me.TextBoxResolutionH.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxResolutionH.TabIndex = 8
        '
        'LabelResolutionV
        '
        Me.LabelResolutionV.Location = New System.Drawing.Point(8, 54)
        Me.LabelResolutionV.Name = "LabelResolutionV"
        Me.LabelResolutionV.Size = New System.Drawing.Size(134, 16)
        Me.LabelResolutionV.TabIndex = 9
        Me.LabelResolutionV.Text = "Vertical dpi"
        '
        'TextBoxResolutionV
        '
        Me.TextBoxResolutionV.Location = New System.Drawing.Point(8, 72)
        Me.TextBoxResolutionV.Name = "TextBoxResolutionV"
        Me.TextBoxResolutionV.Size = New System.Drawing.Size(134, 20)
        Me.TextBoxResolutionV.TabIndex = 10
        '
        'CheckBoxResample
        '
        Me.CheckBoxResample.Location = New System.Drawing.Point(8, 100)
        Me.CheckBoxResample.Name = "CheckBoxResample"
        Me.CheckBoxResample.Size = New System.Drawing.Size(134, 22)
        Me.CheckBoxResample.TabIndex = 11
        Me.CheckBoxResample.Text = "Resample pixels"
        Me.CheckBoxResample.UseVisualStyleBackColor = True
        '
        'ButtonResolution
        '
        Me.ButtonResolution.Location = New System.Drawing.Point(8, 128)
        Me.ButtonResolution.Name = "ButtonResolution"
        Me.ButtonResolution.Size = New System.Drawing.Size(134, 30)
        Me.ButtonResolution.TabIndex = 12
        Me.ButtonResolution.Text = "Apply"
        Me.ButtonResolution.UseVisualStyleBackColor = True
        '
        'LabelResolution
        '
        Me.LabelResolution.Location = New System.Drawing.Point(4, 166)
        Me.LabelResolution.Name = "LabelResolution"
        Me.LabelResolution.Size = New System.Drawing.Size(142, 90)
        Me.LabelResolution.TabIndex = 13
        Me.LabelResolution.Text = "Without resampling the pixels stay and the printed size changes."
        '
        'PanelOther
        '
        Me.PanelOther.Controls.Add(Me.ButtonInvert)
        Me.PanelOther.Controls.Add(Me.ButtonMono)
        Me.PanelOther.Controls.Add(Me.ButtonColorPick)
        Me.PanelOther.Controls.Add(Me.ButtonFlood)
        Me.PanelOther.Controls.Add(Me.LabelFloodColor)
        Me.PanelOther.Controls.Add(Me.ButtonTransparency)
        Me.PanelOther.Controls.Add(Me.ButtonDarken)
        Me.PanelOther.Controls.Add(Me.ButtonColorize)
        Me.PanelOther.Controls.Add(Me.ButtonDespeckle)
        Me.PanelOther.Controls.Add(Me.ButtonRedeye)
        Me.PanelOther.Controls.Add(Me.LabelOther)
        Me.PanelOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOther.Location = New System.Drawing.Point(0, 0)
        Me.PanelOther.Name = "PanelOther"
        Me.PanelOther.Size = New System.Drawing.Size(150, 430)
        Me.PanelOther.Tag = "other"
        Me.PanelOther.Visible = False
        '
        'ButtonInvert
        '
        Me.ButtonInvert.Location = New System.Drawing.Point(8, 6)
        Me.ButtonInvert.Name = "ButtonInvert"
        Me.ButtonInvert.Size = New System.Drawing.Size(134, 28)
        Me.ButtonInvert.TabIndex = 14
        Me.ButtonInvert.Text = "Invert colors"
        Me.ButtonInvert.UseVisualStyleBackColor = True
        '
        'ButtonMono
        '
        Me.ButtonMono.Location = New System.Drawing.Point(8, 38)
        Me.ButtonMono.Name = "ButtonMono"
        Me.ButtonMono.Size = New System.Drawing.Size(134, 28)
        Me.ButtonMono.TabIndex = 15
        Me.ButtonMono.Text = "Monochrome"
        Me.ButtonMono.UseVisualStyleBackColor = True
        '
        'ButtonColorPick
        '
        Me.ButtonColorPick.Location = New System.Drawing.Point(8, 70)
        Me.ButtonColorPick.Name = "ButtonColorPick"
        Me.ButtonColorPick.Size = New System.Drawing.Size(134, 28)
        Me.ButtonColorPick.TabIndex = 16
        Me.ButtonColorPick.Text = "Color pick"
        Me.ButtonColorPick.UseVisualStyleBackColor = True
        '
        'ButtonFlood
        '
        Me.ButtonFlood.Location = New System.Drawing.Point(8, 102)
        Me.ButtonFlood.Name = "ButtonFlood"
        Me.ButtonFlood.Size = New System.Drawing.Size(134, 28)
        Me.ButtonFlood.TabIndex = 17
        Me.ButtonFlood.Text = "Color flooding"
        Me.ButtonFlood.UseVisualStyleBackColor = True
        '
        'LabelFloodColor
        '
        Me.LabelFloodColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelFloodColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelFloodColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelFloodColor.Location = New System.Drawing.Point(8, 134)
        Me.LabelFloodColor.Name = "LabelFloodColor"
        Me.LabelFloodColor.Size = New System.Drawing.Size(134, 24)
        Me.LabelFloodColor.TabIndex = 18
        Me.LabelFloodColor.Text = "Flooding color"
        '
        'ButtonTransparency
        '
        Me.ButtonTransparency.Location = New System.Drawing.Point(8, 162)
        Me.ButtonTransparency.Name = "ButtonTransparency"
        Me.ButtonTransparency.Size = New System.Drawing.Size(134, 28)
        Me.ButtonTransparency.TabIndex = 19
        Me.ButtonTransparency.Text = "Transparency"
        Me.ButtonTransparency.UseVisualStyleBackColor = True
        '
        'ButtonDarken
        '
        Me.ButtonDarken.Location = New System.Drawing.Point(8, 194)
        Me.ButtonDarken.Name = "ButtonDarken"
        Me.ButtonDarken.Size = New System.Drawing.Size(134, 28)
        Me.ButtonDarken.TabIndex = 20
        Me.ButtonDarken.Text = "Darken, brighten..."
        Me.ButtonDarken.UseVisualStyleBackColor = True
        '
        'ButtonColorize
        '
        Me.ButtonColorize.Location = New System.Drawing.Point(8, 226)
        Me.ButtonColorize.Name = "ButtonColorize"
        Me.ButtonColorize.Size = New System.Drawing.Size(134, 28)
        Me.ButtonColorize.TabIndex = 21
        Me.ButtonColorize.Text = "Colorize"
        Me.ButtonColorize.UseVisualStyleBackColor = True
        '
        'ButtonDespeckle
        '
        Me.ButtonDespeckle.Location = New System.Drawing.Point(8, 258)
        Me.ButtonDespeckle.Name = "ButtonDespeckle"
        Me.ButtonDespeckle.Size = New System.Drawing.Size(134, 28)
        Me.ButtonDespeckle.TabIndex = 22
        Me.ButtonDespeckle.Text = "Despeckle"
        Me.ButtonDespeckle.UseVisualStyleBackColor = True
        '
        'ButtonRedeye
        '
        Me.ButtonRedeye.Location = New System.Drawing.Point(8, 290)
        Me.ButtonRedeye.Name = "ButtonRedeye"
        Me.ButtonRedeye.Size = New System.Drawing.Size(134, 28)
        Me.ButtonRedeye.TabIndex = 23
        Me.ButtonRedeye.Text = "Red eye"
        Me.ButtonRedeye.UseVisualStyleBackColor = True
        '
        'LabelOther
        '
        Me.LabelOther.Location = New System.Drawing.Point(4, 322)
        Me.LabelOther.Name = "LabelOther"
        Me.LabelOther.Size = New System.Drawing.Size(142, 100)
        Me.LabelOther.TabIndex = 24
        '
        'PanelUtils
        '
        Me.PanelUtils.Controls.Add(Me.ButtonRestorePage)
        Me.PanelUtils.Controls.Add(Me.ButtonRestoreFile)
        Me.PanelUtils.Controls.Add(Me.ButtonRetrieveInserts)
        Me.PanelUtils.Controls.Add(Me.LabelUtils)
        Me.PanelUtils.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelUtils.Location = New System.Drawing.Point(0, 0)
        Me.PanelUtils.Name = "PanelUtils"
        Me.PanelUtils.Size = New System.Drawing.Size(150, 430)
        Me.PanelUtils.Tag = "utils"
        Me.PanelUtils.Visible = False
        '
        'ButtonRestorePage
        '
        Me.ButtonRestorePage.Location = New System.Drawing.Point(8, 8)
        Me.ButtonRestorePage.Name = "ButtonRestorePage"
        Me.ButtonRestorePage.Size = New System.Drawing.Size(134, 30)
        Me.ButtonRestorePage.TabIndex = 25
        Me.ButtonRestorePage.Text = "Restore page"
        Me.ButtonRestorePage.UseVisualStyleBackColor = True
        '
        'ButtonRestoreFile
        '
        Me.ButtonRestoreFile.Location = New System.Drawing.Point(8, 42)
        Me.ButtonRestoreFile.Name = "ButtonRestoreFile"
        Me.ButtonRestoreFile.Size = New System.Drawing.Size(134, 30)
        Me.ButtonRestoreFile.TabIndex = 26
        Me.ButtonRestoreFile.Text = "Restore file"
        Me.ButtonRestoreFile.UseVisualStyleBackColor = True
        '
        'ButtonRetrieveInserts
        '
        Me.ButtonRetrieveInserts.Location = New System.Drawing.Point(8, 76)
        Me.ButtonRetrieveInserts.Name = "ButtonRetrieveInserts"
        Me.ButtonRetrieveInserts.Size = New System.Drawing.Size(134, 30)
        Me.ButtonRetrieveInserts.TabIndex = 27
        Me.ButtonRetrieveInserts.Text = "Retrieve inserts"
        Me.ButtonRetrieveInserts.UseVisualStyleBackColor = True
        '
        'LabelUtils
        '
        Me.LabelUtils.Location = New System.Drawing.Point(4, 114)
        Me.LabelUtils.Name = "LabelUtils"
        Me.LabelUtils.Size = New System.Drawing.Size(142, 90)
        Me.LabelUtils.TabIndex = 28
        Me.LabelUtils.Text = "Restore the page or the file as last saved, or bring back the inserts not yet burnt in."
        '
        'FormMarkup
        '
        Me.Controls.Add(Me.PanelRotation)
        Me.Controls.Add(Me.PanelDeskew)
        Me.Controls.Add(Me.PanelResolution)
        Me.Controls.Add(Me.PanelOther)
        Me.Controls.Add(Me.PanelUtils)
        Me.PanelRotation.ResumeLayout(False)
        Me.PanelDeskew.ResumeLayout(False)
        Me.PanelResolution.ResumeLayout(False)
        Me.PanelResolution.PerformLayout()
        Me.PanelOther.ResumeLayout(False)
        Me.PanelUtils.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelRotation As System.Windows.Forms.Panel
    Friend WithEvents ButtonRotateClockwise As System.Windows.Forms.Button
    Friend WithEvents ButtonRotateCounterclockwise As System.Windows.Forms.Button
    Friend WithEvents ButtonRotateUpsidedown As System.Windows.Forms.Button
    Friend WithEvents LabelRotation As System.Windows.Forms.Label
    Friend WithEvents PanelDeskew As System.Windows.Forms.Panel
    Friend WithEvents ButtonDeskewAuto As System.Windows.Forms.Button
    Friend WithEvents LabelDeskew As System.Windows.Forms.Label
    Friend WithEvents PanelResolution As System.Windows.Forms.Panel
    Friend WithEvents LabelResolutionH As System.Windows.Forms.Label
    Friend WithEvents TextBoxResolutionH As System.Windows.Forms.TextBox
    Friend WithEvents LabelResolutionV As System.Windows.Forms.Label
    Friend WithEvents TextBoxResolutionV As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxResample As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonResolution As System.Windows.Forms.Button
    Friend WithEvents LabelResolution As System.Windows.Forms.Label
    Friend WithEvents PanelOther As System.Windows.Forms.Panel
    Friend WithEvents ButtonInvert As System.Windows.Forms.Button
    Friend WithEvents ButtonMono As System.Windows.Forms.Button
    Friend WithEvents ButtonColorPick As System.Windows.Forms.Button
    Friend WithEvents ButtonFlood As System.Windows.Forms.Button
    Friend WithEvents LabelFloodColor As System.Windows.Forms.Label
    Friend WithEvents ButtonTransparency As System.Windows.Forms.Button
    Friend WithEvents ButtonDarken As System.Windows.Forms.Button
    Friend WithEvents ButtonColorize As System.Windows.Forms.Button
    Friend WithEvents ButtonDespeckle As System.Windows.Forms.Button
    Friend WithEvents ButtonRedeye As System.Windows.Forms.Button
    Friend WithEvents LabelOther As System.Windows.Forms.Label
    Friend WithEvents PanelUtils As System.Windows.Forms.Panel
    Friend WithEvents ButtonRestorePage As System.Windows.Forms.Button
    Friend WithEvents ButtonRestoreFile As System.Windows.Forms.Button
    Friend WithEvents ButtonRetrieveInserts As System.Windows.Forms.Button
    Friend WithEvents LabelUtils As System.Windows.Forms.Label
End Class
