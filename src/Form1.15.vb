'Text, curved text, image, barcode and stamp items (placeholders until that issue lands)
Partial Public Class Form1

    Public Sub insert_barcode()
        Throw New NotImplementedException()
    End Sub

    Public Sub createstamp(ByVal kind As String)
        Throw New NotImplementedException()
    End Sub

    Public Sub starttool(ByVal tool As Integer)
        Throw New NotImplementedException()
    End Sub

    Public Sub inserttext(ByVal p1 As Point, ByVal p2 As Point)
        Throw New NotImplementedException()
    End Sub

    Public Sub insertcurvedtext(ByVal p1 As Point, ByVal p2 As Point)
        Throw New NotImplementedException()
    End Sub

    Public Sub insertimageitem(ByVal r As Rectangle)
        Throw New NotImplementedException()
    End Sub

    Public Sub insertimageat(ByVal p As Point)
        Throw New NotImplementedException()
    End Sub

End Class
