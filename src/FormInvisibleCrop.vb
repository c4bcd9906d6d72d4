'Placeholder until the copy issue writes the crop frame.
Public Class FormInvisibleCrop
    Inherits System.Windows.Forms.Form

End Class
