'Image processing (placeholders until that issue lands)
Partial Public Class Form1

    Public Sub runcontrast()
        Throw New NotImplementedException()
    End Sub

    Public Sub sharpen_blur(ByVal mode As String)
        Throw New NotImplementedException()
    End Sub

    Public Sub rundarkenbrighten(ByVal amount As Single)
        Throw New NotImplementedException()
    End Sub

    Public Sub convert2mono()
        Throw New NotImplementedException()
    End Sub

    Public Sub cropborders(ByVal r As Rectangle)
        Throw New NotImplementedException()
    End Sub

    Public Sub deskewmanual(ByVal p1 As Point, ByVal p2 As Point)
        Throw New NotImplementedException()
    End Sub

    Public Sub pixelclick(ByVal p As Point)
        Throw New NotImplementedException()
    End Sub

End Class
