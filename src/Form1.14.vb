'Markup items: drawing, selecting, moving, deleting (placeholders until that issue lands)
Partial Public Class Form1

    Public Sub movemarkups(ByVal index As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal dw As Integer, ByVal dh As Integer)
        Throw New NotImplementedException()
    End Sub

    Public Sub deletecurrentitem(ByVal index As Integer, ByVal ask As Boolean)
        Throw New NotImplementedException()
    End Sub

End Class
