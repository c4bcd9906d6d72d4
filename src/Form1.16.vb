'Copy, paste, crop and screen capture (placeholders until that issue lands)
Partial Public Class Form1

    Public Sub copyvisible()
        Throw New NotImplementedException()
    End Sub

    Public Sub copywholeimage()
        Throw New NotImplementedException()
    End Sub

    Public Sub PastefromClipboard()
        Throw New NotImplementedException()
    End Sub

    Public Sub clip_freehand()
        Throw New NotImplementedException()
    End Sub

    Public Sub cropselection(ByVal r As Rectangle)
        Throw New NotImplementedException()
    End Sub

End Class
