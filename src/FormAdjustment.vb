'Placeholder until the markup issue writes the adjustment window.
Public Class FormAdjustment
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonFind As New System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As New System.Windows.Forms.GroupBox

End Class
