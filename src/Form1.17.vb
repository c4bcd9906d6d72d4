'Setup, linked applications, help, registration, OCR (placeholders until that issue lands)
Partial Public Class Form1

    Public Sub regmenu()
        Throw New NotImplementedException()
    End Sub

End Class
