Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonPrior As System.Windows.Forms.Button
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonRotate270 As System.Windows.Forms.Button
    Friend WithEvents ButtonRotate90 As System.Windows.Forms.Button
    Friend WithEvents ButtonZoomCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonZoomOut As System.Windows.Forms.Button
    Friend WithEvents ButtonZoomin As System.Windows.Forms.Button
    Friend WithEvents ButtonAny As System.Windows.Forms.Button
    Friend WithEvents ButtonSize As System.Windows.Forms.Button
    Friend WithEvents LabelDisplaysize As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabelPage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelxy As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelError As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LabelPagesFiles As System.Windows.Forms.Label
    Friend WithEvents ButtonMenuScreenshot As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStripHelp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpgradeInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaldanorIncWebSiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFaq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStripPixels As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GetColorOfSinglePixelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetColorOfClusterOfPixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelInstructions As System.Windows.Forms.Label
    Friend WithEvents LabelLimitedVersion As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStripTransparency As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Opacity50ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Transparency100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripDarken As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContrastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SharpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
