Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents marker2 As System.Windows.Forms.Label
    Friend WithEvents VScrollBar3 As System.Windows.Forms.VScrollBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelPage1 As System.Windows.Forms.Label
    Friend WithEvents LabelPage2 As System.Windows.Forms.Label
    Friend WithEvents LabelPage3 As System.Windows.Forms.Label
    Friend WithEvents LabelPage4 As System.Windows.Forms.Label
    Friend WithEvents LabelPage5 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ButtonMenuOCR As System.Windows.Forms.Button
    Friend WithEvents ImageListCursors As System.Windows.Forms.ImageList
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ButtonmenuMarkup As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuInfo As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PanelMenu As System.Windows.Forms.Panel
    Friend WithEvents ButtonMenuFile As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuHelp As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuCopy As System.Windows.Forms.Button
    Friend WithEvents ButtonPanning As System.Windows.Forms.Button
    Friend WithEvents Buttonscrolllock As System.Windows.Forms.Button
    Friend WithEvents PanelResize As System.Windows.Forms.Panel
    Friend WithEvents ButtonMenuUndo As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuProcess As System.Windows.Forms.Button
    Friend WithEvents LabelMarkupoptions As System.Windows.Forms.Label
    Friend WithEvents PanelThumbnails As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxThumbnail As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMenuRedo As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ButtonMenuApps As System.Windows.Forms.Button
    Friend WithEvents ButtonDemo As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
