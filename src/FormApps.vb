'Placeholder until the setup issue writes the linked applications window.
Public Class FormApps
    Inherits System.Windows.Forms.Form

End Class
