'Placeholder until the viewing issue writes the input prompt.
Public Class FormInput
    Inherits System.Windows.Forms.Form

    Public numeric As Boolean = False
    Friend WithEvents Label1 As New System.Windows.Forms.Label
    Friend WithEvents TextBox1 As New System.Windows.Forms.TextBox
    Friend WithEvents Button1 As New System.Windows.Forms.Button
    Friend WithEvents Button2 As New System.Windows.Forms.Button
    Friend WithEvents Button3 As New System.Windows.Forms.Button

End Class
